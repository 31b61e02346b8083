' Adds or edits a department name, driven by Var_Department_* values read on load and on OK. Load
' uses the add/edit flag to prefill the name and set the caption. OK checks the name, calls the
' matching department query, logs the action on success, and reports the outcome through
' DialogResult.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports TeamNet.Data.FileExport
Public Class DialogBoxDepartment
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only a zero-length name is rejected, so a name of just spaces passes.
        If Len(TextBoxDepartName.Text) = 0 Then
            MessageBox.Show(LangText("Please enter complete information"), LangText("Warning"), MessageBoxButtons.OK)
            Return
        End If

        ' Any flag value other than "Add" or "Edit" saves nothing and just closes the form.
        Select Case Var_Department_AddEditFlag
            Case "Add"
                If SytaToDatabase.QueryAllDepartment.AddNewDepartment(TextBoxDepartName.Text, Var_Department_CompanyID, Var_Department_DepartID) Then
                    Call SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Department"), LangTextID("Add"))
                    Me.DialogResult = DialogResult.OK
                Else
                    ' Abort lets the caller tell a failed save apart from the user's Cancel.
                    Me.DialogResult = DialogResult.Abort
                End If

            Case "Edit"
                ' Edit also passes the parent department, which Add does not.
                If SytaToDatabase.QueryAllDepartment.UpdateDepartment(TextBoxDepartName.Text, Var_Department_CompanyID, Var_Department_DepartParent, Var_Department_DepartID) Then
                    Call SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Department"), LangTextID("Edit"))
                    Me.DialogResult = DialogResult.OK
                Else
                    Me.DialogResult = DialogResult.Abort
                End If

        End Select

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogBoxDepartment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Select Case Var_Department_AddEditFlag
            Case "Add"
                ' Add clears the box so a previous name is not carried over.
                TextBoxDepartName.Text = ""
                Me.Text = LangText("Add")

            Case "Edit"
                TextBoxDepartName.Text = Var_Department_DepartName
                Me.Text = LangText("Edit")

        End Select

        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")
    End Sub
End Class
