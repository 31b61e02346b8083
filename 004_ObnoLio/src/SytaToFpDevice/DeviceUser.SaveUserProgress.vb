' Writes users to the selected fingerprint devices through background workers and shows the save
' progress on the PC-side user form. SetUserInfo collects the IDs of devices that are both
' connected and ticked into a 1-based list. It then creates a fresh worker and hands the first
' device to CheckSetUser, which packs that device's grid row into an argument array for
' RunWorkerAsync. Module fields such as ArrDeviceTick, DeviceSetCount, NowDeviceRun and the stored
' grids carry this state between calls. The save worker's handlers clamp progress to SaveMaxValue
' and, on completion, report the outcome, reset the bar and reload the form.
Imports System.ComponentModel

Namespace SytaToFpDevice
Partial Module DeviceUser

    Private Sub bwSaveUser_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bwSaveUser.ProgressChanged
        FormUserMc2Pc.LblStatusPrefix.Text = LangText("Saving")
        FormUserMc2Pc.PgStatus.Maximum = SaveMaxValue

        ' Progress above SaveMaxValue is clamped so Value never exceeds Maximum; for example, with
        ' SaveMaxValue 40, a report of 45 shows a full bar and "40 / 40".
        If e.ProgressPercentage > SaveMaxValue Then
            FormUserMc2Pc.PgStatus.Value = SaveMaxValue
            FormUserMc2Pc.LblStatusSuffix.Text = SaveMaxValue & " / " & SaveMaxValue
        Else
            FormUserMc2Pc.PgStatus.Value = e.ProgressPercentage
            FormUserMc2Pc.LblStatusSuffix.Text = e.ProgressPercentage & " / " & SaveMaxValue
        End If

    End Sub

    Private Sub bwSaveUser_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bwSaveUser.RunWorkerCompleted
        ' An error takes priority over cancellation, and success shows the SaveMaxValue total in
        ' parentheses.
        If e.Error IsNot Nothing Then
            FormUserMc2Pc.LblStatusPrefix.Text = e.Error.Message
        ElseIf e.Cancelled Then
            FormUserMc2Pc.LblStatusPrefix.Text = LangText("Save cancelled")
        Else
            FormUserMc2Pc.LblStatusPrefix.Text = LangText("Save successfully") & " ( " & SaveMaxValue & " )"
        End If
        ' The bar goes back to its 0 to 100 default and is hidden.
        FormUserMc2Pc.PgStatus.Maximum = 100
        FormUserMc2Pc.PgStatus.Value = 0
        FormUserMc2Pc.LblStatusSuffix.Text = ""
        FormUserMc2Pc.PgStatus.Visible = False
        FormUserMc2Pc.Reload()
    End Sub

    Public Sub SetUserInfo(ByVal DgvRowsConnection As DataGridView, ByVal DgvRowsConnected As DataGridView, ByVal dgvViewUser As DataGridView, ByVal SaveFpFlag As Boolean)
        ' ArrDeviceTick is 1-based: slot 0 stays empty, and DeviceSetCount is also the last used
        ' index.
        ReDim ArrDeviceTick(0)
        DeviceSetCount = 0
        NowDeviceRun = 0

        Dim proceedRow As DataGridViewRow
        Dim proceedRow_out As DataGridViewRow
        For Each proceedRow_out In DgvRowsConnection.Rows

            ' Status is compared with the translated text, so it matches only when the grid was
            ' filled in the same language.
            If proceedRow_out.Cells("DeviceStatus").Value = LangText("Connected") Then
                For Each proceedRow In DgvRowsConnected.Rows
                    Dim ValueT As DataGridViewCheckBoxCell = CType(proceedRow.Cells("Tick"), DataGridViewCheckBoxCell)

                    ' The tick cell may hold a Boolean or a string, so it is compared as
                    ' lower-cased text; Exit For adds each connected device at most once, even if
                    ' several ticked rows share its ID.
                    If Not ValueT.Value Is Nothing AndAlso ValueT.Value.ToString.ToLower = "true" AndAlso proceedRow.Cells("Deviceid").Value = proceedRow_out.Cells("DeviceID").Value Then
                        DeviceSetCount += 1
                        ReDim Preserve ArrDeviceTick(DeviceSetCount)
                        ArrDeviceTick(DeviceSetCount) = proceedRow_out.Cells("DeviceID").Value
                        Exit For
                    End If
                Next
            End If
        Next
        FormUserMc2Pc.PgStatus.Visible = True
        ' A new worker starts with CancellationPending false, which CheckSetUser checks before
        ' starting a device.
        bwSetUser = New BackgroundWorker
        bwSetUser.WorkerReportsProgress = True
        bwSetUser.WorkerSupportsCancellation = True

        ' If no device is selected, no work starts, but the progress bar stays visible.
        If DeviceSetCount > 0 Then
            NowDeviceRun = 1
            dgvcheck1 = DgvRowsConnection
            dgvcheck2 = dgvViewUser
            SetUser_Saveflag = SaveFpFlag
            ' SetFlag is passed ByRef, so CheckSetUser's outcome is stored there.
            Call CheckSetUser(NowDeviceRun, dgvcheck1, dgvcheck2, SetUser_Saveflag, SetFlag)
        End If


    End Sub

    Private Sub CheckSetUser(ByVal ReadNo As Integer, ByVal dgvConnect As DataGridView, ByVal dgvViewUser As DataGridView, ByVal SaveFpFlag As Boolean, ByRef Bflag As Boolean)

        Try
            ' ReadNo must lie in 1..DeviceSetCount; if it is out of range or a cancellation is
            ' pending, Bflag is set to False and no work starts.
            If ReadNo > 0 And ReadNo <= DeviceSetCount And Not bwSetUser.CancellationPending Then
                Dim DataRead As Object() = Nothing

                For Each proceedRow As DataGridViewRow In dgvConnect.Rows
                    If proceedRow.Cells("DeviceID").Value = ArrDeviceTick(ReadNo) Then
                        Bflag = True
                        ' Slot 0 holds the device's control object, and slots 1 to 8 hold the
                        ' row's ID, serial, name, fingerprint type, device type, save flag, user
                        ' grid and IP.
                        ReDim DataRead(8)
                        DataRead(1) = proceedRow.Cells("DeviceID").Value
                        DataRead(2) = proceedRow.Cells("DeviceSN").Value
                        DataRead(3) = proceedRow.Cells("DeviceName").Value
                        DataRead(4) = proceedRow.Cells("DeviceFpType").Value
                        DataRead(5) = proceedRow.Cells("DeviceType").Value
                        DataRead(6) = SaveFpFlag
                        DataRead(7) = dgvViewUser
                        DataRead(8) = proceedRow.Cells("DeviceIP").Value
                        ' The fingerprint type picks the getter; any other type leaves DataRead(0)
                        ' as Nothing.
                        If DataRead(4) = "CB" Then
                            DataRead(0) = Var_Device.GetFpControl_CB(DataRead(1))
                        ElseIf DataRead(4) = "CZ" Then
                            DataRead(0) = Var_Device.GetFpControl_CZ(DataRead(1))
                        ElseIf DataRead(4) = "FK" Then
                            DataRead(0) = Var_Device.GetFpControl_FK(DataRead(1))
                        End If

                        ' Only the first row with a matching ID is sent to the worker.
                        bwSetUser.RunWorkerAsync(DataRead)
                        Exit For
                    End If
                Next
            Else
                Bflag = False
            End If

        Catch ex As Exception
            ' Any failure, including RunWorkerAsync on a busy worker, is reported through Bflag
            ' and the status label, and the progress bar is hidden.
            Bflag = False
            FormUserPc2Mc.LblStatusPrefix.Text = ex.Message
            FormUserPc2Mc.PgStatus.Visible = False

        End Try
    End Sub

End Module
End Namespace
