Imports System.Text

Namespace ConvertDataType
''' <summary>
''' Names and codes go to the terminals as one character per byte of the Thai ANSI code page
''' (874), zero-padded to the field length, and come back the same way.
''' </summary>
Public Class ANSIEncoding

    Private Shared ReadOnly ThaiAnsi As Encoding = Encoding.GetEncoding(874)

    ''' <summary>
    ''' The code-page bytes of the text as numbers, cut or zero-padded to exactly Length entries,
    ''' e.g. ("AB", 4) gives {65, 66, 0, 0}.
    ''' </summary>
    Public Shared Function getAscArr(ByVal Text As String, ByVal Length As Integer) As Integer()
        Dim bytes() As Byte = ThaiAnsi.GetBytes(Text)
        Dim codes(Length - 1) As Integer
        For i As Integer = 0 To Math.Min(bytes.Length, Length) - 1
            codes(i) = bytes(i)
        Next
        Return codes
    End Function

    ''' <summary>
    ''' The reverse of getAscArr: the first Length characters of a terminal field, each taken as
    ''' one code-page byte, up to the first zero.
    ''' </summary>
    Public Shared Function getUnicode(ByVal Text As String, ByVal Length As Integer) As String
        Dim bytes As New List(Of Byte)
        For Each c As Char In Left(Text, Length)
            If c = ChrW(0) Then Exit For
            bytes.Add(CByte(AscW(c) And &HFF))
        Next
        Return ThaiAnsi.GetString(bytes.ToArray())
    End Function

End Class
End Namespace
