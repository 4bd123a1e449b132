Imports System.Management

Module modAdaptInfo
    ''' <summary>
    ''' Counts the network adapter configurations whose IPEnabled property reads "True"; this count
    ''' is the upper limit of the index GetMac accepts.
    ''' </summary>
    Public Function GetAdaptNum() As Integer
        Dim s As Integer
        Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim mo As ManagementObject
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        For Each mo In moc
            If mo("IPEnabled").ToString = "True" Then
                s += 1
            End If
        Next
        Return s
    End Function

    ''' <summary>
    ''' The index is 1-based over IP-enabled adapters only, and 0 is treated as 1. The MAC is
    ''' returned without colons, e.g. "00:1A:2B:3C:4D:5E" gives "001A2B3C4D5E". An index past the
    ''' count returns "".
    ''' </summary>
    Public Function GetMac(ByVal index As Integer) As String
        Dim s As Integer
        Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim mo As ManagementObject
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        GetMac = ""
        If index = 0 Then index = 1
        For Each mo In moc
            If mo("IPEnabled").ToString = "True" Then
                s += 1
                If s = index Then
                    GetMac = mo("MacAddress").ToString.Replace(":", "")
                    Exit For
                End If
            End If
        Next
    End Function
End Module
