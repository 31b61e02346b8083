''' <summary>
''' On load, puts both ObnoLio version values into the window title.
''' </summary>
Public Class FormCheckUpdate

    Private Sub FormCheckUpdate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = "ปรับปรงโปรแกรม (" & ObnoLio_Version1 & " " & ObnoLio_Version2 & ")"
    End Sub
End Class
