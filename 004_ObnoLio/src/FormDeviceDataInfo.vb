''' <summary>
''' Shows the one device selected and connected in FormDeviceConnection (Var_ReadAttLogDGV): its
''' connection details and the counts it reports through GetDeviceStatus, with the status numbers
''' the device code reads them by (user and fingerprint counts as DeviceUser, records as ReadAttLog).
''' </summary>
Public Class FormDeviceDataInfo
    Dim CountText() As String = {"User number", "Finger template number", "Attdance number"}

    Private Sub FormDeviceDataInfo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The connection form hid itself when it opened this one.
        For Each F As Form In FormMain.MdiChildren
            If TypeOf F Is FormDeviceConnection Then F.Show() : F.BringToFront() : Exit For
        Next
    End Sub

    Private Sub FormDeviceDataInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InfoName.HeaderText = LangText("Item")
        InfoValue.HeaderText = LangText("Value")
        TSB_Refresh.Text = LangText("Refresh")
        Me.Text = LangText("Device info")
        Call RefreshInfo()
    End Sub

    Private Sub TSB_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Refresh.Click
        Call RefreshInfo()
    End Sub

    Private Sub RefreshInfo()
        Me.Cursor = Cursors.WaitCursor
        dgvInfo.Rows.Clear()
        For Each row As DataGridViewRow In Var_ReadAttLogDGV.Rows
            If row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Connected") Then
                Dim DeviceID As Integer = row.Cells("DeviceID").Value
                Dim DeviceSN As Integer = row.Cells("DeviceSN").Value
                Dim FpType As String = row.Cells("DeviceFpType").Value
                dgvInfo.Rows.Add(LangText("Device name"), row.Cells("DeviceName").Value)
                dgvInfo.Rows.Add(LangText("Device model"), row.Cells("DeviceSeries").Value)
                dgvInfo.Rows.Add(LangText("Machine number"), DeviceSN)
                dgvInfo.Rows.Add(LangText("IP Address"), row.Cells("DeviceIP").Value)
                dgvInfo.Rows.Add(LangText("Type"), row.Cells("DeviceType").Value)
                Dim Status() As Integer = {}
                If FpType = "CZ" Then
                    Status = {1, 2, 6}
                ElseIf FpType = "FK" Then
                    Status = {1, 2, 8}
                ElseIf FpType = "CB" Then
                    Status = {3, 4}
                End If
                ' A count the device does not answer is left blank.
                Try
                    For i As Integer = 0 To Status.Length - 1
                        Dim Value As Integer = 0
                        Dim Ok As Boolean = False
                        If FpType = "CZ" Then
                            Ok = GetFpControl_CZ(DeviceID).GetDeviceStatus(DeviceSN, Status(i), Value)
                        ElseIf FpType = "CB" Then
                            Ok = GetFpControl_CB(DeviceID).GetDeviceStatus(DeviceSN, Status(i), Value)
                        Else
                            ' This SDK reports success as a positive return value.
                            Ok = GetFpControl_FK(DeviceID).GetDeviceStatus(Status(i), Value) > 0
                        End If
                        dgvInfo.Rows.Add(LangText(CountText(i)), IIf(Ok, Value, ""))
                    Next
                Catch ex As Exception
                End Try
                ' The caller opens this form for exactly one device.
                Exit For
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub
End Class
