' Stand-in for the Jet dBASE IV driver behind System.Data.OleDb ("Extended Properties=dBASE IV;":
' the data source is a folder and each .DBF file in it is a table). Reads "select * from NAME".
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetDbf

        Friend Shared Function Fill(ByVal folder As String, ByVal sql As String, ByVal table As DataTable) As Integer
            Dim m As Match = Regex.Match(sql, "^\s*select\s+\*\s+from\s+(\w+)\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New NotSupportedException(sql)
            Dim file As String = Directory.GetFiles(folder).FirstOrDefault(Function(f) String.Equals(Path.GetFileName(f), m.Groups(1).Value & ".DBF", StringComparison.OrdinalIgnoreCase))
            If file Is Nothing Then Throw New FileNotFoundException(m.Groups(1).Value & ".DBF")
            Dim data As Byte() = IO.File.ReadAllBytes(file)
            Dim count As Integer = BitConverter.ToInt32(data, 4)
            Dim pos As Integer = BitConverter.ToInt16(data, 8)
            Dim recordLength As Integer = BitConverter.ToInt16(data, 10)
            ' Field descriptors: 32 bytes each (name, type, length) up to the 0x0D terminator.
            Dim names As New List(Of String), kinds As New List(Of Char), lengths As New List(Of Integer)
            Dim p As Integer = 32
            While data(p) <> &HD
                names.Add(Encoding.ASCII.GetString(data, p, 11).TrimEnd(ChrW(0)))
                kinds.Add(ChrW(data(p + 11)))
                lengths.Add(data(p + 16))
                If Not table.Columns.Contains(names.Last) Then
                    table.Columns.Add(names.Last, If(kinds.Last = "N"c OrElse kinds.Last = "F"c, GetType(Double), If(kinds.Last = "D"c, GetType(DateTime), If(kinds.Last = "L"c, GetType(Boolean), GetType(String)))))
                End If
                p += 32
            End While
            For r As Integer = 0 To count - 1
                Dim start As Integer = pos + r * recordLength
                If data(start) = AscW("*"c) Then Continue For
                Dim row As DataRow = table.NewRow()
                Dim f As Integer = start + 1
                For k As Integer = 0 To names.Count - 1
                    Dim text As String = Encoding.Default.GetString(data, f, lengths(k)).Trim()
                    f += lengths(k)
                    If text = "" Then Continue For
                    Select Case kinds(k)
                        Case "N"c, "F"c : row(names(k)) = Double.Parse(text, CultureInfo.InvariantCulture)
                        Case "D"c : row(names(k)) = DateTime.ParseExact(text, "yyyyMMdd", CultureInfo.InvariantCulture)
                        Case "L"c : row(names(k)) = "TtYy".Contains(text)
                        ' A memo field (type M) lands here as the text of its block number in the
                        ' .DBF rather than the memo itself, unlike the Jet driver, which reads the
                        ' memo text from the companion memo file.
                        Case Else : row(names(k)) = text
                    End Select
                Next
                table.Rows.Add(row)
            Next
            table.AcceptChanges()
            Return table.Rows.Count
        End Function

    End Class

End Namespace
