Module modCRC

    ''' <summary>
    ''' CRC-16/CCITT (polynomial &H1021, start value &HFFFF, no reflection) over length bytes of data
    ''' from index start. The two result bytes are the low byte first, as BitConverter.ToUInt16
    ''' reads them back and as the frame carries them.
    ''' </summary>
    Public Function fnCRC(ByVal data() As Byte, ByVal start As Integer, ByVal length As Integer) As Byte()
        Dim crc As UShort = &HFFFF
        For i As Integer = start To start + length - 1
            crc = crc Xor CUShort(CInt(data(i)) << 8)
            For bit As Integer = 0 To 7
                If (crc And &H8000) <> 0 Then
                    crc = CUShort(((CInt(crc) << 1) Xor &H1021) And &HFFFF)
                Else
                    crc = CUShort((CInt(crc) << 1) And &HFFFF)
                End If
            Next
        Next
        Return BitConverter.GetBytes(crc)
    End Function

End Module
