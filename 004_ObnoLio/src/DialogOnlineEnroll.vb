''' <summary>
''' Shows the count passed to ShowNumber, and keeps Var_Grobal.Var_AttOnFinger True from load until
''' closing.
''' </summary>
Public Class DialogOnlineEnroll
    Public IntVerify As Integer = 1
    Private Sub DialogOnlineEnroll_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Var_Grobal.Var_AttOnFinger = False
    End Sub

    Private Sub DialogOnlineEnroll_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Var_Grobal.Var_AttOnFinger = True
        IntVerify = 1
        ShowNumber(IntVerify)
    End Sub
    Public Sub ShowNumber(ByVal numPlus As Integer)
        Try
            ' A count above 3 resets IntVerify to 1 and closes the dialog. For example,
            ' ShowNumber(4) closes it, while ShowNumber(2) shows 2.
            If numPlus > 3 Then
                IntVerify = 1
                Me.Close()
            Else
                lblOnlineCount.Text = numPlus
            End If
            Me.Refresh()
        Catch ex As Exception
        End Try
        
    End Sub
End Class
