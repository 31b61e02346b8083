Imports System.Text

Namespace ConvertDataType
''' <summary>
''' Finger templates travel between the terminals and the database as hex text, two digits per
''' byte; the database keeps the bytes.
''' </summary>
Public Class HexEncoding

    ''' <summary>
    ''' Two upper-case digits per byte with no separator, e.g. {&amp;H0C, &amp;HFF} gives "0CFF".
    ''' </summary>
    Public Shared Function GetString(ByVal bytes() As Byte) As String
        Dim sb As New StringBuilder(bytes.Length * 2)
        For Each b As Byte In bytes
            sb.Append(b.ToString("X2"))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Number of whole bytes the hex digits of the text make; other characters are not counted.
    ''' </summary>
    Public Shared Function GetByteCount(ByVal hexString As String) As Integer
        Dim digits As Integer = 0
        For Each c As Char In hexString
            If Uri.IsHexDigit(c) Then digits += 1
        Next
        Return digits \ 2
    End Function

    ''' <summary>
    ''' Reads the hex digits of the text in pairs, either case; a last unpaired digit makes no
    ''' byte. Anything else (the spaces a terminal leaves in its buffer) is skipped, and discarded
    ''' tells how many characters that was.
    ''' </summary>
    Public Shared Function GetBytes(ByVal hexString As String, ByRef discarded As Integer) As Byte()
        Dim digits As New StringBuilder(hexString.Length)
        discarded = 0
        For Each c As Char In hexString
            If Uri.IsHexDigit(c) Then
                digits.Append(c)
            Else
                discarded += 1
            End If
        Next
        Dim bytes(digits.Length \ 2 - 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            bytes(i) = Convert.ToByte(digits.ToString(i * 2, 2), 16)
        Next
        Return bytes
    End Function

End Class
End Namespace
