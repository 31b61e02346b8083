' Shows a background upload's progress on FormUserPc2Mc and writes the final status when the run
' ends. Progress reports move the bar and a count label against SetMaxValue. Each worker
' completion advances NowDeviceRun, passes it to CheckSetUser, and keeps the first error in
' SetUserError.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Windows.Forms


Namespace SytaToFpDevice
    Partial Module DeviceUser

#Region "    BackGroundWorker Event    "

        Private Sub bwSetUser_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwSetUser.ProgressChanged

            FormUserPc2Mc.LblStatusPrefix.Text = LangText("Uploading")
            FormUserPc2Mc.PgStatus.Maximum = SetMaxValue
            ' A count above SetMaxValue, such as 12 with a maximum of 10, is shown as 10, so the
            ' bar's Value never exceeds its Maximum.
            If e.ProgressPercentage > SetMaxValue Then
                FormUserPc2Mc.PgStatus.Value = SetMaxValue
                FormUserPc2Mc.LblStatusSuffix.Text = SetMaxValue & " / " & SetMaxValue
            Else
                FormUserPc2Mc.PgStatus.Value = e.ProgressPercentage
                FormUserPc2Mc.LblStatusSuffix.Text = e.ProgressPercentage & " / " & SetMaxValue
            End If

        End Sub

        ' First error raised by a terminal upload in the current run, shown instead of success.
        Private SetUserError As Exception = Nothing

        Private Sub bwSetUser_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSetUser.RunWorkerCompleted

            ' Only the first error is kept, so a later failure never replaces an earlier one.
            If e.Error IsNot Nothing AndAlso SetUserError Is Nothing Then
                SetUserError = e.Error
            End If

            NowDeviceRun += 1

            Call CheckSetUser(NowDeviceRun, dgvcheck1, dgvcheck2, SetUser_Saveflag, SetFlag)

            ' The final status is written only when SetFlag is False after CheckSetUser.
            If SetFlag = False Then

                If SetUserError IsNot Nothing Then
                    FormUserPc2Mc.LblStatusPrefix.Text = SetUserError.Message
                    ' Cleared so the next run does not start with an old error.
                    SetUserError = Nothing
                Else
                    FormUserPc2Mc.LblStatusPrefix.Text = LangText("Upload successfully") & " ( " & SetMaxValue & " )"
                End If
                FormUserPc2Mc.PgStatus.Maximum = 100
                FormUserPc2Mc.PgStatus.Value = 0
                FormUserPc2Mc.LblStatusSuffix.Text = ""
                FormUserPc2Mc.PgStatus.Visible = False
                FormUserPc2Mc.Cursor = Cursors.Default

            End If

        End Sub

#End Region

    End Module
End Namespace
