''' <summary>
''' Lets the user choose a transfer direction and then opens the matching transfer form. Load stores
''' a single space in Var_Grobal.SelectDeviceDirection, and each button click replaces it with
''' "UpLoad" or "DownLoad" before closing. FormClosed reads that shared value to tell a choice from
''' a plain close.
''' </summary>
Public Class DialogDeviceUser_Type

    Private Sub DialogDeviceUser_Type_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A single space means no button was clicked, so the first FormDeviceConnection child of
        ' FormMain is brought back to the front.
        If Var_Grobal.SelectDeviceDirection = " " Then
            For Each FRM As Form In FormMain.MdiChildren
                If (TypeOf (FRM) Is FormDeviceConnection) Then
                    FRM.MdiParent = FormMain
                    FRM.BringToFront()
                    FRM.Show()
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub DialogDeviceUser_Type_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub DialogDeviceUser_Tpye_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resetting on each load keeps a direction left by an earlier run from blocking that
        ' restore.
        Var_Grobal.SelectDeviceDirection = " "

        If GetPrivilege(39) = True Then
            Button_Mc2Pc.Enabled = True
        Else
            Button_Mc2Pc.Enabled = False
        End If
        If GetPrivilege(40) = True Then
            Button_Pc2Mc.Enabled = True
        Else
            Button_Pc2Mc.Enabled = False
        End If


        Button_Mc2Pc.Text = LangText("Time device") & " >>> " & LangText("Computer")
        Button_Pc2Mc.Text = LangText("Computer") & " >>> " & LangText("Time device")
        Me.Text = ""
    End Sub

    Private Sub Button_Pc2Mc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Pc2Mc.Click
        Try
            Var_Grobal.SelectDeviceDirection = "UpLoad"
            ' Because Close runs before ShowDialog, FormClosed already sees "UpLoad" and skips the
            ' restore.
            Me.Close()
            FormUserPc2Mc.ShowDialog()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button_Mc2Pc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Mc2Pc.Click
        Try
            Var_Grobal.SelectDeviceDirection = "DownLoad"
            Me.Close()
            FormUserMc2Pc.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
