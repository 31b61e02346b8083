''' <summary>
''' Bell times of the devices selected and connected in FormDeviceConnection (Var_DGVConnection).
''' The first of them is read; Save writes the same 24 bells to every one of them. Only FK devices
''' keep bell times; DeviceBellSetting leaves the others alone.
''' </summary>
Public Class FormBellSetting
    Dim BellDevices As New List(Of DataGridViewRow)

    Private Sub FormBellSetting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The connection form hid itself before opening this one.
        For Each F As Form In FormMain.MdiChildren
            If TypeOf F Is FormDeviceConnection Then F.Show() : F.BringToFront() : Exit For
        Next
    End Sub

    Private Sub FormBellSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BellDevices.Clear()
        Dim Names As String = ""
        For Each row As DataGridViewRow In Var_DGVConnection.Rows
            If row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Connected") Then
                BellDevices.Add(row)
                Names &= row.Cells("DeviceName").Value & " "
            End If
        Next
        lblDevice.Text = LangText("Device name") & " : " & Names

        dgvBell.Rows.Clear()
        For i As Integer = 0 To 23
            dgvBell.Rows.Add(i + 1, False, "0", "0")
        Next

        BellUse.HeaderText = LangText("Use / Time")
        lblBellCount.Text = LangText("Number of times")
        Button_Read.Text = LangText("Read data")
        Button_Save.Text = LangText("Save")
        lbltext.Text = LangText("Status :")
        lblprefix.Text = LangText("Ready")
        Me.Text = LangText("Bell setting")

        Call ReadBell()
    End Sub

    Private Sub ReadBell()
        If BellDevices.Count = 0 Then Exit Sub
        Dim row As DataGridViewRow = BellDevices(0)
        Dim BellCount As Integer
        Dim UsedState() As Boolean = Nothing
        Dim BellHour() As String = Nothing
        Dim BellMinute() As String = Nothing
        ' A device that keeps no bells answers True without filling the arrays; the grid then stays as
        ' it is. A read that fails (as on a clock with no bell table yet) answers False, and the grid
        ' keeps the 0:00 rows Load put in.
        If SytaToFpDevice.DeviceBellSetting.GetBellTime(row.Cells("DeviceID").Value, row.Cells("DeviceSN").Value, row.Cells("DeviceFpType").Value, _
                                                         BellCount, UsedState, BellHour, BellMinute) And UsedState IsNot Nothing Then
            nudBellCount.Value = BellCount
            For i As Integer = 0 To 23
                dgvBell.Rows(i).Cells("BellUse").Value = UsedState(i)
                dgvBell.Rows(i).Cells("BellHour").Value = If(BellHour(i), "0")
                dgvBell.Rows(i).Cells("BellMinute").Value = If(BellMinute(i), "0")
            Next
            lblprefix.Text = LangText("Download successfully")
        End If
    End Sub

    Private Sub Button_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Read.Click
        Me.Cursor = Cursors.WaitCursor
        Call ReadBell()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Every hour must be 0 to 23 and every minute 0 to 59, or nothing is written.
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        Dim UsedState(23) As Boolean
        Dim BellHour(23) As String
        Dim BellMinute(23) As String
        For i As Integer = 0 To 23
            Dim H As String = CStr(dgvBell.Rows(i).Cells("BellHour").Value)
            Dim M As String = CStr(dgvBell.Rows(i).Cells("BellMinute").Value)
            If Not (IsNumeric(H) AndAlso CInt(H) >= 0 AndAlso CInt(H) <= 23 AndAlso IsNumeric(M) AndAlso CInt(M) >= 0 AndAlso CInt(M) <= 59) Then
                dgvBell.CurrentCell = dgvBell.Rows(i).Cells("BellHour")
                MessageBox.Show(LangText("Please enter complete information"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            UsedState(i) = CBool(dgvBell.Rows(i).Cells("BellUse").Value)
            BellHour(i) = CInt(H).ToString
            BellMinute(i) = CInt(M).ToString
        Next

        Me.Cursor = Cursors.WaitCursor
        For Each row As DataGridViewRow In BellDevices
            If SytaToFpDevice.DeviceBellSetting.SetBellTime(row.Cells("DeviceID").Value, row.Cells("DeviceSN").Value, row.Cells("DeviceFpType").Value, _
                                                            CInt(nudBellCount.Value), UsedState, BellHour, BellMinute) Then
                lblprefix.Text = row.Cells("DeviceName").Value & " : " & LangText("Upload successfully")
                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Bell setting"), row.Cells("DeviceName").Value)
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub
End Class
