''' <summary>
''' Shows a wait dialog with a fixed caption and an empty title bar.
''' </summary>
Public Class dlgProgressWait

    Private Sub dlgProgressWait_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWaitCaption.Text = "Please wait"
        Me.Text = ""

    End Sub
End Class
