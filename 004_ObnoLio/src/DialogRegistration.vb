''' <summary>
''' Offers three choices that close the form with a result: the registration button returns Yes, the
''' trial button No, and cancel Cancel. On load, the shared Var_Reg_TrialFlag decides the setup:
''' when it is set, Label1 shows MessageExpire and the trial button is enabled; otherwise the label
''' is cleared and the trial button disabled.
''' </summary>
Public Class DialogRegistration

    Private Sub ButtonReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReg.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub ButtonTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTrial.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Var_Reg_TrialFlag Then
            Label1.Text = MessageExpire
            ButtonTrial.Enabled = True
        Else
            Label1.Text = ""
            ButtonTrial.Enabled = False
        End If
    End Sub
End Class
