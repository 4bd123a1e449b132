' Stand-in for System.Management (WMI, not on Mono): Win32_NetworkAdapterConfiguration instances are
' read from the machine's network interfaces through System.Net.NetworkInformation.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Namespace System.Management

    ''' <summary>
    ''' Builds one object for each non-loopback interface, but only for
    ''' Win32_NetworkAdapterConfiguration: any other class throws NotSupportedException, unlike WMI.
    ''' Each object carries just IPEnabled and MacAddress, while the real class has many more
    ''' properties.
    ''' </summary>
    Public Class ManagementClass
        Private ReadOnly Path As String

        Public Sub New(ByVal path As String)
            Me.Path = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            If Path <> "Win32_NetworkAdapterConfiguration" Then Throw New NotSupportedException(Path)
            Dim list As New List(Of ManagementObject)
            For Each adapter As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If adapter.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
                Dim ipv4 As Boolean = False
                For Each address As UnicastIPAddressInformation In adapter.GetIPProperties().UnicastAddresses
                    If address.Address.AddressFamily = AddressFamily.InterNetwork Then ipv4 = True
                Next
                Dim mac As String = String.Join(":", Array.ConvertAll(adapter.GetPhysicalAddress().GetAddressBytes(), Function(b) b.ToString("X2")))
                Dim properties As New Dictionary(Of String, Object)
                properties("IPEnabled") = ipv4 AndAlso adapter.OperationalStatus <> OperationalStatus.Down
                properties("MacAddress") = mac
                list.Add(New ManagementObject(properties))
            Next
            Return New ManagementObjectCollection(list)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable
        Private ReadOnly Items As List(Of ManagementObject)

        Friend Sub New(ByVal items As List(Of ManagementObject))
            Me.Items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly Properties As Dictionary(Of String, Object)

        Friend Sub New(ByVal properties As Dictionary(Of String, Object))
            Me.Properties = properties
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Properties(name)
            End Get
        End Property
    End Class
End Namespace
