' Stand-in for TeamNet.Data.FileExport.DataFileExport (a dBASE export library), which can't be
' had here. SytaToIO.Export.ExportToDBF makes one from a DataSet with CreateDbf, names the fields
' with AddTextField / AddNumericField (each takes the table's column of that name) and calls
' Write, which writes a dBASE III file (.DBF): one record per row of the DataSet's first table.
Imports System.IO
Imports System.Text

Namespace Global.TeamNet.Data.FileExport

    Public Class DataFileExport

        Private Class Field
            Public Name As String
            Public Type As Char
            Public Length As Integer
            Public Decimals As Integer
        End Class

        Private ReadOnly m_Table As DataTable
        Private ReadOnly m_Fields As New List(Of Field)

        Private Sub New(ByVal table As DataTable)
            m_Table = table
        End Sub

        Public Shared Function CreateDbf(ByVal dataSet As DataSet) As DataFileExport
            Return New DataFileExport(dataSet.Tables(0))
        End Function

        ''' <summary>
        ''' A character field: the text left-aligned, cut to length bytes.
        ''' </summary>
        Public Sub AddTextField(ByVal name As String, ByVal length As Integer)
            m_Fields.Add(New Field With {.Name = name, .Type = "C"c, .Length = length})
        End Sub

        ''' <summary>
        ''' A numeric field: the number right-aligned with decimals places, or length stars when it
        ''' doesn't fit (4, 1 holds 99.9 at most).
        ''' </summary>
        Public Sub AddNumericField(ByVal name As String, ByVal length As Integer, ByVal decimals As Integer)
            m_Fields.Add(New Field With {.Name = name, .Type = "N"c, .Length = length, .Decimals = decimals})
        End Sub

        Public Sub Write(ByVal fileName As String)
            Dim recordLength As Integer = 1
            For Each f As Field In m_Fields
                recordLength += f.Length
            Next
            Using w As New BinaryWriter(File.Create(fileName))
                ' Header: version, date of the last update, record count, header and record sizes.
                w.Write(CByte(3))
                w.Write(CByte(Today.Year - 1900))
                w.Write(CByte(Today.Month))
                w.Write(CByte(Today.Day))
                w.Write(m_Table.Rows.Count)
                w.Write(CShort(32 + 32 * m_Fields.Count + 1))
                w.Write(CShort(recordLength))
                w.Write(New Byte(19) {})
                For Each f As Field In m_Fields
                    Dim name(10) As Byte
                    Encoding.ASCII.GetBytes(f.Name, 0, Math.Min(f.Name.Length, 10), name, 0)
                    w.Write(name)
                    w.Write(CByte(AscW(f.Type)))
                    w.Write(New Byte(3) {})
                    w.Write(CByte(f.Length))
                    w.Write(CByte(f.Decimals))
                    w.Write(New Byte(13) {})
                Next
                w.Write(CByte(&HD))
                For Each row As DataRow In m_Table.Rows
                    ' A blank deletion flag: the record is in use.
                    w.Write(CByte(AscW(" "c)))
                    For Each f As Field In m_Fields
                        Dim value As Object = row(f.Name)
                        Dim text As String = ""
                        If IsDBNull(value) Then
                            ' Left blank.
                        ElseIf f.Type = "N"c Then
                            text = CDbl(value).ToString("F" & f.Decimals, Globalization.CultureInfo.InvariantCulture).PadLeft(f.Length)
                            If text.Length > f.Length Then
                                text = New String("*"c, f.Length)
                            End If
                        Else
                            text = CStr(value)
                        End If
                        Dim cell As Byte() = Encoding.Default.GetBytes(text.PadRight(f.Length))
                        w.Write(cell, 0, f.Length)
                    Next
                Next
                w.Write(CByte(&H1A))
            End Using
        End Sub

    End Class

End Namespace
