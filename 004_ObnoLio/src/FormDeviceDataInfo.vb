''' <summary>
''' Shows the one device selected and connected in FormDeviceConnection (Var_ReadAttLogDGV): its
''' connection details and the counts the device reports through GetDeviceStatus (status 1 to 6:
''' managers, users, fingerprint templates, passwords, management records, attendance records).
''' </summary>
Public Class FormDeviceDataInfo
    Dim CountText() As String = {"Manage number", "User number", "Finger template number", _
                                 "Password number", "Manage run number", "Attdance number"}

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
                ' A count the device does not answer is left blank.
                Try
                    For i As Integer = 1 To 6
                        Dim Value As Integer = 0
                        Dim Ok As Boolean = False
                        If FpType = "CZ" Then
                            Ok = GetFpControl_CZ(DeviceID).GetDeviceStatus(DeviceSN, i, Value)
                        ElseIf FpType = "CB" Then
                            Ok = GetFpControl_CB(DeviceID).GetDeviceStatus(DeviceSN, i, Value)
                        ElseIf FpType = "FK" Then
                            ' This SDK reports success as a positive return value.
                            Ok = GetFpControl_FK(DeviceID).GetDeviceStatus(i, Value) > 0
                        End If
                        dgvInfo.Rows.Add(LangText(CountText(i - 1)), IIf(Ok, Value, ""))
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
