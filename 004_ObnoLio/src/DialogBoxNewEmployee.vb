''' <summary>
''' Collects a name and a numeric ID for a new employee, checks them, and saves the record under a
''' department and company fixed at load time. On load, those ids come from the shared
''' Var_EmpNewUserDept and Var_EmpNewUsercomp values when both are non-zero. Otherwise they come
''' from the first department row whose name matches Var_DlgMoveEmp_DeptName. The shared values are
''' cleared afterwards, so each opening must set them again. OK saves the record, writes a log entry
''' and closes with DialogResult.OK, while Cancel closes with DialogResult.Cancel.
''' </summary>
Public Class DialogBoxNewEmployee
    'เพิ่มข้อมูลพนักงานใหม่
    Private NewName As String = ""      'ชื่อ
    Private NewEmpMCID As String = ""   'ไอดี
    Private deptId As Integer
    Private compId As Integer
    Private DT_NewEmp As DataTable
    Private DT_NewEmpFlag As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' ตรวจสอบข้อมูล
        Dim InputOK As Boolean = False
        Dim MCUserID As Integer = 0
        NewEmpMCID = Emp_SNTextBox.Text
        NewName = Emp_Name_TextBox.Text

        If (NewName.Length <> 0) And (NewEmpMCID.Length <> 0) Then  'ตรวจสอบว่าป้อนข้อมูลครบหรือยัง
            Emp_Name_TextBox.BackColor = Color.White
            Emp_SNTextBox.BackColor = Color.White
            Try
                ' CInt throws for text it cannot convert, including values beyond the Integer
                ' range, so such input lands in the Catch and shows the numbers-only warning.
                MCUserID = CInt(NewEmpMCID)                  'ตรวจสอบว่าเป็นตัวเลขหรือไม่
                ' Zero is refused while, for example, "1234" passes; since the box starts at 0,
                ' the user must replace it.
                If (MCUserID <> 0) And (MCUserID <= 999999999) Then     'ตรวจสอบว่าอยู่ในเงื่อนไขรหัสที่กำหนดหรือไม่
                    InputOK = True
                Else
                    MessageBox.Show(LangText("Invalid"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Emp_SNTextBox.BackColor = Color.Red
                    InputOK = False
                End If
            Catch ex As Exception
                MessageBox.Show(LangText("Only numbers"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Emp_SNTextBox.BackColor = Color.Red
                InputOK = False
            End Try
        Else
            MessageBox.Show(LangText("Please enter complete information"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            If NewName.Length = 0 Then Emp_Name_TextBox.BackColor = Color.Red Else Emp_Name_TextBox.BackColor = Color.White
            If NewEmpMCID.Length = 0 Then Emp_SNTextBox.BackColor = Color.Red Else Emp_SNTextBox.BackColor = Color.White
            InputOK = False
        End If

        If InputOK = True Then
            ' The ID text is passed in three argument positions; if the call returns False the
            ' dialog stays open so the input can be corrected.
            If SytaToDatabase.QueryAllEmployee.AddNewEmployee(NewEmpMCID, NewEmpMCID, NewName, deptId, compId, NewEmpMCID, "-1", 0, 0, 1, "1:0:0", 0, True) Then
                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Employee"), LangTextID("Add"))
                DialogResult = DialogResult.OK
                Close()
            Else
                MessageBox.Show(LangText("Invalid"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub DialogBoxNewEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label39.Text = LangText("User MC")
        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")
        Label2.Text = LangText("Name")

        Me.Text = LangText("Add") & " " & LangText("Employee")
        Emp_SNTextBox.Text = 0
        Emp_Name_TextBox.Text = ""

        ' If either shared id is zero, both ids are looked up by department name; a failed query
        ' or a True flag closes the dialog before any id is set.
        If (Var_EmpNewUserDept = 0) Or (Var_EmpNewUsercomp = 0) Then
            'เชื่อมต่อฐานข้อมูล
            If SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Department", "WHERE Depart_Name = '" & Replace(Var_DlgMoveEmp_DeptName, "'", "''") & "' ORDER BY Depart_ID ASC", DT_NewEmp, DT_NewEmpFlag) = True Then
                If DT_NewEmpFlag = False Then
                    compId = CInt(DT_NewEmp.Rows(0).Item("Company_ID"))
                    deptId = CInt(DT_NewEmp.Rows(0).Item("Depart_ID"))
                Else
                    Me.Close()
                End If
            Else
                Me.Close()
            End If

        Else
            compId = Var_EmpNewUsercomp
            deptId = Var_EmpNewUserDept
        End If
        ' Cleared on every load so a later opening does not reuse these ids.
        Var_EmpNewUserDept = 0
        Var_EmpNewUsercomp = 0
    End Sub

    Private Sub Emp_SNTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emp_SNTextBox.TextChanged
        ' IsNumeric is False for empty text too, so clearing the box puts "0" back at once.
        If Not IsNumeric(Emp_SNTextBox.Text) Then
            Emp_SNTextBox.Text = "0"
        End If
    End Sub
End Class
