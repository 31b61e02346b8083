' A hand-run test form with three buttons, each checking how ConvertDataType.HexEncoding handles
' the same kind of data. The first button loads employee rows 228 to 230 and decodes each
' ObjEmp_Data byte array to text. The second button reads a fixed file's bytes and decodes them
' the same way. The third button shows the byte count for TextBox3's text. DTTemp and DTTempFlag
' are passed to GetTable, and the loop then reads DTTemp's rows.
Imports System.IO
Imports System.Text


Public Class TestTemplate

    Dim DTTemp As DataTable
    Dim DTTempFlag As Boolean

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Both bounds are inclusive, so at most three IDs match.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeTemp", "WHERE ObjEmp_Emp_ID >= 228 And ObjEmp_Emp_ID <= 230", DTTemp, DTTempFlag)

        TextBox1.Text = ""
        Length1.Text = ""
        Dim LengthByte As Integer = 0
        Dim LengthText As Integer = 0
        ' The totals add up across all rows, so rows of 10 and 6 bytes give "Byte =16".
        For Each Rows As DataRow In DTTemp.Rows
            Dim ByteData() As Byte = Rows.Item("ObjEmp_Data")
            Dim TextData As String = ConvertDataType.HexEncoding.GetString(ByteData)
            TextBox1.Text &= TextData & vbNewLine & vbNewLine & vbNewLine
            LengthByte += ByteData.Length
            LengthText += TextData.Length
        Next
        ' Length1 was cleared before the loop, so this shows only the new summary.
        Length1.Text = Length1.Text & "Byte =" & LengthByte & "  Text = " & LengthText

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim FileNamePath As String = "T:\AFP_001.dat"
        Dim FileInfo As New FileInfo(FileNamePath)
        Dim FileLength As Long = FileInfo.Length()
        Dim filedata() As Byte
        Using FStream As New FileStream(FileNamePath, FileMode.Open, FileAccess.Read)
            Using FReader As New BinaryReader(FStream)
                ' The read length comes from FileInfo, so the whole file is read in one call.
                filedata = FReader.ReadBytes(CInt(FileLength))
            End Using
        End Using
        Dim TextData As String = ConvertDataType.HexEncoding.GetString(filedata)
        TextBox2.Text = TextData
        Length2.Text = "Byte =" & filedata.Length & "  Text = " & TextData.Length
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The count is only shown in a message box and is not stored.
        MsgBox(ConvertDataType.HexEncoding.GetByteCount(TextBox3.Text))
    End Sub
End Class
