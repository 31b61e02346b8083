''' <summary>
''' Asks for a username and password, and returns DialogResult OK only when CheckUser accepts them
''' and the privilege flag at Var_Grobal.Var_VirifyCode is set. Any other completed attempt returns
''' Cancel. Empty fields keep the dialog open with None. Pressing Enter runs the same check because
''' KeyPreview is turned on at load.
''' </summary>
Public Class FormVerifyAction
    ''' <summary>
    ''' Passed to CheckUser and then read at index Var_Grobal.Var_VirifyCode, so it must cover that
    ''' index after a successful check.
    ''' </summary>
    Dim VerifyPriv() As Boolean

    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click
        If Len(txtlogin_admin.Text) <> 0 And Len(txtlogin_pass.Text) <> 0 Then
            Dim error_msg As String = ""
            Dim Verify_Result As String = "NOT MATCH"

            If ObnoLio.SytaToDatabase.QuerySelectCompare.CheckUser(txtlogin_admin.Text, txtlogin_pass.Text, error_msg, VerifyPriv) = True Then
                ' A valid login without this privilege also gives Cancel, the same result as a
                ' wrong password.
                If VerifyPriv(Var_Grobal.Var_VirifyCode) = True Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                End If
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        Else
            lblAction.Text = LangText("Please enter complete information")
            txtlogin_admin.BackColor = Color.White
            txtlogin_pass.BackColor = Color.White
            If Len(txtlogin_admin.Text) = 0 Then txtlogin_admin.BackColor = Color.Red
            If Len(txtlogin_pass.Text) = 0 Then txtlogin_pass.BackColor = Color.Red

            ' None keeps the dialog open so the user can fill the fields marked red.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub FormVerifyAction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then OK_Click(Me, EventArgs.Empty)
    End Sub

    Private Sub FormVerifyAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblAction.Text = ""
        Me.KeyPreview = True
        Me.Text = LangText("Verify privilege")
        Cancel.Text = LangText("Cancel")
        OK.Text = LangText("Verify privilege")

        UsernameLabel.Text = LangText("Username")
        PasswordLabel.Text = LangText("Password")
        txtlogin_admin.Text = ""
        txtlogin_pass.Text = ""
        txtlogin_admin.BackColor = Color.White
        txtlogin_pass.BackColor = Color.White
        txtlogin_admin.ForeColor = Color.Black
        txtlogin_pass.ForeColor = Color.Black

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
