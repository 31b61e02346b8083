''' <summary>
''' Changes the name and password of the administrator selected in FormAdminManage
''' (Var_EditAdmin_ID, Var_EditAdmin_Name, Var_EditAdmin_Password). The old password must be
''' given and the new one entered twice.
''' </summary>
Public Class DialogAdminEdit

    Private Sub DialogAdminEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The name starts as the selected administrator's current one, while every password box
        ' starts empty, so the old password must be typed again.
        TxtName.Text = Var_EditAdmin_Name
        TxtOldPassword.Text = ""
        TxtNewPassword.Text = ""
        TxtAgain.Text = ""
        Label1.Text = LangText("Username")
        Label2.Text = LangText("Old password")
        Label3.Text = LangText("New password")
        Label4.Text = LangText("Again")
        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")
        Me.Text = LangText("Administrator")
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim ErrorText As String = SaveAdmin()
        If ErrorText = "" Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show(ErrorText, LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel leaves the database and the shared Var_EditAdmin values unchanged.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns "" once the name and password are saved, otherwise the reason they were refused.
    ''' </summary>
    Friend Function SaveAdmin() As String
        ' Passing this administrator's own ID lets an unchanged name pass, since the duplicate
        ' check only refuses a name held by another Admin_ID.
        Dim ErrorText As String = DialogAdmin.CheckAdminName(TxtName.Text, Var_EditAdmin_ID)
        If ErrorText <> "" Then Return ErrorText
        If Len(TxtNewPassword.Text) = 0 Then Return LangText("Please enter complete information")
        ' A wrong old password and a mismatched repeat give the same message, so the user is not
        ' told which check failed.
        If TxtOldPassword.Text <> Var_EditAdmin_Password Or TxtNewPassword.Text <> TxtAgain.Text Then
            Return LangText("Password is incorrect")
        End If
        If Not SytaToDatabase.QueryAllAdministrator.UpdateAdminUser(Var_EditAdmin_ID, TxtName.Text, TxtNewPassword.Text) Then
            Return LangText("Save failed")
        End If
        ' The shared values change only after the update succeeds, so a later edit checks against
        ' the new password rather than the old one.
        Var_EditAdmin_Name = TxtName.Text
        Var_EditAdmin_Password = TxtNewPassword.Text
        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Administrator"), LangTextID("Edit"))
        Return ""
    End Function

End Class
