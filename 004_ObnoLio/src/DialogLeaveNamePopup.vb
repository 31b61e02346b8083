''' <summary>
''' Add-or-edit dialog for a leave name, driven by the shared Var_LeaveNamePopup array. Load fills
''' the fields from that array. OK either inserts a new row, after lookups by ID and by name, or
''' updates the existing row. Each save logs an entry under the current admin and closes the dialog
''' with DialogResult OK.
''' </summary>
Public Class DialogLeaveNamePopup
    'Create data table 
    Dim DT_SameID As DataTable
    Dim DT_SameName As DataTable
    'flag Data table
    Dim DT_SameIDFlag As Boolean
    Dim DT_SameNameFlag As Boolean
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            Dim IsDuplicate As Boolean = False
            ' Rejects an empty ID or name and an ID of 0, which is the default Load puts in for
            ' new entries.
            If Len(txtId.Text) = 0 Or Len(txtname.Text) = 0 Or CInt(txtId.Text) = 0 Then
                MessageBox.Show(LangText("Please enter complete information"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'Get data table
            SytaToDatabase.QuerySelectCommand.GetTable("Leave_ID", "ALL_LeaveName", "Where Leave_ID=" & txtId.Text, DT_SameID, DT_SameIDFlag)
            ' Doubling single quotes keeps a name such as Mom's day inside the SQL literal as
            ' 'Mom''s day'.
            SytaToDatabase.QuerySelectCommand.GetTable("Leave_Name", "ALL_LeaveName", "Where Leave_Name='" & txtname.Text.Replace("'", "''") & "'", DT_SameName, DT_SameNameFlag)
            'Check data is null
            If Var_LeaveNamePopup(0) = "AddNew" Then
                ' Inserts only when both lookup flags are True. If either flag is False, the entry
                ' is reported as already present and nothing is saved.
                If DT_SameIDFlag = True And DT_SameNameFlag = True Then
                    SytaToDatabase.QueryEmpLeaveName.AddNew(CInt(txtId.Text), txtname.Text, cbPriv.Checked)
                    SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Leave name"), "Add")
                    IsDuplicate = False
                Else
                    IsDuplicate = True
                End If

            ElseIf Var_LeaveNamePopup(0) = "Edit" Then

                ' Edit runs no lookup check and leaves IsDuplicate False, so the dialog always
                ' closes after the update. The ID box is disabled in this mode, so the original ID
                ' stays the key.
                SytaToDatabase.QueryEmpLeaveName.Update(CInt(txtId.Text), txtname.Text, cbPriv.Checked)
                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Leave name"), "Edit")
            End If

            If IsDuplicate = True Then
                MessageBox.Show(LangText("Items already"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogLeaveNamePopup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Element 0 picks the mode. In Edit mode, elements 1 to 3 hold the ID, the name and the
        ' deduct flag, and the flag is converted to Boolean for the checkbox.
        If Var_LeaveNamePopup(0) = "AddNew" Then
            txtId.Text = "0"
            txtId.Enabled = True
            txtname.Text = ""
            cbPriv.Checked = False

        ElseIf Var_LeaveNamePopup(0) = "Edit" Then
            txtId.Text = Var_LeaveNamePopup(1)
            txtId.Enabled = False
            txtname.Text = Var_LeaveNamePopup(2)
            cbPriv.Checked = Var_LeaveNamePopup(3)
        End If

        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")
        cbPriv.Text = LangText("Deduct")
        Label1.Text = LangText("Id")
        Label3.Text = LangText("Name")
        Text = LangText("Add/Edit Leave name")
    End Sub

    Private Sub txtId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtId.TextChanged
        ' IsNumeric is False for an empty box, so clearing the ID resets it to 0. That reset fires
        ' this handler again, and then it passes.
        If Not IsNumeric(txtId.Text) Then
            MessageBox.Show(LangText("Only numbers"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtId.Text = "0"
        End If
    End Sub
End Class
