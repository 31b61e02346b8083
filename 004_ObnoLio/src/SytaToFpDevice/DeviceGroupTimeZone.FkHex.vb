Namespace SytaToFpDevice
''' <summary>
''' The FK control takes time zones, group time zones, unlock combinations and user time zones as
''' text of two-digit hex bytes separated by single spaces.
''' </summary>
Partial Module DeviceGroupTimeZone

    ''' <summary>
    ''' One byte, e.g. "12" gives "0C".
    ''' </summary>
    Function FK_Int2Hex_1Byte(ByVal Value As Object) As String
        Return CInt(Value).ToString("X2")
    End Function

    ''' <summary>
    ''' A 16-bit value, low byte first, e.g. "300" gives "2C 01"; the download adds the two bytes
    ''' back as low + 256 * high.
    ''' </summary>
    Function FK_Int2Hex_2Byte(ByVal Value As Object) As String
        Dim v As Integer = CInt(Value)
        Return (v Mod 256).ToString("X2") & " " & (v \ 256 Mod 256).ToString("X2")
    End Function

    ''' <summary>
    ''' A day's "HHMMHHMM" as four bytes in reading order (start hour, start minute, end hour, end
    ''' minute), e.g. "08001730" gives "08 00 11 1E"; FK_Hex2Int turns each back into two digits.
    ''' </summary>
    Function FK_Int2Hex_4Byte(ByVal Value As Object) As String
        Dim v As Integer = CInt(Value)
        Return (v \ 1000000 Mod 100).ToString("X2") & " " & (v \ 10000 Mod 100).ToString("X2") & " " & _
               (v \ 100 Mod 100).ToString("X2") & " " & (v Mod 100).ToString("X2")
    End Function

    ''' <summary>
    ''' One hex byte as at least two decimal digits, e.g. "1E" gives "30" and "08" gives "08", so 28
    ''' bytes of a time zone join into the seven "HHMMHHMM" blocks FormGetTimeZone cuts.
    ''' </summary>
    Function FK_Hex2Int(ByVal HexByte As String) As String
        Return Convert.ToInt32(HexByte, 16).ToString("00")
    End Function

End Module
End Namespace
