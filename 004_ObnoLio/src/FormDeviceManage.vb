' Lists device connections joined with their model and lets a user add, edit and delete them.
' RefreshListView fills the grid and DT_JoinConSeries together. Clicking a row, or initialView for
' the first row, copies the matching DataRow into the detail controls. Add and Edit set
' AddEditFlag and unlock the inputs, and Save reads that flag to choose between insert and update,
' then refreshes, which returns the form to view mode. Choosing a model rewrites the
' connection-type list, port and baud. Choosing a connection type shows or hides the address box
' and its test button.
Imports System.IO
Imports System.Text
Imports System.Net.NetworkInformation
Public Class FormDeviceManage
    ''' <summary>
    ''' Model rows read by LoadDeviceSeries. Device_SeriesComboBox_SelectedIndexChanged searches
    ''' them by display name to find a model's picture and defaults.
    ''' </summary>
    Dim DT_Series As DataTable = Nothing
    Dim DT_Connection As DataTable = Nothing
    Dim DT_SeriesFlag, DT_ConnectionFlag As Boolean
    ''' <summary>
    ''' "" means view mode, and "Add" or "Edit" tells Save which query to run. btn_ping also needs a
    ''' non-empty value before it browses for a folder.
    ''' </summary>
    Dim AddEditFlag As String = ""
    ''' <summary>
    ''' Joined rows behind the grid. Row clicks find their details here by Device_ID, so this table
    ''' must be refilled whenever the grid is, as RefreshListView does.
    ''' </summary>
    Dim DT_JoinConSeries As DataTable
    Dim DT_JoinConSeriesFlag As Boolean
    Dim DT_Emp As DataTable
    Dim DT_EmpFlag As Boolean
    ''' <summary>
    ''' Sets the result to OK on every close, whatever closed the form.
    ''' </summary>
    Private Sub FormDeviceManage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
   
    Private Sub FormDeviceManage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Models load first, so the model combo has its data source before RefreshListView sets
        ' SelectedValue and fills in the first device.
        LoadDeviceSeries()

        Panel1.Enabled = True
        ' The navigator stays disabled unless privilege 33 is granted.
        Device_NameBindingNavigator.Enabled = False
        'Privilige
        If GetPrivilege(33) = True Then
            Device_NameBindingNavigator.Enabled = True
        End If
        'ภาษา
        Device_idLabel.Text = LangText("Device ID")
        Device_BaudrateLabel.Text = LangText("Baudrate")
        Device_ConnectTypeLabel.Text = LangText("Type")
        Device_ComkeyLabel.Text = LangText("Password")
        Device_IP_PortLabel.Text = LangText("Port")
        lbl_IP.Text = LangText("IP Address")
        Device_SNLabel.Text = LangText("Id")
        Device_SeriesLabel.Text = LangText("Device model")
        Device_NameLabel.Text = LangText("Device name")
        TSB_Add.Text = LangText("Add")
        TSB_Edit.Text = LangText("Edit")
        TSB_Delete.Text = LangText("Delete")
        TSB_Save.Text = LangText("Save")
        TSB_DeviceSeries.Text = LangText("Device model")
        Me.Text = LangText("Device setting")
        Column1.HeaderText = LangText("Device ID")
        Column2.HeaderText = LangText("Device name")
        Column3.HeaderText = LangText("Device setting")
        RefreshListView()
        'รูปแบบการเชื่อมต่อ
        Device_ConnectTypeComboBox.Items.Clear()
        Device_ConnectTypeComboBox.Items.AddRange(New Object() {""})
        
    End Sub
    ''' <summary>
    ''' Reads the models into DT_Series and the model combo box.
    ''' </summary>
    Private Sub LoadDeviceSeries()
        'ประกาศประเภทเครื่อง
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_Series", "ORDER BY Device_Name ASC", DT_Series, DT_SeriesFlag)
        'ComboBoxเลือกประเภทเครื่อง
        Dim index As Integer
        ' Slot 0 is a blank entry with id 0, so setting SelectedValue to 0 elsewhere shows no
        ' model. With 3 models, ReDim to upper bound 3 gives 4 slots, index ends at 3, and 4
        ' entries are passed on.
        Dim DT_Temp As New DataTable
        Dim Device_id() As Integer
        Dim aComboText() As String = Nothing
        Dim intcountrow As Integer = DT_Series.Rows.Count
        ReDim aComboText(intcountrow)
        ReDim Device_id(intcountrow)

        index = 0
        aComboText(index) = ""
        Device_id(0) = 0
        For Each DR As DataRow In DT_Series.Rows
            index += 1
            aComboText(index) = DR.Item("Device_Name")
            Device_id(index) = DR.Item("Device_id")
        Next
        Module_ComboBox.GenDataComboBoxFromDB(index + 1, Device_id, aComboText, DT_Temp)
        Device_SeriesComboBox.DataSource = DT_Temp
        Device_SeriesComboBox.ValueMember = "Combo_ID"
        Device_SeriesComboBox.DisplayMember = "Combo_Text"
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the connection/model join, clears the detail controls and returns the
    ''' form to view mode with the first row shown.
    ''' </summary>
    Private Sub RefreshListView()
        Dim strSQL As New StringBuilder
        ' Both tables have Device_id and Device_Name columns, so the join's columns are read by
        ' table-qualified names such as "Device_Connection.Device_Name".
        strSQL.Append("Device_Connection inner join Device_Series ")
        strSQL.Append("on Device_Connection.Device_Series=Device_Series.Device_id")
        SytaToDatabase.QuerySelectCommand.GetTable("*", strSQL.ToString, "ORDER By Device_Connection.Device_SN ASC", DT_JoinConSeries, DT_JoinConSeriesFlag)
        DGV_Conn.Rows.Clear()
        For Each DRview As DataRow In DT_JoinConSeries.Rows
            ' Five cells: connection id, serial, connection name, model name and a blank setting
            ' cell. The first grid column, Conn_ID, is the key that row clicks match against.
            Dim rowitem() As Object = New Object(4) {DRview.Item("Device_Connection.Device_ID"), _
                                                    DRview.Item("Device_SN"), _
                                                    DRview.Item("Device_Connection.Device_Name"), _
                                                    DRview.Item("Device_Series.Device_Name"), _
                                                     ""}
            DGV_Conn.Rows.Add(rowitem)
        Next
        Device_SNTextBox.Text = ""
        Device_NameTextBox.Text = ""
        Device_SeriesComboBox.SelectedValue = 0
        Device_IPTextBox.Text = ""
        Device_IP_PortTextBox.Text = ""
        Device_BaudrateComboBox.Text = ""
        PictureBoxDevice.Image = Nothing
        Device_ComkeyTextBox.Text = ""
        Device_ConnectTypeComboBox.Text = ""
        ' The flag ends as "" a few lines below, so the form is left in view mode.
        AddEditFlag = "Add"
        ReadOnlyTextBox(True)

        TSB_Save.Enabled = False
        TSB_Add.Enabled = True
        TSB_Edit.Enabled = True
        TSB_Delete.Enabled = True
        AddEditFlag = ""
        ' With an empty grid the details stay blank. Otherwise row 0 is selected and initialView
        ' copies its data into the controls.
        If DGV_Conn.Rows.Count > 0 Then
            DGV_Conn.Rows(0).Selected = True
            initialView()
        End If

    End Sub
    ''' <summary>
    ''' With AddEditFlag "" neither branch runs, and the inputs are only relocked.
    ''' </summary>
    Private Sub Device_NameBindingNavigatorSaveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Save.Click
        If AddEditFlag = "Add" Then
            ' The model is passed as the combo's SelectedValue, the Device_id from
            ' LoadDeviceSeries. No connection id is passed for a new row.
            If SytaToDatabase.QueryDeviceConnection.AddNew(Device_SNTextBox.Text, _
                                                             Device_NameTextBox.Text, _
                                                             Device_SeriesComboBox.SelectedValue, _
                                                             Device_IPTextBox.Text, _
                                                             Device_IP_PortTextBox.Text, _
                                                             Device_BaudrateComboBox.Text, _
                                                             Device_ComkeyTextBox.Text, _
                                                             Device_ConnectTypeComboBox.Text) Then

                MessageBox.Show(LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_Grobal.Var_NowAdmin, LangTextID("Device Setting"), LangTextID("Add"))
                MessageBox.Show(LangText("Checking user timezone"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.WaitCursor
                'เพิ่มในตาราง emptime
                Dim strsql As New StringBuilder
                ' AddNew returns no id, so the new device is found again by name in a fresh join.
                ' Among matches the highest Device_id, the newest row, wins. With no match, intDeviceId stays 0 and
                ' DeviceHasTz stays False, so no time-zone rows are added.
                strsql.Append("Device_Connection inner join Device_Series ")
                strsql.Append("on Device_Connection.Device_Series=Device_Series.Device_id")
                SytaToDatabase.QuerySelectCommand.GetTable("*", strsql.ToString, "ORDER By Device_Connection.Device_SN ASC", DT_Connection, DT_ConnectionFlag)
                ' Every employee is read, so each one can get a time-zone row for the new device.
                SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER BY Emp_ID ASC", DT_Emp, DT_EmpFlag)
                'หาชื่อ
                Dim intDeviceId As Integer = 0, DeviceHasTz As Boolean = False
                For Each DRC As DataRow In DT_Connection.Rows
                    If DRC.Item("Device_Connection.Device_Name") = Device_NameTextBox.Text AndAlso DRC.Item("Device_Connection.Device_id") > intDeviceId Then
                        intDeviceId = DRC.Item("Device_Connection.Device_id")
                        DeviceHasTz = DRC.Item("Device_Tz")
                    End If
                Next
                If DeviceHasTz = True Then
                    For Each DRE As DataRow In DT_Emp.Rows
                        ' Adds one row per employee for the new device id, with 0 and "0:0:0" as
                        ' the starting values.
                        SytaToDatabase.QueryEmpTimeZone.AddNew(DRE.Item("Emp_ID"), intDeviceId, 0, "0:0:0")
                    Next
                End If
                Me.Cursor = Cursors.Default
                MessageBox.Show(LangText("Check completed"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Reloads the grid and returns to view mode, which also clears AddEditFlag.
                RefreshListView()

            Else
                MessageBox.Show(LangText("Save failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

        ElseIf AddEditFlag = "Edit" Then
            ' Edit updates the row whose id is in Device_idTextBox. That box was filled by the
            ' last row click or by initialView.
            If SytaToDatabase.QueryDeviceConnection.Update(Device_idTextBox.Text, _
                                                             Device_SNTextBox.Text, _
                                                             Device_NameTextBox.Text, _
                                                             Device_SeriesComboBox.SelectedValue, _
                                                             Device_IPTextBox.Text, _
                                                             Device_IP_PortTextBox.Text, _
                                                             Device_BaudrateComboBox.Text, _
                                                             Device_ComkeyTextBox.Text, _
                                                             Device_ConnectTypeComboBox.Text) Then
                MessageBox.Show(LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_Grobal.Var_NowAdmin, LangTextID("Device Setting"), LangTextID("Edit"))
                RefreshListView()
            Else
                MessageBox.Show(LangText("Save failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If
        End If
        ' On failure AddEditFlag and the toolbar buttons stay as they were. Only the inputs are
        ' locked.
        ReadOnlyTextBox(True)
    End Sub
    ''' <summary>
    ''' Clears the inputs, but Device_idTextBox keeps its value because the Add path never reads it.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Add.Click
        Device_SNTextBox.Text = ""
        Device_NameTextBox.Text = ""
        Device_SeriesComboBox.SelectedValue = 0
        Device_IPTextBox.Text = ""
        Device_IP_PortTextBox.Text = ""
        Device_BaudrateComboBox.Text = ""
        Device_ComkeyTextBox.Text = ""
        Device_ConnectTypeComboBox.Text = ""
        AddEditFlag = "Add"
        ReadOnlyTextBox(False)
        TSB_Save.Enabled = True
        TSB_Edit.Enabled = False
        TSB_Delete.Enabled = False
        PictureBoxDevice.Image = Nothing
    End Sub
    ''' <summary>
    ''' Keeps the current values so they can be changed in place. Add and Delete are disabled until
    ''' Save or a row click resets the buttons.
    ''' </summary>
    Private Sub TSB_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Edit.Click
        AddEditFlag = "Edit"
        TSB_Save.Enabled = True
        TSB_Add.Enabled = False
        TSB_Delete.Enabled = False
        ReadOnlyTextBox(False)
    End Sub

    ''' <summary>
    ''' True locks every input and disables btn_ping, so browsing and pinging are only possible
    ''' while adding or editing. False unlocks them all.
    ''' </summary>
    Private Sub ReadOnlyTextBox(ByVal Flag As Boolean)
        Device_idTextBox.ReadOnly = Flag
        Device_SNTextBox.ReadOnly = Flag
        Device_NameTextBox.ReadOnly = Flag
        Device_IPTextBox.ReadOnly = Flag
        Device_IP_PortTextBox.ReadOnly = Flag
        Device_ComkeyTextBox.ReadOnly = Flag
        Device_IPTextBox.ReadOnly = Flag

        ReadOnlyCombo.SetReadOnly(Device_SeriesComboBox, Flag)
        ReadOnlyCombo.SetReadOnly(Device_ConnectTypeComboBox, Flag)
        ReadOnlyCombo.SetReadOnly(Device_BaudrateComboBox, Flag)


        If Flag = True Then
            btn_ping.Enabled = False
        Else
            btn_ping.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Deletes the connection whose id is in Device_idTextBox, after a Yes/No prompt. The grid
    ''' reloads only on success.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Delete.Click
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            If SytaToDatabase.QueryDeviceConnection.Delete(Device_idTextBox.Text) Then
                MessageBox.Show(LangText("Delete successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                RefreshListView()
            Else
                MessageBox.Show(LangText("Delete failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The button has two jobs. For the three USB drive types it picks a folder into the address
    ''' box, and for TCP/IP it pings the address. Any other type does nothing.
    ''' </summary>
    Private Sub btn_ping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ping.Click
        If Device_ConnectTypeComboBox.Text = "USB Drive" Or Device_ConnectTypeComboBox.Text = "USB Drive(5Code)" Or Device_ConnectTypeComboBox.Text = "USB Drive(9Code)" Then
            ' Browsing is ignored in view mode, so a shown device's path can't be changed without
            ' Edit.
            If AddEditFlag <> "" Then
                If FBD_Device.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Device_IPTextBox.Text = FBD_Device.SelectedPath
                End If
             End If
        ElseIf Device_ConnectTypeComboBox.Text = "TCP/IP" Then

            Try
                Dim strIPAddress As String = ""
                strIPAddress = Device_IPTextBox.Text
                Using pingSender As Ping = New Ping
                Dim pingOpts As System.Net.NetworkInformation.PingOptions = _
                New System.Net.NetworkInformation.PingOptions
                pingOpts.Ttl = 64
                ' Waits up to 500 ms. An empty or unresolvable address throws, and the Catch shows
                ' the generic failure without the address.
                Dim reply As PingReply = pingSender.Send(strIPAddress, 500)
                If reply.Status = IPStatus.Success Then
                    MessageBox.Show("IP:" + strIPAddress + " " + LangText("Connect successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("IP:" + strIPAddress + " " + LangText("Connection failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                End Using
            Catch ex As Exception
                MessageBox.Show(LangText("Connection failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' TCP/IP labels the box as an IP address. RS232/RS485 and USB Cable hide it with the button.
    ''' Any other text, blank and the USB drive types included, labels it as a file path.
    ''' </summary>
    Private Sub Device_ConnectTypeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Device_ConnectTypeComboBox.SelectedIndexChanged
        If Device_ConnectTypeComboBox.Text = "TCP/IP" Then
            lbl_IP.Text = LangText("IP Address")
            Device_IPTextBox.Visible = True
            btn_ping.Visible = True
        ElseIf Device_ConnectTypeComboBox.Text = "RS232/RS485" Then
            lbl_IP.Text = ""
            Device_IPTextBox.Visible = False
            btn_ping.Visible = False
        ElseIf Device_ConnectTypeComboBox.Text = "USB Cable" Then
            lbl_IP.Text = ""
            Device_IPTextBox.Visible = False
            btn_ping.Visible = False
        Else
            lbl_IP.Text = LangText("File path")
            Device_IPTextBox.Visible = True
            btn_ping.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Resets to view mode, then fills the details from the DataRow whose Device_ID equals the
    ''' clicked row's Conn_ID cell. Header clicks have RowIndex -1 and only reset the buttons.
    ''' </summary>
    Private Sub DGV_Conn_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV_Conn.CellMouseClick
        Try
            ReadOnlyTextBox(True)
            TSB_Save.Enabled = False
            TSB_Add.Enabled = True
            TSB_Edit.Enabled = True
            TSB_Delete.Enabled = True
            If e.RowIndex >= 0 Then
                For Each DRview As DataRow In DT_JoinConSeries.Rows
                    If DGV_Conn.Rows(e.RowIndex).Cells("Conn_ID").Value = DRview.Item("Device_Connection.Device_ID") Then
                        Device_idTextBox.Text = DRview.Item("Device_Connection.Device_ID")
                        Device_SNTextBox.Text = DRview.Item("Device_SN")
                        Device_NameTextBox.Text = DRview.Item("Device_Connection.Device_Name")
                        ' Setting the model fires Device_SeriesComboBox_SelectedIndexChanged,
                        ' which overwrites port, baud and the connection-type list. Port, baud and
                        ' type are therefore set after it, so the stored values win.
                        Device_SeriesComboBox.SelectedValue = DRview.Item("Device_Connection.Device_Series")
                        Device_IPTextBox.Text = DRview.Item("Device_IP")
                        Device_IP_PortTextBox.Text = DRview.Item("Device_Port")
                        Device_BaudrateComboBox.Text = DRview.Item("Device_Baudrate")
                        Device_ComkeyTextBox.Text = DRview.Item("Device_Comkey")
                        Device_ConnectTypeComboBox.Text = DRview.Item("Device_ConnectType")

                        ' Only the exact text "USB Drive" makes the address read-only. Every other
                        ' type, the 5Code and 9Code ones included, leaves it editable here.
                        If Device_ConnectTypeComboBox.Text = "USB Drive" Then
                            Device_IPTextBox.ReadOnly = True
                        Else
                            Device_IPTextBox.ReadOnly = False
                        End If


                        'รูปภาพ
                        Dim ms As New MemoryStream
                        ' A null picture column clears the image instead of keeping the previous
                        ' device's picture.
                        If Not IsDBNull(DRview.Item("Device_Picture")) Then
                            PictureBoxDevice.Image = Byte2Image(DRview.Item("Device_Picture"))
                        Else
                            PictureBoxDevice.Image = Nothing
                        End If
                        Exit For
                    End If
                Next
               
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same copy as the click handler, but for grid row 0 and without touching the toolbar buttons.
    ''' RefreshListView calls it only when the grid has a row.
    ''' </summary>
    Private Sub initialView()
        Try
            For Each DRview As DataRow In DT_JoinConSeries.Rows
                If DGV_Conn.Rows(0).Cells("Conn_ID").Value = DRview.Item("Device_Connection.Device_ID") Then
                    Device_idTextBox.Text = DRview.Item("Device_Connection.Device_ID")
                    Device_SNTextBox.Text = DRview.Item("Device_SN")
                    Device_NameTextBox.Text = DRview.Item("Device_Connection.Device_Name")
                    Device_SeriesComboBox.SelectedValue = DRview.Item("Device_Connection.Device_Series")
                    Device_IPTextBox.Text = DRview.Item("Device_IP")
                    Device_IP_PortTextBox.Text = DRview.Item("Device_Port")
                    Device_BaudrateComboBox.Text = DRview.Item("Device_Baudrate")
                    Device_ComkeyTextBox.Text = DRview.Item("Device_Comkey")
                    Device_ConnectTypeComboBox.Text = DRview.Item("Device_ConnectType")

                    If Device_ConnectTypeComboBox.Text = "USB Drive" Then
                        Device_IPTextBox.ReadOnly = True
                    Else
                        Device_IPTextBox.ReadOnly = False
                    End If


                    'รูปภาพ
                    Dim ms As New MemoryStream
                    If Not IsDBNull(DRview.Item("Device_Picture")) Then
                        PictureBoxDevice.Image = Byte2Image(DRview.Item("Device_Picture"))
                    Else
                        PictureBoxDevice.Image = Nothing
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Device_SeriesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Device_SeriesComboBox.SelectedIndexChanged

        ' Opens the model dialog without reloading the model list, unlike TSB_DeviceSeries_Click.
        If Device_SeriesComboBox.Text = LangText("New Device...") Then
            DialogDeviceSeries.ShowDialog()
        Else
            Try
                Me.Cursor = Cursors.WaitCursor
                ' The model is found by display name, and the first match is used. The blank entry
                ' matches no row, so nothing changes.
                For Each DRP As DataRow In DT_Series.Rows
                    If DRP.Item("Device_Name") = Device_SeriesComboBox.Text Then
                        Dim ms As New MemoryStream

                        If Not IsDBNull(DRP.Item("Device_Picture")) Then
                            PictureBoxDevice.Image = Byte2Image(DRP.Item("Device_Picture"))
                        Else
                            PictureBoxDevice.Image = Nothing
                        End If
                        ' Series FK or CB default to port 5005 and 38400 baud. The model named
                        ' TA-3000EX and all other models default to 4370 and 115200. Only the
                        ' other models offer the 5Code and 9Code USB drive types. These defaults
                        ' overwrite whatever port and baud were shown.
                        If DRP.Item("Device_Series") = "FK" Or DRP.Item("Device_Series") = "CB" Then
                            '--------------- อัตราถ่ายโอนข้อมูล -----------------------
                            'รูปแบบเชื่อมต่อ
                            Device_ConnectTypeComboBox.Items.Clear()
                            Device_ConnectTypeComboBox.Items.AddRange(New Object() {"", "TCP/IP", "RS232/RS485", "USB Cable", "USB Drive"})
                            Device_IP_PortTextBox.Text = "5005"
                            Device_BaudrateComboBox.Text = "38400"

                        ElseIf DRP.Item("Device_Name") = "TA-3000EX" Then
                            Device_ConnectTypeComboBox.Items.Clear()
                            Device_ConnectTypeComboBox.Items.AddRange(New Object() {"", "TCP/IP", "RS232/RS485", "USB Cable", "USB Drive"})
                            Device_IP_PortTextBox.Text = "4370"
                            Device_BaudrateComboBox.Text = "115200"
                        Else
                            Device_ConnectTypeComboBox.Items.Clear()
                            Device_ConnectTypeComboBox.Items.AddRange(New Object() {"", "TCP/IP", "RS232/RS485", "USB Cable", "USB Drive", "USB Drive(5Code)", "USB Drive(9Code)"})
                            Device_IP_PortTextBox.Text = "4370"
                            Device_BaudrateComboBox.Text = "115200"
                        End If
                        Exit For
                    End If
                Next
                ' The cursor is reset both after the loop and in the Catch, so an exception can't
                ' leave the wait cursor showing.
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub TSB_DeviceSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_DeviceSeries.Click
        DialogDeviceSeries.ShowDialog()
        ' The models are read again, so one added in the dialog can be chosen. Setting the model
        ' writes its default port, baud rate and connection types, so the values shown or being
        ' typed are put back after it.
        Dim Series As Object = Device_SeriesComboBox.SelectedValue, Port As String = Device_IP_PortTextBox.Text
        Dim Baudrate As String = Device_BaudrateComboBox.Text, ConnectType As String = Device_ConnectTypeComboBox.Text
        LoadDeviceSeries()
        ' Restoring SelectedValue fires the model handler again, so port, baud and type are
        ' restored after it.
        Device_SeriesComboBox.SelectedValue = Series
        Device_IP_PortTextBox.Text = Port
        Device_BaudrateComboBox.Text = Baudrate
        Device_ConnectTypeComboBox.Text = ConnectType
    End Sub

    ''' <summary>
    ''' Any non-numeric text, the empty string included, becomes "0" and is selected so the next
    ''' keystroke replaces it. Clearing the box in RefreshListView or in Add therefore shows "0".
    ''' IsNumeric also accepts text such as "1.5".
    ''' </summary>
    Private Sub Device_SNTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Device_SNTextBox.TextChanged
        If IsNumeric(Device_SNTextBox.Text) = False Then
            Device_SNTextBox.Text = 0
            Device_SNTextBox.SelectAll()
        End If
    End Sub

    Private Sub Device_IP_PortTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Device_IP_PortTextBox.TextChanged
        ' Same rule as the serial box: non-numeric text, blank included, becomes a selected "0".
        If IsNumeric(Device_IP_PortTextBox.Text) = False Then
            Device_IP_PortTextBox.Text = 0
            Device_IP_PortTextBox.SelectAll()
        End If
    End Sub

    Private Sub Device_ComkeyTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Device_ComkeyTextBox.TextChanged
        ' Same rule for the password, so it can only be kept as a number.
        If IsNumeric(Device_ComkeyTextBox.Text) = False Then
            Device_ComkeyTextBox.Text = 0
            Device_ComkeyTextBox.SelectAll()
        End If
    End Sub

    Private Sub Device_BaudrateComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Device_BaudrateComboBox.SelectedIndexChanged
        ' A non-numeric baud is blanked. The blank text is itself non-numeric, but setting ""
        ' again causes no further change.
        If IsNumeric(Device_BaudrateComboBox.Text) = False Then
            Device_BaudrateComboBox.Text = ""
        End If
    End Sub

    Private Sub Device_BaudrateComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Device_BaudrateComboBox.TextChanged
        ' Typed text is checked as well as picked items, so a typed non-numeric baud is cleared at
        ' once.
        If IsNumeric(Device_BaudrateComboBox.Text) = False Then
            Device_BaudrateComboBox.Text = ""
        End If
    End Sub


End Class
