''' <summary>
''' Employees' door rights per device (ALL_EmployeeTimezone: a group and three time zones "a:b:c"),
''' edited here and sent with the time zones, groups and unlock combinations to the ticked
''' connected devices by DeviceGroupTimeZone.SetUserGroupAndTimeZone, which drives PgStatus and the
''' status labels and enables the buttons again when the last device is done.
''' </summary>
Public Class FormSetUserTzGz
    Dim DT_UserTz As DataTable
    Dim DT_Device As DataTable
    Dim DT_tz As DataTable
    Dim DT_Gtz As DataTable
    Dim DT_ComGtz As DataTable
    Dim DT_Flag As Boolean

    Private Sub FormSetUserTzGz_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Opened from the connection form (through DialogSelectTzGz), which hid itself.
        For Each F As Form In FormMain.MdiChildren
            If TypeOf F Is FormDeviceConnection Then F.Show() : F.BringToFront() : Exit For
        Next
    End Sub

    Private Sub FormSetUserTzGz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvConnected.Rows.Clear()
        ' From the main menu no connection grid may exist yet; then no device can be ticked.
        If Var_DGVConnection IsNot Nothing Then
            For Each DGR As DataGridViewRow In Var_DGVConnection.Rows
                If DGR.Cells("DeviceStatus").Value = LangText("Connected") Then
                    dgvConnected.Rows.Add(False, DGR.Cells("DeviceName").Value, DGR.Cells("DeviceSeries").Value, DGR.Cells("DeviceID").Value)
                End If
            Next
        End If
        ' Every device is shown until the filter dialog picks some.
        Var_UTZFilter = Nothing
        Call RefreshUserTzGz()

        PgStatus.Visible = False
        LblStatusSuffix.Visible = False
        btn_SetUserGzTz.Enabled = GetPrivilege(44)
        Button_Door.Enabled = GetPrivilege(46)
        btn_Tz.Enabled = GetPrivilege(47)
        btn_Gz.Enabled = GetPrivilege(48)
        btn_Cbtz.Enabled = GetPrivilege(49)
        TSMI_TimeZone.Enabled = GetPrivilege(50)

        lblStatus.Text = LangText("Status :")
        LblStatusPrefix.Text = LangText("Ready")
        Utz_UserSN.HeaderText = LangText("User SN")
        Utz_UserName.HeaderText = LangText("Username")
        Utz_Device.HeaderText = LangText("Device name")
        Utz_UserGroup.HeaderText = LangText("Group")
        Utz_Tz1.HeaderText = LangText("Time zone") & " 1"
        Utz_Tz2.HeaderText = LangText("Time zone") & " 2"
        Utz_Tz3.HeaderText = LangText("Time zone") & " 3"
        TSMI_TimeZone.Text = LangText("Select") & " " & LangText("Group") & " / " & LangText("Time zone")
        McName.HeaderText = LangText("Device name")
        McType.HeaderText = LangText("Device model")
        btn_SetUserGzTz.Text = LangText("Upload data")
        Button_Door.Text = LangText("Open door")
        lblDoor.Text = LangText("Open time")
        btn_Tz.Text = LangText("Time zone")
        btn_Gz.Text = LangText("Group time zone")
        btn_Cbtz.Text = LangText("Unlock combine")
        btn_Filter.Text = LangText("Filter")
        Me.Text = LangText("User Timezone")
    End Sub

    ''' <summary>
    ''' One row per employee and device, limited to the devices in Var_UTZFilter (index 0 unused)
    ''' once the filter dialog has set it.
    ''' </summary>
    Private Sub RefreshUserTzGz()
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_TimeZone", "ORDER BY Tz_ID ASC", DT_tz, DT_Flag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_GroupTimeZone", "ORDER BY Gz_ID ASC", DT_Gtz, DT_Flag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_Connection", "ORDER BY Device_ID ASC", DT_Device, DT_Flag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeTimezone inner join ALL_Employee on ALL_EmployeeTimezone.EmpTz_Emp=ALL_Employee.Emp_ID", _
                                                   "ORDER BY Emp_SN ASC", DT_UserTz, DT_Flag)
        dgvDbUser.Rows.Clear()
        For Each dr As DataRow In DT_UserTz.Rows
            If Var_UTZFilter Is Nothing OrElse Array.IndexOf(Var_UTZFilter, CInt(dr("EmpTz_DeviceID")), 1) > 0 Then
                Dim TzArr() As String = Split(dr("EmpTz_TZstr").ToString, ":")
                ReDim Preserve TzArr(2)
                dgvDbUser.Rows.Add(dr("EmpTz_id"), dr("Emp_SN"), dr("Emp_Name"), GetName(DT_Device, "Device_ID", "Device_Name", dr("EmpTz_DeviceID")), _
                                   GetName(DT_Gtz, "Gz_ID", "Gz_Name", dr("EmpTz_Group")), GetName(DT_tz, "Tz_ID", "Tz_Name", TzArr(0)), _
                                   GetName(DT_tz, "Tz_ID", "Tz_Name", TzArr(1)), GetName(DT_tz, "Tz_ID", "Tz_Name", TzArr(2)), dr("EmpTz_TZstr"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The name of the row whose id column equals Id; "" for an empty id or one with no row.
    ''' </summary>
    Private Function GetName(ByVal DT As DataTable, ByVal IdColumn As String, ByVal NameColumn As String, ByVal Id As Object) As String
        GetName = ""
        If Not IsNumeric(Id) Then Exit Function
        For Each dr As DataRow In DT.Rows
            If CInt(dr(IdColumn)) = CInt(Id) Then
                GetName = dr(NameColumn).ToString
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Selected cells of the group column take a group (Dlg_SetGz); selected cells of the three
    ''' time zone columns take a time zone in their own place (Dlg_SetTz). Both at once are refused.
    ''' </summary>
    Private Sub TSMI_TimeZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_TimeZone.Click
        Dim GzCells As New List(Of DataGridViewCell)
        Dim TzCells As New List(Of DataGridViewCell)
        For Each C As DataGridViewCell In dgvDbUser.SelectedCells
            If C.OwningColumn Is Utz_UserGroup Then
                GzCells.Add(C)
            ElseIf C.OwningColumn Is Utz_Tz1 Or C.OwningColumn Is Utz_Tz2 Or C.OwningColumn Is Utz_Tz3 Then
                TzCells.Add(C)
            End If
        Next
        If GzCells.Count > 0 And TzCells.Count > 0 Then
            MessageBox.Show(LangText("Please choose only Time zone or Group"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf GzCells.Count > 0 Then
            If Dlg_SetGz.ShowDialog() = Windows.Forms.DialogResult.OK Then
                For Each C As DataGridViewCell In GzCells
                    SytaToDatabase.QueryEmpTimeZone.UpdateGroup(CInt(C.OwningRow.Cells("Utz_EmpTzID").Value), Var_DlgGz)
                Next
                Call RefreshUserTzGz()
            End If
        ElseIf TzCells.Count > 0 Then
            If Dlg_SetTz.ShowDialog() = Windows.Forms.DialogResult.OK Then
                For Each C As DataGridViewCell In TzCells
                    ' Two cells of one row both change its string, so it is kept in the hidden cell.
                    Dim TzArr() As String = Split(C.OwningRow.Cells("Utz_TzStr").Value.ToString, ":")
                    ReDim Preserve TzArr(2)
                    TzArr(C.ColumnIndex - Utz_Tz1.Index) = Var_DlgTz.ToString
                    C.OwningRow.Cells("Utz_TzStr").Value = Val(TzArr(0)) & ":" & Val(TzArr(1)) & ":" & Val(TzArr(2))
                    SytaToDatabase.QueryEmpTimeZone.UpdateTimezone(CInt(C.OwningRow.Cells("Utz_EmpTzID").Value), C.OwningRow.Cells("Utz_TzStr").Value)
                Next
                Call RefreshUserTzGz()
            End If
        Else
            MessageBox.Show(LangText("Please select item."), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub SetButtons(ByVal OnOff As Boolean)
        btn_SetUserGzTz.Enabled = OnOff
        Button_Door.Enabled = OnOff
        btn_Tz.Enabled = OnOff
        btn_Gz.Enabled = OnOff
        btn_Cbtz.Enabled = OnOff
        dgvDbUser.ReadOnly = Not OnOff
    End Sub

    ''' <summary>
    ''' The ids of the ticked devices; with none ticked the user is told so.
    ''' </summary>
    Private Function TickedDevices() As List(Of Integer)
        Dim Ids As New List(Of Integer)
        dgvConnected.EndEdit()
        For Each DGR As DataGridViewRow In dgvConnected.Rows
            If DGR.Cells("Tick").Value IsNot Nothing AndAlso DGR.Cells("Tick").Value.ToString.ToLower = "true" Then
                Ids.Add(CInt(DGR.Cells("deviceId").Value))
            End If
        Next
        If Ids.Count = 0 Then
            MessageBox.Show(LangText("Please select a device at least 1"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return Ids
    End Function

    Private Sub btn_SetUserGzTz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SetUserGzTz.Click
        If TickedDevices().Count = 0 Then Exit Sub
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_GroupCombination", "ORDER BY Combine_ID ASC", DT_ComGtz, DT_Flag)
        Call RefreshUserTzGz()
        SetButtons(False)
        PgStatus.Visible = True
        LblStatusSuffix.Visible = True
        ' The upload runs in the background; only when no ticked device is found in the
        ' connection grid does nothing start.
        If Not SytaToFpDevice.DeviceGroupTimeZone.SetUserGroupAndTimeZone(dgvConnected, DT_tz, DT_Gtz, DT_ComGtz) Then
            SetButtons(True)
            PgStatus.Visible = False
            LblStatusSuffix.Visible = False
        Else
            SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("User Timezone"), CStr(LangTextID("Upload data")))
        End If
    End Sub

    Private Sub Button_Door_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Door.Click
        For Each Id As Integer In TickedDevices()
            SytaToFpDevice.DeviceGroupTimeZone.OpenDoor(Id, CInt(nudDoor.Value))
        Next
    End Sub

    Private Sub btn_Tz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tz.Click
        FormSetTimeZone.ShowDialog()
        Call RefreshUserTzGz()
    End Sub

    Private Sub btn_Gz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Gz.Click
        FormSetGroupTz.ShowDialog()
        Call RefreshUserTzGz()
    End Sub

    Private Sub btn_Cbtz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cbtz.Click
        FormUnlockCombine.ShowDialog()
    End Sub

    Private Sub btn_Filter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Filter.Click
        If DialogUserTzGzFilter.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call RefreshUserTzGz()
        End If
    End Sub
End Class
