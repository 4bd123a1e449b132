''' <summary>
''' CRC-32 (polynomial EDB88320, reflected, initial and final value FFFFFFFF), as used by the
''' registration check; "123456789" gives CBF43926.
''' </summary>
Public Class clsGetCRC32
    Private Shared ReadOnly Table(255) As UInteger

    Shared Sub New()
        For i As Integer = 0 To 255
            Dim Value As UInteger = CUInt(i)
            For Bit As Integer = 1 To 8
                If (Value And 1UI) <> 0 Then Value = (Value >> 1) Xor &HEDB88320UI Else Value = Value >> 1
            Next
            Table(i) = Value
        Next
    End Sub

    Public Function CalculateBlock(ByVal Bytes() As Byte) As Long
        Dim Crc As UInteger = &HFFFFFFFFUI
        For Each B As Byte In Bytes
            Crc = (Crc >> 8) Xor Table(CInt((Crc Xor B) And &HFFUI))
        Next
        Return Crc Xor &HFFFFFFFFUI
    End Function
End Class
