Namespace SytaToCrypt
''' <summary>
''' Reversible string scrambling in three steps: shift every character code up by 4, reverse the
''' string, then shift the characters at even 1-based positions up by 2. Each step has an inverse,
''' and RDeCrypt applies the inverses in the opposite order. Example: "Ab" becomes "Ef", then "fE",
''' then "fG".
''' </summary>
Public Class StringCrypt
    Public Shared Function RCryptA(ByVal strinvoer As String) As String
        Dim i, ln, j As Long
        Dim temp As String
        Dim strUit As String = ""
        Dim tekn As String = ""
        ln = Len(strinvoer)
        ' Mid$ is 1-based, so j runs from 1 to the length. An empty input skips the loop and
        ' returns "".
        For j = 1 To ln
            tekn = Mid$(strinvoer, j, 1)
            i = Asc(tekn)
            'Plug a positive value
            i = i + 4
            strUit = strUit & Chr(i)
        Next j
        temp = strUit
        RCryptA = temp
    End Function
    Public Shared Function RDecryptA(ByVal strinvoer As String) As String
        Dim i, ln, j As Long
        Dim temp As String
        Dim strUit As String = ""
        Dim tekn As String = ""
        ln = Len(strinvoer) ' Length
        For j = 1 To ln
            tekn = Mid$(strinvoer, j, 1)
            i = Asc(tekn)
            i = i - 4
            strUit = strUit & Chr(i)
        Next j
        temp = strUit
        RDecryptA = temp
    End Function
    Public Shared Function RCryptB(ByVal strinvoer As String) As String
        Dim ln, j As Long
        Dim temp As String
        Dim StrOut As String = ""
        Dim tekn As String = ""
        ln = Len(strinvoer) 'Length
        For j = 1 To ln
            tekn = Mid$(strinvoer, j, 1)
            ' Prepending each character builds the reversed string, so "abc" becomes "cba".
            ' Because reversal is its own inverse, RDecryptB is the same routine.
            StrOut = tekn & StrOut
        Next j
        temp = StrOut
        RCryptB = temp
    End Function
    Public Shared Function RDecryptB(ByVal strinvoer As String) As String
        Dim ln, j As Long
        Dim temp As String
        Dim StrOut As String = ""
        Dim tekn As String = ""
        ln = Len(strinvoer) ' Length
        For j = 1 To ln
            tekn = Mid$(strinvoer, j, 1)
            StrOut = tekn & StrOut
        Next j
        temp = StrOut
        RDecryptB = temp
    End Function
    Public Shared Function RCryptC(ByVal strinvoer As String) As String
        Dim i, ln, j As Long
        Dim temp As String
        Dim strUit As String = ""
        Dim tekn As String = ""
        ln = Len(strinvoer) 'Length
        For j = 1 To ln
            tekn = Mid$(strinvoer, j, 1)
            ' Only the 2nd, 4th and later characters are shifted; odd positions are copied
            ' unchanged. The shift keeps the length, so positions line up again in RDecryptC.
            If j Mod 2 = 0 Then
                i = Asc(tekn)
                i = i + 2
                strUit = strUit & Chr(i)
            Else
                strUit = strUit & tekn
            End If
        Next j
        temp = strUit
        RCryptC = temp
    End Function
    Public Shared Function RDecryptC(ByVal strinvoer As String) As String
        Dim i, ln, j As Long
        Dim temp As String
        Dim strUit As String = ""
        Dim tekn As String = ""
        ln = Len(strinvoer) 'Length
        For j = 1 To ln
            tekn = Mid$(strinvoer, j, 1)
            If j Mod 2 = 0 Then
                i = Asc(tekn)
                i = i - 2
                strUit = strUit & Chr(i)
            Else
                strUit = strUit & tekn
            End If
        Next j
        temp = strUit
        RDecryptC = temp
    End Function
    Public Shared Function RCrypt(ByVal DataInput As String) As String
        'Shift each character code
        Dim A As String = RCryptA(DataInput)
        'Reverse String Letter On String
        Dim B As String = RCryptB(A)
        'Shift every second character code
        Dim C As String = RCryptC(B)


        Return C
    End Function
    Public Shared Function RDeCrypt(ByVal DataInput As String) As String
        'Undo shift of every second character code
        Dim A As String = RDecryptC(DataInput)
        'Reverse String Letter On String
        Dim B As String = RDecryptB(A)
        'Undo shift of each character code
        Dim C As String = RDecryptA(B)
        Return C
    End Function
End Class

''' <summary>
''' Integer counterparts use fixed offsets, each paired with the opposite offset. With VB's default
''' overflow checking, inputs within 73 of the Integer limits raise an OverflowException.
''' </summary>
Public Class IntergerCrypt
    Public Shared Function RCryptIntA(ByVal DataInput As Integer) As Integer
        Return (DataInput - 73)

    End Function
    Public Shared Function RCryptIntB(ByVal DataInput As Integer) As Integer
         Return (DataInput + 11)
    End Function
    Public Shared Function RCryptIntC(ByVal DataInput As Integer) As Integer
         Return (DataInput + 35) 
    End Function
    Public Shared Function RDeCryptIntA(ByVal DataInput As Integer) As Integer
        Return (DataInput + 73)
    End Function

    Public Shared Function RDeCryptIntB(ByVal DataInput As Integer) As Integer
        Return (DataInput - 11)
    End Function
    Public Shared Function RDeCryptIntC(ByVal DataInput As Integer) As Integer
        Return (DataInput - 35)
    End Function

End Class
End Namespace
