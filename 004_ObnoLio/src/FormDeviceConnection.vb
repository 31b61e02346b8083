''' <summary>
''' Shows every configured device connection from the database in a grid, lets the user connect or
''' disconnect the selected devices through SytaToFpDevice.Connection, and opens follow-up forms for
''' device info, device users, attendance download, time zones and bells. On load it shows or hides
''' toolbar buttons by privilege, builds the device arrays and the grid, then disconnects every
''' listed device so all rows start as "Disconnect". A row's connection state lives only in its
''' DeviceStatus cell, as the localized text LangText("Connected") or LangText("Disconnect"), and
''' every button picks the rows it acts on by comparing against those texts. Before a follow-up form
''' opens, the grid is handed over through the shared Var_DGVConnection or Var_ReadAttLogDGV, and
''' this form is hidden rather than closed, so its closing handler does not run and open connections
''' stay open. A background worker pings connected TCP/IP devices and reports failures to the UI
''' thread.
''' </summary>
Public Class FormDeviceConnection
    ''' <summary>
    ''' Tables filled by SytaToDatabase.QuerySelectCommand.GetTable, which takes each table and its
    ''' matching flag as the last two arguments; DT_Series and DT_Conn feed SetArrayDevice, and
    ''' DT_Connection holds the joined rows shown in the grid.
    ''' </summary>
    Dim DT_Series As DataTable = Nothing
    Dim DT_Connection As DataTable = Nothing
    Dim DT_Conn As DataTable = Nothing
    Dim DT_ConnectionFlag As Boolean
    Dim DT_SeriesFlag As Boolean
    Dim DT_ConnFlag As Boolean

    Dim PingIP As String = ""
    Dim PingFlag As Boolean = False

    Dim DT_AutoTrans As DataTable
    Dim DT_AutoTransFlag As Boolean
    Dim bOnClick As Boolean

    Dim McSelect(500) As String
    Dim McSelectCount As Integer
    Dim RowConnect As Integer = 0

    ''' <summary>
    ''' Details of the device being connected, copied from one grid row by ConnectToDevice just
    ''' before the connection call. As fields they keep the values of the last attempt between
    ''' calls, and DV_Status is read after the call to decide the outcome.
    ''' </summary>
    Dim DV_MC_ID As Integer = 0
    Dim DV_MC_Name As String = ""
    Dim DV_MC_SN As Integer = 0
    Dim DV_IPAddress As String = ""
    Dim DV_Port As String = ""
    Dim DV_Baudrate As Integer = 0
    Dim DV_Password As Integer = 0
    Dim DV_ConnectionType As String = ""
    Dim DV_Series As String = ""
    Dim DV_Status As Boolean = False
    Dim FirstLoad As Boolean = True

    Private Sub FormDeviceConnection_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Per-row disconnects elsewhere pass False with the row's type and ID. Here True is passed
        ' with an empty type and ID 0, and the wait cursor stays on while the call blocks.
        Me.Cursor = Cursors.WaitCursor
        SytaToFpDevice.Connection.DisConnection(True, "", 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub FormDeviceConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FirstLoad = True
        ' The device setting button needs privilege 32 or 33. Its separator is shown or hidden
        ' with it so the toolbar keeps no stray dividers.
        If GetPrivilege(32) = True Or GetPrivilege(33) = True Then
            TSB_DeviceSetting.Enabled = True
            TSB_DeviceSetting.Visible = True
            ToolStripSeparator2.Visible = True
        Else
            TSB_DeviceSetting.Enabled = False
            TSB_DeviceSetting.Visible = False
            ToolStripSeparator2.Visible = False
        End If
        ' All device actions start hidden and disabled. Only the privilege checks below turn them
        ' back on, so a user without privilege 51 sees none of them, whatever other privileges
        ' they hold. The user verify button stays hidden in every case.
        TSB_Connect.Enabled = False
        TSB_Connect.Visible = False
        ToolStripSeparator4.Visible = False

        TSB_DisConnect.Enabled = False
        TSB_DisConnect.Visible = False
        ToolStripSeparator7.Visible = False

        TSB_DeviceInfo.Enabled = False
        TSB_DeviceInfo.Visible = False
        ToolStripSeparator1.Visible = False

        TSB_DeviceUser.Enabled = False
        TSB_DeviceUser.Visible = False
        ToolStripSeparator5.Visible = False

        TSB_Tz.Enabled = False
        TSB_Tz.Visible = False
        ToolStripSeparator6.Visible = False

        TSB_DownloadAtt.Enabled = False
        TSB_DownloadAtt.Visible = False
        ToolStripSeparator3.Visible = False

        TSB_OnlineHr.Visible = False

        If GetPrivilege(51) = True Then
            TSB_Connect.Enabled = True
            TSB_Connect.Visible = True
            ToolStripSeparator4.Visible = True

            TSB_DisConnect.Enabled = True
            TSB_DisConnect.Visible = True
            ToolStripSeparator7.Visible = True

            If GetPrivilege(35) = True Or GetPrivilege(36) = True _
                Or GetPrivilege(37) = True Then
                TSB_DeviceInfo.Enabled = True
                TSB_DeviceInfo.Visible = True
                ToolStripSeparator1.Visible = True
            End If

            If GetPrivilege(39) = True Or GetPrivilege(40) = True Then
                TSB_DeviceUser.Enabled = True
                TSB_DeviceUser.Visible = True
                ToolStripSeparator5.Visible = True
            End If

            If GetPrivilege(41) = True Then
                TSB_DownloadAtt.Enabled = True
                TSB_DownloadAtt.Visible = True
                ToolStripSeparator3.Visible = True
            End If

            ' The time zone button needs any privilege from 45 to 50. The loop stops at the first
            ' one held; for example, a user holding only 47 (plus 51) ends the loop at i = 47 and
            ' the button is shown.
            Dim CheckTZ As Boolean = False
            For i As Integer = 45 To 50
                If GetPrivilege(i) = True Then
                    CheckTZ = True
                    Exit For
                End If
            Next

            If CheckTZ = True Then
                TSB_Tz.Enabled = True
                TSB_Tz.Visible = True
                ToolStripSeparator6.Visible = True
            End If
        End If

        ' The device arrays must be built before the grid is filled, and the grid must be filled
        ' before the loop below, because that loop walks the grid rows.
        Call SetArrDeviceControl()
        Call RefreshListView()

        ' Each listed device is disconnected so the "Disconnect" status that RefreshListView
        ' writes matches the device's real state. An exception on one row silently ends the loop
        ' for the rows after it.
        Try
            For Each row As DataGridViewRow In dgvDevice.Rows
                SytaToFpDevice.Connection.DisConnection(False, row.Cells("DeviceFpType").Value, row.Cells("DeviceID").Value)
            Next
        Catch ex As Exception

        End Try
        ' All visible text goes through LangText. The status texts compared in the click handlers
        ' use the same function, so those comparisons work in any language.
        TSB_DeviceSetting.Text = LangText("Device setting")
        TSB_Connect.Text = LangText("Connect")
        TSB_DisConnect.Text = LangText("Disconnect")
        TSB_DeviceInfo.Text = LangText("Device info")
        TSB_DeviceUser.Text = LangText("Device user")
        TSB_DownloadAtt.Text = LangText("Download time")
        TSB_Tz.Text = LangText("Time zone")
        TSB_OnlineHr.Text = LangText("User verify")
        lblStatusTopic.Text = LangText("Status :")
        lblStatus.Text = LangText("Ready")

        DeviceName.HeaderText = LangText("Device name")
        DeviceSN.HeaderText = LangText("Device ID")
        DeviceSeries.HeaderText = LangText("Device model")
        DeviceIP.HeaderText = LangText("IP Address")
        DevicePort.HeaderText = LangText("Port")
        DeviceType.HeaderText = LangText("Type")
        DeviceStatus.HeaderText = LangText("Status")
        Me.Text = LangText("Device connection")
        BellSetting.Text = LangText("Bell setting")
    End Sub

    Private Sub TSB_DisConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_DisConnect.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim SMcSelect As String = ""

            For Each row As DataGridViewRow In dgvDevice.Rows
                ' Acts only on rows that are both selected and shown as connected. The status
                ' text, the icon and the soft log entry change only when DisConnection returns
                ' True. An exception leaves the remaining rows untried.
                If row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Connected") Then
                    Dim SerialSz As String = row.Cells("DeviceID").Value
                    If SytaToFpDevice.Connection.DisConnection(False, row.Cells("DeviceFpType").Value _
                                                               , row.Cells("DeviceID").Value) = True Then
                        row.Cells("StatusImg").Value = My.Resources.cancel
                        row.Cells("DeviceStatus").Value = LangText("Disconnect")
                        TextBoxShowStatus.Text &= row.Cells("DeviceName").Value & " : " & LangText("Disconnect") & vbNewLine
                        lblStatus.Text = row.Cells("DeviceName").Value & " : " & LangText("Disconnect")

                        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Disconnect"), row.Cells("DeviceName").Value)
                    End If

                End If
            Next
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RefreshListView()
        Dim StrBuilder As New Text.StringBuilder
        ' Joins each connection to its series. Rows whose Device_Series has no matching
        ' Device_Series.Device_id drop out of the join, so such a device is not listed.
        StrBuilder.Append("Device_Connection inner join Device_Series ")
        StrBuilder.Append("on Device_Connection.Device_Series=Device_Series.Device_id")
        SytaToDatabase.QuerySelectCommand.GetTable("*", StrBuilder.ToString, "ORDER By Device_Connection.Device_SN ASC", DT_Connection, DT_ConnectionFlag)

        ' The grid is fully rebuilt on each call. Every row starts with the cancel icon and
        ' "Disconnect", whatever state its device was in before.
        dgvDevice.Rows.Clear()
        ' Values are added by position, so the order of these 14 entries (indices 0 to 13) must
        ' match the grid's column order. Columns named in both tables are read by their
        ' table-qualified names, and the other columns by bare name.
        Dim nRow(13) As Object
        For Each row As DataRow In DT_Connection.Rows
            nRow(0) = My.Resources.cancel
            nRow(1) = row.Item("Device_Connection.Device_Name")
            nRow(2) = row.Item("Device_SN")
            nRow(3) = row.Item("Device_Series.Device_Name")
            nRow(4) = row.Item("Device_IP")
            nRow(5) = row.Item("Device_Port")
            nRow(6) = LangText("Disconnect")
            nRow(7) = row.Item("Device_ConnectType")

            nRow(8) = row.Item("Device_Connection.Device_ID")
            nRow(9) = row.Item("Device_ComKey")
            nRow(10) = row.Item("Device_Series.Device_Series")
            nRow(11) = row.Item("Device_Baudrate")
            nRow(12) = row.Item("Device_TZ")
            nRow(13) = row.Item("Device_Bell")

            dgvDevice.Rows.Add(nRow)
        Next
    End Sub

    Private Sub SetArrDeviceControl()
        ' Loads every series and every connection ordered by Device_id. The two tables are passed
        ' to SetArrayDevice, and both loads must finish before that call.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_Series", "", DT_Series, DT_SeriesFlag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_Connection", " ORDER BY Device_id ASC", _
                                                    DT_Conn, DT_ConnFlag)

        SetArrayDevice(DT_Series, DT_Conn)
    End Sub

    ''' <summary>
    ''' Tries only selected rows that show as disconnected. A row's status changes only on success.
    ''' An exception on one row is reported in the status box and the next rows are still tried.
    ''' </summary>
    Private Sub TSB_Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Connect.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim SMcSelect As String = ""

            For Each row As DataGridViewRow In dgvDevice.Rows
                If row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Disconnect") Then
                    Try
                        If ConnectToDevice(row) = True Then
                            row.Cells("StatusImg").Value = My.Resources.DeviceRefresh32
                            row.Cells("DeviceStatus").Value = LangText("Connected")
                        End If
                    Catch ex As Exception
                        TextBoxShowStatus.Text &= row.Cells("DeviceName").Value & " : " & LangText("Connection failed") & " " & ex.Message & vbNewLine
                        lblStatus.Text = row.Cells("DeviceName").Value & " : " & LangText("Connection failed")
                    End Try
                End If
            Next
        Catch ex As Exception

        End Try

        ' Shares the grid, with its freshly updated statuses, through the global variable that the
        ' follow-up forms are given elsewhere in this form.
        Var_DGVConnection = dgvDevice

        Me.Cursor = Cursors.Default
    End Sub

    Private Function ConnectToDevice(ByVal DeviceRows As DataGridViewRow) As Boolean
        ' A soft log entry for "Connected" is written before the attempt, so it is recorded even
        ' when the connection then fails.
        McSelectCount = 0
        RowConnect = 0
        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Connected"), DeviceRows.Cells("DeviceName").Value)

        DV_MC_Name = DeviceRows.Cells("DeviceName").Value
        DV_MC_ID = DeviceRows.Cells("DeviceID").Value
        DV_MC_SN = DeviceRows.Cells("DeviceSN").Value
        DV_IPAddress = DeviceRows.Cells("DeviceIP").Value
        DV_Port = DeviceRows.Cells("DevicePort").Value
        DV_Baudrate = DeviceRows.Cells("DeviceBaudrate").Value
        ' An empty comm key in the database becomes password 0. Any other value is converted to
        ' Integer on assignment.
        DV_Password = IIf(IsDBNull(DeviceRows.Cells("DeviceComKey").Value) = True, 0, _
            DeviceRows.Cells("DeviceComKey").Value)
        DV_ConnectionType = DeviceRows.Cells("DeviceType").Value
        DV_Series = DeviceRows.Cells("DeviceFpType").Value

        TextBoxShowStatus.Text &= DV_MC_Name & " : " & LangText("Connecting") & " " & DV_IPAddress & vbNewLine
        lblStatus.Text = DV_MC_Name & " : " & LangText("Connecting") & " " & DV_IPAddress & vbNewLine
        ' Refresh forces an immediate repaint, so the "Connecting" line is visible while the
        ' connection call below blocks the UI thread.
        TextBoxShowStatus.Refresh()

        ' Success needs both the call to return True and DV_Status to be True afterwards. A True
        ' return with DV_Status False is reported as a failure, just like a False return.
        If SytaToFpDevice.Connection.Connection(DV_Series, DV_MC_ID, DV_MC_SN, DV_IPAddress, _
                            DV_Port, DV_Baudrate, DV_Password, DV_ConnectionType, DV_Status) Then

            If DV_Status = True Then
                TextBoxShowStatus.Text &= DV_MC_Name & " : " & LangText("Connected") & " " & vbNewLine
                lblStatus.Text = DV_MC_Name & " : " & LangText("Connected")
            Else
                TextBoxShowStatus.Text &= DV_MC_Name & " : " & LangText("Connection failed") & " " & vbNewLine
                lblStatus.Text = DV_MC_Name & " : " & LangText("Connection failed")
            End If
            Return DV_Status
        Else
            TextBoxShowStatus.Text &= DV_MC_Name & " : " & LangText("Connection failed") & " " & vbNewLine
            lblStatus.Text = DV_MC_Name & " : " & LangText("Connection failed")
            Return False
        End If
    End Function

    Private Sub TSB_DeviceSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_DeviceSetting.Click
        ' Every connected row is disconnected, selected or not, before the management dialog
        ' opens. The dialog may change the very connections that are open.
        Var_DGVConnection = dgvDevice
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim SMcSelect As String = ""

            For Each row As DataGridViewRow In dgvDevice.Rows
                If row.Cells("DeviceStatus").Value = LangText("Connected") Then
                    If SytaToFpDevice.Connection.DisConnection(False, row.Cells("DeviceFpType").Value, row.Cells("DeviceID").Value) = True Then
                        row.Cells("StatusImg").Value = My.Resources.cancel
                        row.Cells("DeviceStatus").Value = LangText("Disconnect")
                        TextBoxShowStatus.Text &= row.Cells("DeviceName").Value & " : " & LangText("Disconnect") & " " & vbNewLine
                        lblStatus.Text = row.Cells("DeviceName").Value & " : " & LangText("Disconnect")

                        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Disconnect"), row.Cells("DeviceName").Value)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default

        ' After OK, the arrays and the grid are rebuilt from the database in that order. Every row
        ' then shows "Disconnect", which matches the disconnects done above. Cancel leaves the
        ' grid as it is.
        If FormDeviceManage.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call SetArrDeviceControl()
            Call RefreshListView()
        End If
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_DeviceInfo.Click
        Var_ReadAttLogDGV = dgvDevice
        Me.Cursor = Cursors.WaitCursor
        Dim SelectCount As Integer = 0
        Dim DeviceType As String = ""
        Dim DisconnectedCount As Integer = 0
        Try
            ' Counts selected rows by status. Rows with any other status text are counted in
            ' neither total.
            For Each row As DataGridViewRow In dgvDevice.Rows
                If row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Connected") Then
                    SelectCount += 1
                    DeviceType = row.Cells("DeviceType").Value
                ElseIf row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Disconnect") Then
                    DisconnectedCount += 1
                End If
            Next

            ' Opens the info form only when exactly one selected row is connected and no selected
            ' row is disconnected. For example, one connected plus one disconnected selection
            ' gives 1 and 1, which matches no branch, so nothing happens and no warning is shown.
            ' The same is true when nothing is selected.
            If SelectCount = 1 And DisconnectedCount = 0 Then
                If DeviceType = "TCP/IP" Or DeviceType = "USB Cable" Or DeviceType = "RS232/RS485" Then
                    ' Reuses an open FormDeviceDataInfo MDI child instead of creating a second
                    ' one. The GoTo skips the creation once a match is found.
                    For Each frm As Form In FormMain.MdiChildren
                        If TypeOf frm Is FormDeviceDataInfo Then
                            frm.MdiParent = FormMain
                            frm.BringToFront()
                            frm.Show()
                            GoTo SkipStep
                        End If
                    Next
                    Dim Child As New FormDeviceDataInfo
                    Child.MdiParent = FormMain
                    Child.Show()

SkipStep:
                    ' Hides the first FormDeviceConnection among the MDI children instead of
                    ' closing it, so the FormClosing disconnect does not run and the connections
                    ' stay open for the child form.
                    For Each frm As Form In FormMain.MdiChildren
                        If TypeOf frm Is FormDeviceConnection Then
                            frm.MdiParent = FormMain
                            frm.Hide()
                            GoTo SkipStep2
                        End If
                    Next
SkipStep2:
                Else
                    MessageBox.Show(LangText("TCP/IP,USB Cable,RS232/RS485 Only"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            ElseIf SelectCount = 0 And DisconnectedCount > 0 Then
                MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf SelectCount > 1 Then
                MessageBox.Show(LangText("1 device only"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSB_DeviceUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_DeviceUser.Click
        Var_DGVConnection = dgvDevice
        Me.Cursor = Cursors.WaitCursor
        Dim SelectCount As Integer = 0
        Dim DisconnectedCount As Integer = 0
        Try
            For Each row As DataGridViewRow In dgvDevice.Rows
                If row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Connected") Then
                    SelectCount += 1
                ElseIf row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Disconnect") Then
                    DisconnectedCount += 1
                End If
            Next

            ' Any connected selected row is enough here. Selected disconnected rows are counted
            ' but do not block the dialog.
            If SelectCount > 0 Then
                For Each frm As Form In FormMain.MdiChildren
                    If TypeOf frm Is DialogDeviceUser_Type Then
                        frm.MdiParent = FormMain
                        frm.BringToFront()
                        frm.Show()
                        GoTo SkipStep
                    End If
                Next
                Dim Child As New DialogDeviceUser_Type
                Child.MdiParent = FormMain
                Child.Show()

SkipStep:
                For Each frm As Form In FormMain.MdiChildren
                    If TypeOf frm Is FormDeviceConnection Then
                        frm.MdiParent = FormMain
                        frm.Hide()
                        GoTo SkipStep2
                    End If
                Next
SkipStep2:
            Else
                MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSB_DownloadAtt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_DownloadAtt.Click
        Var_ReadAttLogDGV = dgvDevice
        Me.Cursor = Cursors.WaitCursor
        Dim SelectCount As Integer = 0
        Dim DisconnectedCount As Integer = 0
        Try
            For Each row As DataGridViewRow In dgvDevice.Rows
                If row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Connected") Then
                    SelectCount += 1
                ElseIf row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Disconnect") Then
                    DisconnectedCount += 1
                End If
            Next

            ' The form is hidden before the modal attendance dialog opens, and nothing here shows
            ' it again after the dialog returns.
            If SelectCount > 0 Then
                For Each frm As Form In FormMain.MdiChildren
                    If TypeOf frm Is FormDeviceConnection Then
                        frm.MdiParent = FormMain
                        frm.Hide()
                        Exit For
                    End If
                Next
                FormReadAttLog.ShowDialog()
            Else
                MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' An "Advise" type shows the advise topic, the advise image and the given text. Any other type
    ''' restores the default topic, image and text and ignores TextShow.
    ''' </summary>
    Private Sub DefaultStatus(ByVal type As String, ByVal TextShow As String)
        If type = "Advise" Then
            lblStatusTopic.Text = AdviseTopicText
            lblStatusTopic.Image = AdviseImage
            lblStatus.Text = TextShow
        Else
            lblStatusTopic.Text = StatusTopicText
            lblStatusTopic.Image = StatusImage
            lblStatus.Text = StatusDefaultText
        End If
    End Sub

    Private Sub BWorkerPing_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWorkerPing.DoWork
        Try
            ' Runs on the worker thread and walks the grid again and again, pinging each connected
            ' TCP/IP device with a 500 ms timeout. A failed reply raises ProgressChanged with the
            ' text "DisConnect". Cancellation is checked only after a device has been pinged.
            Do
                For Each row As DataGridViewRow In dgvDevice.Rows
                    If row.Cells("DeviceStatus").Value = LangText("Connected") And row.Cells("DeviceType").Value = "TCP/IP" Then
                        PingIP = row.Cells("DeviceIP").Value
                        Dim mPing As New Net.NetworkInformation.Ping
                        Dim mPingOption As New Net.NetworkInformation.PingOptions
                        mPingOption.Ttl = 64

                        Dim mPingReply As Net.NetworkInformation.PingReply = mPing.Send(PingIP, 500)
                        If mPingReply.Status <> Net.NetworkInformation.IPStatus.Success Then
                            BWorkerPing.ReportProgress(1, "DisConnect")
                        End If
                        If BWorkerPing.CancellationPending Then
                            Exit Sub
                        End If
                    End If
                Next
            Loop
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BWorkerPing_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BWorkerPing.ProgressChanged
        ' ProgressChanged runs on the thread that started the worker, so the message box shows the
        ' text the worker passed as UserState.
        MsgBox(e.UserState)
    End Sub

    Private Sub BWorkerPing_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWorkerPing.RunWorkerCompleted
        ' Clears PingFlag once the worker ends, whether by cancellation, an exception or
        ' completion.
        PingFlag = False
    End Sub

    Private Sub TSB_OnlineHr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_OnlineHr.Click
        Me.Cursor = Cursors.WaitCursor
        Dim SelectCount As Integer = 0
        Dim DisconnectedCount As Integer = 0
        Try
            ' Same counting as the device user button. Only SelectCount decides below, and the
            ' disconnected count is not used.
            For Each row As DataGridViewRow In dgvDevice.Rows
                If row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Connected") Then
                    SelectCount += 1
                ElseIf row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Disconnect") Then
                    DisconnectedCount += 1
                End If
            Next

            If SelectCount > 0 Then
                For Each frm As Form In FormMain.MdiChildren
                    If TypeOf frm Is FormVerifyEmployee Then
                        frm.MdiParent = FormMain
                        frm.BringToFront()
                        frm.Show()
                        GoTo SkipStep
                    End If
                Next
                Dim Child As New FormVerifyEmployee
                Child.MdiParent = FormMain
                Child.Show()

SkipStep:
                For Each frm As Form In FormMain.MdiChildren
                    If TypeOf frm Is FormDeviceConnection Then
                        frm.MdiParent = FormMain
                        frm.Hide()
                        GoTo SkipStep2
                    End If
                Next
SkipStep2:

            Else
                MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TextBoxShowStatus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxShowStatus.TextChanged
        ' Moves the caret to the end and scrolls to it, so the latest appended status line is
        ' visible. A text of one line or less is left as it is.
        If TextBoxShowStatus.Lines.Length > 1 Then
            TextBoxShowStatus.SelectionStart = TextBoxShowStatus.Text.Length
            TextBoxShowStatus.ScrollToCaret()
        End If
    End Sub

    Private Sub TSB_Tz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TSB_Tz.Click
        Var_DGVConnection = dgvDevice
        Me.Cursor = Cursors.WaitCursor
        ' SelectCount starts at 1 and no rows are counted, so the time zone dialog opens without
        ' checking row selection or connection status.
        Dim SelectCount As Integer = 1
        Dim DisconnectedCount As Integer = 0
        Try
            If SelectCount > 0 Then
                For Each frm As Form In FormMain.MdiChildren
                    ' Same reuse and hide pattern as the other child forms. An open
                    ' DialogSelectTzGz is brought to front, otherwise a new one is created, and
                    ' then this form is hidden.
                    If TypeOf frm Is DialogSelectTzGz Then
                        frm.MdiParent = FormMain
                        frm.BringToFront()
                        frm.Show()
                        GoTo SkipStep
                    End If
                Next
                Dim Child As New DialogSelectTzGz
                Child.MdiParent = FormMain
                Child.Show()

SkipStep:
                For Each frm As Form In FormMain.MdiChildren
                    If TypeOf frm Is FormDeviceConnection Then
                        frm.MdiParent = FormMain
                        frm.Hide()
                        GoTo SkipStep2
                    End If
                Next
SkipStep2:

            Else
                MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BellSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BellSetting.Click
        Var_DGVConnection = dgvDevice
        Me.Cursor = Cursors.WaitCursor
        Dim SelectCount As Integer = 0
        Dim DeviceType As String = ""
        Dim DisconnectedCount As Integer = 0
        Try
            For Each row As DataGridViewRow In dgvDevice.Rows
                If row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Connected") Then
                    SelectCount += 1
                    DeviceType = row.Cells("DeviceType").Value
                ElseIf row.Selected = True And row.Cells("DeviceStatus").Value = LangText("Disconnect") Then
                    DisconnectedCount += 1
                End If
            Next

            ' Any connected selected row opens the bell dialog. The recorded DeviceType and the
            ' disconnected count do not affect the decision.
            If SelectCount > 0 Then
                For Each frm As Form In FormMain.MdiChildren
                    If TypeOf frm Is FormDeviceConnection Then
                        frm.MdiParent = FormMain
                        frm.Hide()
                        Exit For
                    End If
                Next
                ' Shown modally after this form is hidden, so the call does not return until the
                ' bell dialog closes.
                FormBellSetting.ShowDialog()
            Else
                MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub
End Class
