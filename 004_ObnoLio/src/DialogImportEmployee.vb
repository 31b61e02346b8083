' Lets the user pick employees from a fixed-width text file and insert each one into the employee
' table under the department chosen before the dialog opened. Load looks up that department's
' company into DIE_Depart and DIE_Comp, which every insert later reuses. Btn_FromText fills the
' checked list with "ID = Name" entries. OK_Button parses each checked entry back at the " = "
' separator, inserts it, then writes one log entry and closes the dialog.
Imports System.IO

''' Dialog_ImportEmployee
Public Class DialogImportEmployee
    Dim DT_ATT As DataTable = Nothing
    Dim DT_ATTFlag As Boolean
    Dim DT_Text As DataTable = Nothing
    Dim DT_TextFlag As Boolean
    Dim DIE_Comp As Integer
    Dim DIE_Depart As Integer
    Dim DT_Dept As DataTable = Nothing
    Dim DT_DeptFlag As Boolean
    ''' <summary>
    ''' The progress bar counts every list item, checked or not, so it always ends full when the
    ''' loop finishes.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ProgressBarStatus.Maximum = CLB_ImportEmp.Items.Count
        ProgressBarStatus.Value = 0
        Me.Cursor = Cursors.WaitCursor
        Dim DIE_IDCard As Integer
        Dim DIE_FName_TH As String
        Dim DIE_NOSlot As Integer
        Dim DIE_SepPos As Integer
        Dim DIE_LText As Integer
        Dim DIE_Name As String
        For DIE_NOSlot = 0 To CLB_ImportEmp.Items.Count - 1
            If CLB_ImportEmp.GetItemChecked(DIE_NOSlot) = True Then
                DIE_Name = CLB_ImportEmp.Items.Item(DIE_NOSlot).ToString
                DIE_FName_TH = ""
                DIE_LText = DIE_Name.Length
                ' IndexOf is 0-based and Mid is 1-based, so SepPos is also the length of the ID
                ' text. For "1234 = Somchai", SepPos is 4 and Mid(…,1,4) gives "1234".
                DIE_SepPos = DIE_Name.IndexOf(" = ")
                Try
                    ' A non-numeric ID, or a missing separator (SepPos of -1), makes this throw.
                    ' The handler then leaves with the dialog still open, and rows inserted
                    ' earlier stay inserted.
                    DIE_IDCard = CInt(Mid(DIE_Name, 1, DIE_SepPos))
                Catch ex As Exception
                    MessageBox.Show(LangText("Error"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try
                ' The name starts three characters after the separator. For "1234 = Somchai"
                ' (length 14), it starts at 8 and runs 14+1-8 = 7 characters, giving "Somchai".
                DIE_FName_TH = Mid(DIE_Name, DIE_SepPos + 4, DIE_LText + 1 - (DIE_SepPos + 4))
                'Insert New Employee
                SytaToDatabase.QueryAllEmployee.AddNewEmployee(DIE_IDCard, DIE_IDCard, DIE_FName_TH, DIE_Depart, DIE_Comp, "", "", 0, 0, 0, "1::", 0, True)
                ' Unchecking each inserted row means a retry after a parse error does not insert
                ' it a second time.
                CLB_ImportEmp.SetItemChecked(DIE_NOSlot, False)
            End If
            ProgressBarStatus.Value = ProgressBarStatus.Value + 1
        Next DIE_NOSlot
        ' One log entry is written per import run, not one per employee.
        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Employee"), LangTextID("Import"))

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim k As Integer
        Dim p As Integer
        If CheckBox1.Checked = True Then
            For k = 0 To CLB_ImportEmp.Items.Count - 1
                CLB_ImportEmp.SetItemCheckState(k, CheckState.Checked)
            Next k
        Else
            For p = 0 To CLB_ImportEmp.Items.Count - 1
                CLB_ImportEmp.SetItemCheckState(p, CheckState.Unchecked)
            Next p
        End If
    End Sub

    Private Sub Btn_FromText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_FromText.Click
        ' Column positions, widths and the file path all come from the ALL_ImportSetting row whose
        ' key is 'Employee'.
        If SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_ImportSetting", "WHERE Import_Key = 'Employee'", DT_Text, DT_TextFlag) Then
            Dim nPos(1) As Short  'ตำแหน่งในบรรทัด
            Dim nLen(1) As Short  'ความยาว ของ field
            Dim strToken As String
            Dim lFirstRow As Boolean
            Dim f As New System.IO.FileStream(DT_Text.Rows(0).Item("Import_Path"), IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(f)
            Try
            nPos(0) = DT_Text.Rows(0).Item("Import_Pos1")  'Field Name pos
            nPos(1) = DT_Text.Rows(0).Item("Import_Pos2")  'Field weight pos
            nLen(0) = DT_Text.Rows(0).Item("Import_Num1")   'Name len
            nLen(1) = DT_Text.Rows(0).Item("Import_Num2") 'Value len
            lFirstRow = True
            ' Each non-blank line is cut into two fixed-width fields. The first non-blank line is
            ' skipped as a header, and each later line is appended, unchecked, to the list's
            ' existing items.
            Do While (sr.Peek() > -1)
                Dim strLine As String = ""
                strLine = sr.ReadLine()
                Dim strLineData As String
                Dim iLineLen As Short
                Dim iStartPos As Short
                Dim iLen As Short
                Dim i As Short
                Dim ColData(1) As String
                Dim sFda_User As String

                strLineData = Trim(strLine)
                iLineLen = Len(strLine)
                If Len(strLineData) > 0 Then
                    For i = 0 To 1
                        iStartPos = nPos(i)
                        If iStartPos > iLineLen Then
                            strToken = ""
                        Else
                            iLen = nLen(i)
                            ' A width larger than the line is clamped to the line length. For
                            ' example, with Pos2=7, Num2=20 and the line "01234 Somchai", Mid
                            ' returns only "Somchai".
                            If iLen > iLineLen Then iLen = iLineLen
                            strToken = Mid(strLine, iStartPos, iLen)
                        End If
                        ColData(i) = strToken
                    Next i

                    If Not (lFirstRow) Then
                        ' The " = " separator joining the two fields is the one OK_Button_Click
                        ' splits on.
                        sFda_User = ColData(0) + " = " + ColData(1)
                        CLB_ImportEmp.Items.Add(sFda_User, False)
                    Else
                        lFirstRow = False
                    End If
                End If
            Loop
            Finally
                ' The Finally block closes the reader even when a settings value or line fails to
                ' convert.
                sr.Close()
            End Try
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub
    Private Sub DialogImportEmployee_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStripStatusLabel1.Text = LangText("Status :")
        CheckBox1.Text = LangText("Select all")
        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")
        Button1.Text = LangText("Setup")
        Btn_clear_clb.Text = LangText("Clear")
        Btn_FromText.Text = LangText("Import") + " Text File"
        Me.Text = (LangText("Import") + " " + LangText("Employee"))
        ' The department comes from a shared variable set before the dialog opens. Its company is
        ' read only when GetTable succeeds and DT_DeptFlag is False.
        DIE_Depart = Var_DlgNewEmp_Dept
        If SytaToDatabase.QuerySelectCommand.GetTable("Company_ID", "ALL_Department", "WHERE Depart_ID ='" & DIE_Depart & "'", DT_Dept, DT_DeptFlag) Then
            If DT_DeptFlag = False Then DIE_Comp = DT_Dept.Rows(0).Item("Company_ID")
        End If
        ' The list starts empty each time the dialog loads.
        CLB_ImportEmp.Items.Clear()
        ProgressBarStatus.Value = 0
    End Sub
End Class
