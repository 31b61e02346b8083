''' <summary>
''' Lets the user choose a direction, then opens FormSetUserTzGz or FormGetUserTzGz modally, with
''' each button enabled by privilege. A click stores "UpLoad" or "DownLoad" in
''' Var_Grobal.SelectDeviceDirection before closing. FormClosed restores the FormDeviceConnection
''' child of FormMain only while that value is a single space.
''' </summary>
Public Class DialogSelectTzGz

    Private Sub Button_Pc2Mc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Pc2Mc.Click
        Var_Grobal.SelectDeviceDirection = "UpLoad"
        Me.Close()
        FormSetUserTzGz.ShowDialog()
    End Sub


    Private Sub Button_Mc2Pc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Mc2Pc.Click
        Var_Grobal.SelectDeviceDirection = "DownLoad"
        Me.Close()
        FormGetUserTzGz.ShowDialog()
    End Sub


    Private Sub DialogSelectTzGz_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Load here never sets the single space, so whether the restore happens depends on the
        ' value an earlier dialog left. After any click, the restore is skipped.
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

    Private Sub DialogSelectTzGz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Privilege 45 enables the device-to-computer button, and privilege 44 enables the
        ' computer-to-device one.
        If GetPrivilege(45) = True Then
            Me.Button_Mc2Pc.Enabled = True
        Else
            Me.Button_Mc2Pc.Enabled = False
        End If
        If GetPrivilege(44) = True Then
            Me.Button_Pc2Mc.Enabled = True
        Else
            Button_Pc2Mc.Enabled = False
        End If
        Button_Mc2Pc.Text = LangText("Time device") & " >>> " & LangText("Computer")
        Button_Pc2Mc.Text = LangText("Computer") & " >>> " & LangText("Time device")
        Me.Text = ""
    End Sub
End Class
