' Sets up and drives the main MDI window. On load it fills every menu, toolbar and sidebar caption
' through LangText, and shows or hides controls by the attendance configuration. It also fixes the
' thread culture to day-first short dates and reads colour and shift settings from the
' App_SoftSetting table into shared variables. Menu items, toolbar buttons and numbered sidebar
' buttons that lead to the same screen share one handler through multi-event Handles clauses. Most
' screens open as single-instance MDI children found by type, while work table, schedule, time
' calculation, time log and user time zone screens open modally. When Var_CheckLogOff is on,
' FormClosing lets the window close only after the log-off button sets LogOffButton or CheckLogOff
' returns True.
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'Xu ly su kien FormClosing
    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With Var_CheckLogOff False this handler does nothing, so the close is never cancelled
        ' here and the splash form is left alone.
        If Var_CheckLogOff = True Then
            ' Because the test uses And rather than AndAlso, CheckLogOff() runs on every close
            ' attempt, even when LogOffButton is already set. The close is cancelled only when
            ' both sides fail: CheckLogOff returns False and BtnMain_LogOut_Click has not stored a
            ' button name.
            If CheckLogOff() = False And LogOffButton = "" Then
                e.Cancel = True
            Else
                ' The close goes ahead, and Form_SplashScreen is closed along with the main
                ' window.
                Form_SplashScreen.Close()
            End If
        End If
    End Sub

    'Xu ly su kien Form_Load.
    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each caption is replaced by LangText's result for an English key. The key strings are
        ' passed exactly as written, so editing one changes which text is looked up. Menu items
        ' that share a screen with a button reuse the same key, so both show the same text.
        BtnMain_Connection.Text = LangText("Connection")
        BtnMain_Employee.Text = LangText("Employee")
        BtnMain_TimeStamp.Text = LangText("Time log")
        BtnMain_TimeShift.Text = LangText("Calculate time")
        BtnMain_CalSalary.Text = LangText("Calculate salary")
        BtnMain_ReportPayroll.Text = LangText("Salary report")
        BtnMain_LogOut.Text = LangText("LogOff")
        MainMenu_Config.Text = LangText("&Setting")
        Menu1_SetDatabase.Text = LangText("Select database")
        Menu1_Admin.Text = LangText("Administrator")
        Menu1_Backup.Text = LangText("Backup database")
        Menu1_Config.Text = LangText("Genaral setting")
        MainMenu_Connnect.Text = LangText("&Device")
        Menu2_DeviceConnect.Text = LangText("Connection")
        Menu2_SetDevice.Text = LangText("Device setting")
        Menu2_DeviceInfo.Text = LangText("Device info")
        Menu2_UserInfo.Text = LangText("User info")
        Menu2_UserTimezone.Text = LangText("User Timezone")
        Menu2_ReadAttlog.Text = LangText("Download time")
        MainMenu_Hr.Text = LangText("&Personal")
        Menu3_Company.Text = LangText("Company")
        Menu3_Dept.Text = LangText("Department")
        Menu3_Employee.Text = LangText("Employee")
        Menu3_Holiday.Text = LangText("Holiday")
        Menu3_Leave.Text = LangText("Leave")
        MainMenu_TimeShift.Text = LangText("&Time manage")
        Menu4_TimeTable.Text = LangText("Time table")
        Menu4_DayTable.Text = LangText("Day table")
        Menu4_WorkTable.Text = LangText("Work table")
        Menu4_Schedule.Text = LangText("Work schedule")
        Menu4_TimeStamp.Text = LangText("Time log")
        Menu4_CalTime.Text = LangText("Calculate time")
        MainMenu_Payroll.Text = LangText("&Salary manage")
        Menu5_Payid.Text = LangText("Pay period")
        Menu5_IncOther.Text = LangText("Other revenue")
        Menu5_CalSalary.Text = LangText("Salary calculate")
        Menu5_ResultSal.Text = LangText("Salary viewer")
        Menu5_ReportSal.Text = LangText("Salary report")
        MainMenu_info.Text = LangText("&Info")
        Menu6_ProgRec.Text = LangText("Application log")
        MainMenu_Windows.Text = LangText("&Window")
        Menu7_Horizontal.Text = LangText("Tile horizontal")
        Menu7_Vertical.Text = LangText("Tile vertical")
        Menu7_Cascade.Text = LangText("Cascade")
        Menu7_Icons.Text = LangText("Arrange icons")
        Menu7_Clear.Text = LangText("Clear all")
        TSMI_Update.Text = LangText("Check for updates")
        'Sideaber.
        SideBarHeader1.Text = "5 " + LangText("&Setting")
        SideBarHeader2.Text = "3 " + LangText("&Personal")
        SideBarHeader3.Text = "2 " + LangText("&Device")
        SideBarHeader4.Text = "4 " + LangText("&Time manage")
        SideBarHeader5.Text = "1 " + LangText("Organization")
        BtnSideBar1.Text = "5.2 " + LangText("Select database")
        BtnSideBar2.Text = "1.3 " + LangText("Administrator")
        BtnSideBar3.Text = "5.3 " + LangText("Backup database")
        BtnSideBar4.Text = "5.1 " + LangText("Genaral setting")
        BtnSideBar5.Text = "1.1 " + LangText("Company")
        BtnSideBar6.Text = "1.2 " + LangText("Department")
        BtnSideBar7.Text = "3.1 " + LangText("Employee")
        BtnSideBar8.Text = "3.3 " + LangText("Holiday")
        BtnSideBar9.Text = "3.2 " + LangText("Leave")
        BtnSideBar10.Text = "2.1 " + LangText("Connection")
        BtnSideBar16.Text = "4.1 " + LangText("Time table")
        BtnSideBar17.Text = "4.2 " + LangText("Day table")
        BtnSideBar18.Text = "4.4 " + LangText("Work table")
        BtnSideBar19.Text = "4.3 " + LangText("Work schedule")
        BtnSideBar20.Text = "2.2 " + LangText("Time log")
        BtnSideBar21.Text = "4.5 " + LangText("Calculate time")
        ' Both the tool strip and the menu strip start disabled. This handler does not enable them
        ' again, so they stay unusable until something else turns them on.
        TSMainMenu.Enabled = False
        MS_Menu.Enabled = False

        ' Applies only when the attendance configuration flag is True; otherwise the designer's
        ' enabled and visible states stay as they are. In this mode the connection, time log, time
        ' calculation and log-off buttons and their separators are shown. The salary calculation
        ' button, payroll report button and payroll menu are hidden and disabled. BtnMain_Employee
        ' is not touched here.
        If Var_SoftwareConFig.ConFig_Attendance = True Then
            BtnMain_Connection.Enabled = True
            BtnMain_Connection.Visible = True
            MainSep1.Visible = True
            BtnMain_TimeStamp.Enabled = True
            BtnMain_TimeStamp.Visible = True
            MainSep2.Visible = True
            BtnMain_TimeShift.Enabled = True
            BtnMain_TimeShift.Visible = True
            MainSep3.Visible = True
            BtnMain_CalSalary.Enabled = False
            BtnMain_CalSalary.Visible = False
            MainSep4.Visible = False
            BtnMain_ReportPayroll.Enabled = False
            BtnMain_ReportPayroll.Visible = False
            MainSep5.Visible = False
            BtnMain_LogOut.Enabled = True
            BtnMain_LogOut.Visible = True
            MainSep6.Visible = True
            MainMenu_Config.Enabled = True
            MainMenu_Config.Visible = True
            MainMenu_Connnect.Enabled = True
            MainMenu_Connnect.Visible = True
            MainMenu_Hr.Enabled = True
            MainMenu_Hr.Visible = True
            MainMenu_TimeShift.Enabled = True
            MainMenu_TimeShift.Visible = True
            MainMenu_Payroll.Enabled = False
            MainMenu_Payroll.Visible = False
            MainMenu_info.Enabled = True
            MainMenu_info.Visible = True
        End If

        ' Starts from en-US and overrides only ShortDatePattern, so number formats stay en-US
        ' while short dates become day-first. For example, day 5 of month 3 formats as "05/03/"
        ' followed by the four-digit year, and parsing with the current culture reads the day
        ' first as well.
        Dim AmericanDateTimeFormat As New System.Globalization.CultureInfo("en-US")
        AmericanDateTimeFormat.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        ' Both cultures are replaced, and only on the calling UI thread. It is set before the
        ' settings loop below, so the CInt conversions there already run under this culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = AmericanDateTimeFormat
        System.Threading.Thread.CurrentThread.CurrentUICulture = AmericanDateTimeFormat

        'Set title Form Main
        Me.Text = LangText(ObnoLio_Name) + " - " + NetworkName

        ' Show and Refresh inside Load force the main window to paint immediately, before the
        ' database query and privilege loading below run.
        Me.Show()
        Me.Refresh()

        '//Xu ly cho Att Config
        Dim DBTable As DataTable = Nothing
        Dim QueryFlag As Boolean
        ' Reads every column of App_SoftSetting into DBTable, which GetTable fills by reference
        ' along with QueryFlag. Each row is one named setting: Cf_Name holds the key and
        ' Cf_Value1/Cf_Value2 hold the values.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "App_SoftSetting", "", DBTable, QueryFlag)
        For Each Drow As DataRow In DBTable.Rows
            ' Rows whose Cf_Name matches no case are ignored. If two rows share a name, the later
            ' row in the table overwrites the earlier values.
            Select Case Drow("Cf_Name").ToString()
                Case "Color_Holiday"
                    ' FromWin32 reads the integer as a Win32 COLORREF with red in the low byte, so
                    ' 255 gives red and 16711680 (0xFF0000) gives blue. Cf_Value1 holds the back
                    ' colour and Cf_Value2 the fore colour. CInt throws if either value is not
                    ' numeric text, which ends Load at that row.
                    BackColorConFig_Holiday = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value1").ToString()))
                    ForeColorConFig_Holiday = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value2").ToString()))
                Case "Color_DayOff"
                    BackColorConFig_DayOff = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value1").ToString()))
                    ForeColorConFig_DayOff = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value2").ToString()))
                Case "Color_Leave"
                    BackColorConFig_Leave = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value1").ToString()))
                    ForeColorConFig_Leave = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value2").ToString()))
                Case "Color_Late"
                    BackColorConFig_Late = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value1").ToString()))
                    ForeColorConFig_Late = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value2").ToString()))
                Case "Color_Early"
                    BackColorConFig_Early = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value1").ToString()))
                    ForeColorConFig_Early = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value2").ToString()))
                Case "Color_UnDefine"
                    BackColorConFig_UnDefine = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value1").ToString()))
                    ForeColorConFig_UnDefine = System.Drawing.ColorTranslator.FromWin32(CInt(Drow("Cf_Value2").ToString()))
                ' Shift settings keep Cf_Value1 as text. The lower-case "cf_Value1" still
                ' resolves, because DataRow column lookup falls back to a case-insensitive match
                ' when no exact name exists.
                Case "Shift_TimeNumber"   'Config Number
                    Config_TimeNumber = Drow("cf_Value1").ToString()
                Case "Shift_ZeroIsNull"
                    Config_ZeroIsNull = Drow("cf_Value1").ToString()
                Case "Shift_NormalReal"
                    Config_NormalReal = Drow("cf_Value1").ToString()
            End Select
        Next
        ' Privileges are buffered only after the settings loop finishes, so an exception in that
        ' loop prevents this call.
        Form_PRL_Login.bufPrivilege()
        Var_AttPageOn = False
        ' The background worker starts only when auto-connect is on and NetworkName is exactly
        ' "Reg_Server". RunWorkerAsync throws if the worker is already busy, so it must not be
        ' started a second time while running.
        If Var_AutoConnect = True And NetworkName = "Reg_Server" Then
            bgWTimer.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Tiles all MDI children horizontally inside this window.
    ''' </summary>
    Private Sub ToolStripMenuItem60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu7_Horizontal.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
    End Sub

    ''' <summary>
    ''' Tiles all MDI children vertically.
    ''' </summary>
    Private Sub ToolStripMenuItem61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu7_Vertical.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub

    ''' <summary>
    ''' Cascades the MDI children.
    ''' </summary>
    Private Sub ToolStripMenuItem62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu7_Cascade.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub

    ''' <summary>
    ''' Arranges the icons of minimized MDI children.
    ''' </summary>
    Private Sub ToolStripMenuItem63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu7_Icons.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.ArrangeIcons)
    End Sub

    Private Sub ToolStripMenuItem64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu7_Clear.Click
        ' MdiChildren returns an array snapshot, so closing forms inside the loop does not disturb
        ' the iteration. A child that cancels its own FormClosing stays open.
        For Each childForm As System.Windows.Forms.Form In Me.MdiChildren
            childForm.Close()
        Next
    End Sub

    ''' <summary>
    ''' Serves both the backup menu item and sidebar button "5.3". It keeps one instance per form
    ''' type: the open children are searched with TypeOf, a match is raised and the handler exits,
    ''' and only when none exists is a new instance created as a child of this window. The other MDI
    ''' handlers below follow the same pattern.
    ''' </summary>
    Private Sub Menu1_Backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu1_Backup.Click, BtnSideBar3.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is Form_PRL_Database Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New Form_PRL_Database()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Single-instance pattern for the time table, reached from the menu or sidebar "4.1".
    ''' </summary>
    Private Sub TSMI_TimeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu4_TimeTable.Click, BtnSideBar16.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormTimeTable Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormTimeTable()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    Private Sub TSMI_DayTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu4_DayTable.Click, BtnSideBar17.Click
        ' The flag is cleared on every open, including when an existing day table child is only
        ' brought to the front.
        Var_DayDialogFlag = False
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormDayTable Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormDayTable()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    Private Sub TSMI_WorkTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu4_WorkTable.Click, BtnSideBar18.Click
        ' Opened with ShowDialog, so it is modal and not an MDI child, and the main window is
        ' blocked until it closes.
        FormScheduleTemplate.ShowDialog()
    End Sub

    Private Sub TSMI_Schedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu4_Schedule.Click, BtnSideBar19.Click
        ' Modal like the work table screen; reached from the menu or sidebar "4.3".
        FormSchedule.ShowDialog()
    End Sub

    ''' <summary>
    ''' Three triggers share this modal screen: the menu item, sidebar "4.5" and the toolbar's time
    ''' calculation button.
    ''' </summary>
    Private Sub TSMI_CalTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu4_CalTime.Click, BtnSideBar21.Click, BtnMain_TimeShift.Click
        FormShiftTime.ShowDialog()
    End Sub

    ''' <summary>
    ''' Single-instance general settings child, from the menu or sidebar "5.1".
    ''' </summary>
    Private Sub Menu1_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu1_Config.Click, BtnSideBar4.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormSoftwareConfig Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormSoftwareConfig()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Single-instance database selection child, from the menu or sidebar "5.2".
    ''' </summary>
    Private Sub Menu1_SetDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu1_SetDatabase.Click, BtnSideBar1.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is Form_SET_Database Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New Form_SET_Database()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    Private Sub CZKEM1_OnAttTransaction(ByVal sender As Object, ByVal e As Axzkemkeeper._IZKEMEvents_OnAttTransactionEvent)
    End Sub

    Private Sub CZKEM1_OnConnected(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CZKEM1_OnFinger(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CZKEM1_OnVerify(ByVal sender As Object, ByVal e As Axzkemkeeper._IZKEMEvents_OnVerifyEvent)
    End Sub

    Private Sub ReadAttDataAuto()
        Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Single-instance administrator child, from the menu or sidebar "1.3".
    ''' </summary>
    Private Sub Menu1_Admin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu1_Admin.Click, BtnSideBar2.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormAdminManage Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormAdminManage()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' The device connection child can be opened from the menu, the toolbar connection button or
    ''' sidebar "2.1", and is still limited to one instance.
    ''' </summary>
    Private Sub Menu2_DeviceConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu2_DeviceConnect.Click, BtnMain_Connection.Click, BtnSideBar10.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormDeviceConnection Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormDeviceConnection()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Single-instance company child, from the menu or sidebar "1.1".
    ''' </summary>
    Private Sub Menu3_Company_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu3_Company.Click, BtnSideBar5.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormCompany Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormCompany()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Single-instance department child, from the menu or sidebar "1.2".
    ''' </summary>
    Private Sub Menu3_Dept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu3_Dept.Click, BtnSideBar6.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormDepartment Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormDepartment()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Single-instance employee child, reachable from the toolbar, the menu and sidebar "3.1".
    ''' </summary>
    Private Sub Menu3_Employee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMain_Employee.Click, Menu3_Employee.Click, BtnSideBar7.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormEmployee Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormEmployee()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Single-instance holiday child, from the menu or sidebar "3.3".
    ''' </summary>
    Private Sub Menu3_Holiday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu3_Holiday.Click, BtnSideBar8.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormHoliDay Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormHoliDay()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Single-instance leave child, from the menu or sidebar "3.2".
    ''' </summary>
    Private Sub Menu3_Leave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu3_Leave.Click, BtnSideBar9.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormLeave Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormLeave()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Only the menu item opens device settings; it has no toolbar or sidebar trigger.
    ''' </summary>
    Private Sub Menu2_SetDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu2_SetDevice.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormDeviceManage Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormDeviceManage()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' The time log view opens modally from the toolbar, the menu or sidebar "2.2".
    ''' </summary>
    Private Sub Menu4_TimeStamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMain_TimeStamp.Click, Menu4_TimeStamp.Click, BtnSideBar20.Click
        FormATTLogView.ShowDialog()
    End Sub

    ''' <summary>
    ''' Single-instance application log child, reached only from the Info menu.
    ''' </summary>
    Private Sub Menu6_ProgRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu6_ProgRec.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is Form_SoftwareLogInfo Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New Form_SoftwareLogInfo()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    Private Sub BtnMain_LogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMain_LogOut.Click
        Try
            ' Once the log-off is confirmed, LogOffButton lets FormClosing close the window even
            ' when the backup it offers is skipped. Any exception from Close is swallowed here.
            If DialogLogOffApplication.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' The name must be stored before Me.Close, because Close raises FormClosing
            ' synchronously and that handler reads LogOffButton at once.
            LogOffButton = BtnMain_LogOut.Name
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the sidebar panel between visible and hidden.
    ''' </summary>
    Private Sub ToolStripSideBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSideBar.Click
        If PanelSideBar.Visible = True Then
            PanelSideBar.Visible = False
        Else
            PanelSideBar.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each collapse button toggles its own panel. The icon then shows the next action: gdiExpand
    ''' while the panel is hidden and gdiCollape while it is shown. The four handlers below repeat
    ''' this for panels 2 to 5.
    ''' </summary>
    Private Sub btnCollapse1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse1.Click
        If PanelExpand1.Visible = True Then
            PanelExpand1.Visible = False
            btnCollapse1.Image = My.Resources.gdiExpand
        Else
            PanelExpand1.Visible = True
            btnCollapse1.Image = My.Resources.gdiCollape
        End If
    End Sub

    Private Sub btnCollapse2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse2.Click
        If PanelExpand2.Visible = True Then
            PanelExpand2.Visible = False
            btnCollapse2.Image = My.Resources.gdiExpand
        Else
            PanelExpand2.Visible = True
            btnCollapse2.Image = My.Resources.gdiCollape
        End If
    End Sub

    Private Sub btnCollapse3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse3.Click
        If PanelExpand3.Visible = True Then
            PanelExpand3.Visible = False
            btnCollapse3.Image = My.Resources.gdiExpand
        Else
            PanelExpand3.Visible = True
            btnCollapse3.Image = My.Resources.gdiCollape
        End If
    End Sub

    Private Sub btnCollapse4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse4.Click
        If PanelExpand4.Visible = True Then
            PanelExpand4.Visible = False
            btnCollapse4.Image = My.Resources.gdiExpand
        Else
            PanelExpand4.Visible = True
            btnCollapse4.Image = My.Resources.gdiCollape
        End If
    End Sub

    ''' <summary>
    ''' The user time zone screen opens modally and only from the Device menu.
    ''' </summary>
    Private Sub Menu2_UserTimezone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu2_UserTimezone.Click
        FormSetUserTzGz.ShowDialog()
    End Sub

    Private Sub btnCollapse5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse5.Click
        If PanelExpand5.Visible = True Then
            PanelExpand5.Visible = False
            btnCollapse5.Image = My.Resources.gdiExpand
        Else
            PanelExpand5.Visible = True
            btnCollapse5.Image = My.Resources.gdiCollape
        End If
    End Sub

    ''' <summary>
    ''' Single-instance update-check child, opened from the update menu item.
    ''' </summary>
    Private Sub TSMI_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_Update.Click
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is FormCheckUpdate Then
                frm.MdiParent = Me
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
        Dim objForm As Form = New FormCheckUpdate()
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

End Class
