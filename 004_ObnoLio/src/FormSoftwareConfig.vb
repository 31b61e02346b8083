''' <summary>
''' Lets the user view and edit the program settings kept in the App_SoftSetting table: status
''' colours, language, year style, date formats, the auto-connect schedule and auto-export options.
''' On load the form shows or hides the save and cancel buttons by privilege and fills three combo
''' boxes. It then calls ReadConfig, which copies each stored row into the shared Module_ColorConFig
''' and Var_Grobal values and from there into the controls. Saving writes each setting group through
''' QueryConfiguration.Update as a name plus five value slots, then reloads the language, re-runs
''' ReadConfig so the shared values match the table, and closes. The CheckedChanged handlers keep
''' the language pair and the year pair of check boxes mutually exclusive.
''' </summary>
Public Class FormSoftwareConfig
    ''' <summary>
    ''' Starts as Nothing and is filled by ReadTable in the Load handler, which must happen before
    ''' the loop that reads its rows.
    ''' </summary>
    Dim DT_Export As DataTable = Nothing
    ''' <summary>
    ''' Data source for cbExportID. GenDataComboBoxFromDB fills it with the Combo_ID and Combo_Text
    ''' columns that the combo boxes bind to.
    ''' </summary>
    Dim DT_ExportCombo As New DataTable
    Dim DT_ExportComboFileName As New DataTable
    Dim DT_ExportComboAppend As New DataTable

    ''' <summary>
    ''' The combo boxes are bound before ReadConfig runs, so that the SelectedValue assignments at
    ''' the end of ReadConfig can find matching Combo_ID keys.
    ''' </summary>
    Private Sub FormSoftwareConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load Data
        Me.TabControl1.Controls.Remove(Me.TabControl1.TabPages("TabPage3"))

        ' Without privilege 11 the save and cancel buttons are hidden and disabled, so the form
        ' can show settings but gives no way to store them.
        If GetPrivilege(11) = True Then
            Me.Button_save.Enabled = True
            Me.Button_save.Visible = True
            Me.Button_cancel.Enabled = True
            Me.Button_cancel.Visible = True
        Else
            Me.Button_save.Enabled = False
            Me.Button_save.Visible = False
            Me.Button_cancel.Enabled = False
            Me.Button_cancel.Visible = False
        End If

        ' Loads every export option ordered by Export_id. It is the source for the auto-export
        ' combo box below.
        SytaToDatabase.QuerySelectCommand.ReadTable("*", "ALL_ExportOption", "ORDER BY Export_id ASC", _
                                                       DT_Export)

        'Data for the Combobox
        Dim ComboData As String() = New String(0) {}
        Dim ComboKey As Integer() = New Integer(0) {}
        ComboData(0) = ""
        ComboKey(0) = 0

        'show Data from  DT
        Dim countRow As Integer = 0
        Dim Dt_row As DataRow
        For Each Dt_row In DT_Export.Rows
            ' Only export names whose first character is "1" are offered, and that flag character
            ' is cut off for display. For example, "1Daily" is listed as "Daily" with its
            ' Export_id, while a name starting with "0" is skipped.
            If Mid(CType(Dt_row.Item("Export_Name"), String), 1, 1) = "1" Then
                countRow += 1
                ' Both arrays grow together so that index countRow holds matching text and key.
                ' countRow is always the last used index.
                ReDim Preserve ComboData(countRow)
                ReDim Preserve ComboKey(countRow)
                ComboData(countRow) = Mid(CType(Dt_row.Item("Export_Name"), String), 2)
                ComboKey(countRow) = CType(Dt_row.Item("Export_id"), Integer)
            End If
        Next
        ' The entry count is countRow + 1 to include the blank slot. With two flagged exports,
        ' countRow is 2, the arrays span 0 to 2 and three entries are bound.
        Call GenDataComboBoxFromDB(countRow + 1, ComboKey, ComboData, DT_ExportCombo)
        cbExportID.DataSource = DT_ExportCombo
        cbExportID.DisplayMember = "Combo_Text"
        cbExportID.ValueMember = "Combo_ID"
        '-------------------------------------------

        'Data for the Combobox Filename
        Dim ComboDataFileName As String() = New String(3) {}
        Dim ComboKeyFileName As Integer() = New Integer(3) {}
        ComboDataFileName(0) = ""
        ComboKeyFileName(0) = 0
        ComboDataFileName(1) = "ใช้ชื่อเดิมตลอด"
        ComboKeyFileName(1) = 1
        ComboDataFileName(2) = "ใช้ชื่อตามรูปแบบวันที่ปัจจุบัน"
        ComboKeyFileName(2) = 2
        ComboDataFileName(3) = "ใช้ชื่อตามรูปแบบวันที่ย้อนหลัง 1 วัน"
        ComboKeyFileName(3) = 3
        Call GenDataComboBoxFromDB(4, ComboKeyFileName, ComboDataFileName, _
                                   DT_ExportComboFileName)
        cbb_Fliename.DataSource = DT_ExportComboFileName
        cbb_Fliename.DisplayMember = "Combo_Text"
        cbb_Fliename.ValueMember = "Combo_ID"
        '-------------------------------------------

        'Data for the Combobox Append
        Dim ComboDataAppend As String() = New String(2) {}
        Dim ComboKeyAppend As Integer() = New Integer(2) {}
        ComboDataAppend(0) = ""
        ComboKeyAppend(0) = 0
        ComboDataAppend(1) = "สร้างไฟล์ขึ้นมาใหม่"
        ComboKeyAppend(1) = 1
        ComboDataAppend(2) = "ค้นหาและเขียนต่อไฟล์เดิม"
        ComboKeyAppend(2) = 2
        Call GenDataComboBoxFromDB(3, ComboKeyAppend, ComboDataAppend, _
                                   DT_ExportComboAppend)
        cbb_Append.DataSource = DT_ExportComboAppend
        cbb_Append.DisplayMember = "Combo_Text"
        cbb_Append.ValueMember = "Combo_ID"
        '-------------------------------------------

        Call ReadConfig()

    End Sub

    Private Sub Button_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_cancel.Click
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Each Update call stores one settings row as a name plus five string slots. Colour rows use
    ''' slot 1 for the back colour and slot 2 for the fore colour, matching how ReadConfig reads
    ''' them.
    ''' </summary>
    Private Sub Button_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_save.Click
        Dim FinalData01 As String = ""
        Dim FinalData02 As String = ""
        Dim FinalData03 As String = ""
        Dim FinalData04 As String = ""
        Dim FinalData05 As String = ""

        Try
            ' The VB RGB function packs the colour as red + green*256 + blue*65536. For example,
            ' pure blue gives 16711680, and ColorTranslator.FromWin32 in ReadConfig turns that
            ' number back into the same colour.
            FinalData01 = CStr(RGB(Color_1.SelectedColor.R, Color_1.SelectedColor.G, Color_1.SelectedColor.B))
            FinalData02 = CStr(RGB(Color_2.SelectedColor.R, Color_2.SelectedColor.G, Color_2.SelectedColor.B))
            Call SytaToDatabase.QueryConfiguration.Update("Color_Holiday", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

            FinalData01 = CStr(RGB(Color_3.SelectedColor.R, Color_3.SelectedColor.G, Color_3.SelectedColor.B))
            FinalData02 = CStr(RGB(Color_4.SelectedColor.R, Color_4.SelectedColor.G, Color_4.SelectedColor.B))

            SytaToDatabase.QueryConfiguration.Update("Color_DayOff", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

            FinalData01 = CStr(RGB(Color_5.SelectedColor.R, Color_5.SelectedColor.G, Color_5.SelectedColor.B))
            FinalData02 = CStr(RGB(Color_6.SelectedColor.R, Color_6.SelectedColor.G, Color_6.SelectedColor.B))
            SytaToDatabase.QueryConfiguration.Update("Color_Leave", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

            FinalData01 = CStr(RGB(Color_7.SelectedColor.R, Color_7.SelectedColor.G, Color_7.SelectedColor.B))
            FinalData02 = CStr(RGB(Color_8.SelectedColor.R, Color_8.SelectedColor.G, Color_8.SelectedColor.B))
            SytaToDatabase.QueryConfiguration.Update("Color_Late", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

            FinalData01 = CStr(RGB(Color_9.SelectedColor.R, Color_9.SelectedColor.G, Color_9.SelectedColor.B))
            FinalData02 = CStr(RGB(Color_10.SelectedColor.R, Color_10.SelectedColor.G, Color_10.SelectedColor.B))
            SytaToDatabase.QueryConfiguration.Update("Color_Early", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

            FinalData01 = CStr(RGB(Color_11.SelectedColor.R, Color_11.SelectedColor.G, Color_11.SelectedColor.B))
            FinalData02 = CStr(RGB(Color_12.SelectedColor.R, Color_12.SelectedColor.G, Color_12.SelectedColor.B))
            SytaToDatabase.QueryConfiguration.Update("Color_UnDefine", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

            ' The slots are cleared so the language and date rows do not carry over the colour
            ' values still held in FinalData01 and FinalData02.
            FinalData01 = ""
            FinalData02 = ""
            FinalData03 = ""
            FinalData04 = ""
            FinalData05 = ""
            ' The language is stored as a culture string. ReadConfig only tests for "en-US", so
            ' any other value is shown as Thai.
            If cb_EN.Checked = True Then
                FinalData01 = "en-US"
            Else
                FinalData01 = "th-TH"
            End If
            SytaToDatabase.QueryConfiguration.Update("Software_Language", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

            ' The year style reuses the same culture strings: "en-US" when the Christian box is
            ' checked, otherwise "th-TH".
            If cb_Chris.Checked = True Then
                FinalData01 = "en-US"
            Else
                FinalData01 = "th-TH"
            End If
            SytaToDatabase.QueryConfiguration.Update("Software_DateYear", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

            ' FinalData02 to FinalData05 are still empty from the reset above, so both date-format
            ' rows store only slot 1.
            FinalData01 = Me.txtShortDate.Text
            SytaToDatabase.QueryConfiguration.Update("Software_ShortDate", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

            FinalData01 = Me.txtLongDate.Text
            SytaToDatabase.QueryConfiguration.Update("Software_LongDate", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

            FinalData01 = ""
            FinalData02 = ""
            FinalData03 = ""
            FinalData04 = ""
            FinalData05 = ""
            If Me.cbAutoConn.Checked = True Then
                FinalData01 = "Yes"
            Else
                FinalData01 = "No"
            End If

            ' The auto-read field may hold several times separated by "/". Each one is appended to
            ' today's date and checked with IsDate. For example, "08:00/17:30" is tested as
            ' today's date followed by "08:00", then by "17:30".
            Dim SplitTime() As String = Split(Me.txtAutoRead.Text, "/")
            Dim allTimesValid As Object = True
            If SplitTime.Length > 0 Then
                For i As Integer = 0 To SplitTime.Length - 1
                    Dim TimeOn As String = Now.ToString("yyyy/MM/dd") & " " & SplitTime(i)
                    ' The first bad time stops the check. The method then shows a message and
                    ' exits before saving either auto-connect row, and the form stays open. Rows
                    ' written earlier in this method remain saved.
                    If IsDate(TimeOn) = False Then
                        allTimesValid = False
                        Exit For
                    End If
                Next
                If allTimesValid = True Then
                    ' Slot 2 keeps the raw time list. Slots 3 and 4 take the two count boxes,
                    ' whose TextChanged handlers keep them numeric.
                    FinalData02 = Me.txtAutoRead.Text
                    FinalData03 = Me.txtAttClearCount.Text
                    FinalData04 = Me.txtDayCount.Text

                    ' Index 0 is the all-days box and indexes 1 to 7 run from Sunday to Saturday.
                    ' ReadConfig uses the same layout for Var_AutoConnectDayofWeek.
                    Dim DayofWeeks As Boolean() = New Boolean(7) {}
                    DayofWeeks(1) = cb_Sunday.Checked
                    DayofWeeks(2) = cb_Monday.Checked
                    DayofWeeks(3) = cb_Tuesday.Checked
                    DayofWeeks(4) = cb_Wendesday.Checked
                    DayofWeeks(5) = cb_Thursday.Checked
                    DayofWeeks(6) = cb_Friday.Checked
                    DayofWeeks(7) = cb_Saturday.Checked
                    DayofWeeks(0) = cb_AllDay.Checked

                    ' Writes eight 0/1 flags separated by "/", with no slash after the last one.
                    ' For example, all-days off with Monday and Friday checked gives
                    ' "0/0/1/0/0/0/1/0". ReadConfig splits this string on "/" and reads indexes 0
                    ' to 7.
                    For s As Integer = 0 To 6
                        If DayofWeeks(s) = True Then
                            FinalData05 &= "1/"
                        Else
                            FinalData05 &= "0/"
                        End If
                    Next
                    If DayofWeeks(7) = True Then
                        FinalData05 &= "1"
                    Else
                        FinalData05 &= "0"
                    End If

                    SytaToDatabase.QueryConfiguration.Update("AutoConnect_Time", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)

                    FinalData01 = ""
                    FinalData02 = ""
                    FinalData03 = ""
                    FinalData04 = ""
                    FinalData05 = ""
                    If Me.cb_AutoExport.Checked = True Then
                        FinalData01 = "Yes"
                    Else
                        FinalData01 = "No"
                    End If

                    ' SelectedValue is the Combo_ID key, stored as text. For example, the blank
                    ' entry is stored as "0", and ReadConfig parses it back with IsNumeric and
                    ' CInt.
                    FinalData02 = Me.cbExportID.SelectedValue
                    FinalData03 = Me.txtnameFormat.Text
                    FinalData04 = Me.cbb_Fliename.SelectedValue
                    FinalData05 = Me.cbb_Append.SelectedValue
                    SytaToDatabase.QueryConfiguration.Update("AutoConnect_Export", FinalData01, FinalData02, FinalData03, FinalData04, FinalData05)
                Else
                    MsgBox("Time format is invalid")
                    Exit Sub
                End If
            End If

            ' The language is reloaded and ReadConfig re-run, so the shared Var_Grobal and
            ' Module_ColorConFig values reflect the saved rows before the form closes.
            Call LoadLanguage()
            MessageBox.Show("บันทึกเรียบร้อยแล้ว", "กำหนดค่าโปรแกรม", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call ReadConfig()
            Call Me.Close()
        Catch ex As Exception
            MessageBox.Show("บันทึกล้มเหลว", "กำหนดค่าโปรแกรม", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Reads every App_SoftSetting row and dispatches on Cf_Name. Unknown names are ignored, and a
    ''' missing name leaves its shared value unchanged. It then pushes the shared values into the
    ''' controls, so it also resets the form to the stored state.
    ''' </summary>
    Private Sub ReadConfig()
        Dim dt As DataTable = Nothing
        Dim Con_ As Boolean = False
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "App_SoftSetting", "", dt, Con_)
        For Each dtRow As DataRow In dt.Rows
            Select Case dtRow.Item("Cf_Name").ToString
                Case "Color_Holiday"
                    ' CInt needs integer text, as Button_save writes. A non-numeric colour value
                    ' raises an exception, and this method does not catch it.
                    Module_ColorConFig.BackColorConFig_Holiday = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value1").ToString))
                    Module_ColorConFig.ForeColorConFig_Holiday = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value2").ToString))
                Case "Color_DayOff"
                    Module_ColorConFig.BackColorConFig_DayOff = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value1").ToString))
                    Module_ColorConFig.ForeColorConFig_DayOff = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value2").ToString))
                Case "Color_Leave"
                    Module_ColorConFig.BackColorConFig_Leave = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value1").ToString))
                    Module_ColorConFig.ForeColorConFig_Leave = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value2").ToString))
                Case "Color_Late"
                    Module_ColorConFig.BackColorConFig_Late = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value1").ToString))
                    Module_ColorConFig.ForeColorConFig_Late = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value2").ToString))
                Case "Color_Early"
                    Module_ColorConFig.BackColorConFig_Early = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value1").ToString))
                    Module_ColorConFig.ForeColorConFig_Early = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value2").ToString))
                Case "Color_UnDefine"
                    Module_ColorConFig.BackColorConFig_UnDefine = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value1").ToString))
                    Module_ColorConFig.ForeColorConFig_UnDefine = System.Drawing.ColorTranslator.FromWin32(CInt(dtRow.Item("Cf_Value2").ToString))
                Case "Software_Language"
                    Var_Grobal.Var_Language = dtRow.Item("Cf_Value1").ToString
                Case "Software_ShortDate"
                    Var_Grobal.Var_ShortDate = dtRow.Item("Cf_Value1").ToString
                Case "Software_LongDate"
                    Var_Grobal.Var_LongDate = dtRow.Item("Cf_Value1").ToString
                Case "Software_DateYear"
                    Var_Grobal.Var_Year = dtRow.Item("Cf_Value1").ToString
                Case "AutoConnect_Time"
                    ' Only the exact text "Yes" turns auto-connect on. Anything else, including an
                    ' empty slot, turns it off.
                    If dtRow.Item("Cf_Value1").ToString = "Yes" Then
                        Var_Grobal.Var_AutoConnect = True
                    Else
                        Var_Grobal.Var_AutoConnect = False
                    End If
                    Var_Grobal.Var_AutoConnectTime = dtRow.Item("Cf_Value2").ToString
                    ' Counts that are not numeric fall back to 0 instead of failing.
                    If IsNumeric(dtRow.Item("Cf_Value3").ToString) = False Then
                        Var_Grobal.Var_AutoConnectClearAtt = 0
                    Else
                        Var_Grobal.Var_AutoConnectClearAtt = CInt(dtRow.Item("Cf_Value3").ToString)
                    End If
                    If IsNumeric(dtRow.Item("Cf_Value4").ToString) = False Then
                        Var_Grobal.Var_AutoConnectDayLoad = 0
                    Else
                        Var_Grobal.Var_AutoConnectDayLoad = CInt(dtRow.Item("Cf_Value4").ToString)
                    End If

                    ' An empty slot clears all eight day flags. Otherwise the text must split into
                    ' at least eight parts, as Button_save writes it, because indexes 0 to 7 are
                    ' read directly.
                    If dtRow.Item("Cf_Value5").ToString = "" Then
                        For i As Integer = 0 To 7
                            Var_Grobal.Var_AutoConnectDayofWeek(i) = False
                        Next
                    Else
                        Dim DayofWeek As String() = Split(dtRow.Item("Cf_Value5").ToString, "/")
                        For i As Integer = 0 To 7
                            If DayofWeek(i) = "1" Then
                                Var_Grobal.Var_AutoConnectDayofWeek(i) = True
                            Else
                                Var_Grobal.Var_AutoConnectDayofWeek(i) = False
                            End If
                        Next
                    End If
                Case "AutoConnect_Export"
                    If dtRow.Item("Cf_Value1").ToString = "Yes" Then
                        Var_Grobal.Var_AutoConnectExport = True
                    Else
                        Var_Grobal.Var_AutoConnectExport = False
                    End If
                    ' The id resets to 0 first, so a non-numeric slot selects the blank combo
                    ' entry instead of keeping an older id.
                    Var_Grobal.Var_AutoConnectExportID = 0
                    If IsNumeric(dtRow.Item("Cf_Value2").ToString) = True Then
                        Var_Grobal.Var_AutoConnectExportID = CInt(dtRow.Item("Cf_Value2").ToString)
                    End If
                    Var_Grobal.Var_AutoConnectExportNameF = dtRow.Item("Cf_Value3").ToString
                    If IsNumeric(dtRow.Item("Cf_Value4").ToString) = False Then
                        Var_Grobal.Var_AutoConnectExportFileNameID = 0
                    Else
                        Var_Grobal.Var_AutoConnectExportFileNameID = CInt(dtRow.Item("Cf_Value4").ToString)
                    End If
                    If IsNumeric(dtRow.Item("Cf_Value5").ToString) = False Then
                        Var_Grobal.Var_AutoConnectExportAppendID = 0
                    Else
                        Var_Grobal.Var_AutoConnectExportAppendID = CInt(dtRow.Item("Cf_Value5").ToString)
                    End If
            End Select
        Next
        ' The controls are filled from the shared values, not from the rows themselves. This
        ' covers settings that had no row in this read.
        Color_1.SelectedColor = Module_ColorConFig.BackColorConFig_Holiday
        Color_2.SelectedColor = Module_ColorConFig.ForeColorConFig_Holiday
        Color_3.SelectedColor = Module_ColorConFig.BackColorConFig_DayOff
        Color_4.SelectedColor = Module_ColorConFig.ForeColorConFig_DayOff
        Color_5.SelectedColor = Module_ColorConFig.BackColorConFig_Leave
        Color_6.SelectedColor = Module_ColorConFig.ForeColorConFig_Leave
        Color_7.SelectedColor = Module_ColorConFig.BackColorConFig_Late
        Color_8.SelectedColor = Module_ColorConFig.ForeColorConFig_Late
        Color_9.SelectedColor = Module_ColorConFig.BackColorConFig_Early
        Color_10.SelectedColor = Module_ColorConFig.ForeColorConFig_Early
        Color_11.SelectedColor = Module_ColorConFig.BackColorConFig_UnDefine
        Color_12.SelectedColor = Module_ColorConFig.ForeColorConFig_UnDefine
        txtLongDate.Text = Var_Grobal.Var_LongDate
        txtShortDate.Text = Var_Grobal.Var_ShortDate

        ' Setting Checked here raises the CheckedChanged handlers below. These uncheck the partner
        ' box, and for English they also force the Christian year and disable the Buddhist box.
        If Var_Grobal.Var_Language = "en-US" Then
            cb_EN.Checked = True
        Else
            cb_TH.Checked = True
        End If
        If Var_Grobal.Var_Year = "en-US" Then
            cb_Chris.Checked = True
        Else
            cb_Budda.Checked = True
        End If

        cbAutoConn.Checked = Var_Grobal.Var_AutoConnect
        cb_AutoExport.Checked = Var_Grobal.Var_AutoConnectExport
        txtAutoRead.Text = Var_Grobal.Var_AutoConnectTime
        ' The integer values are converted to text. The TextChanged handlers then accept them
        ' because they are numeric.
        txtAttClearCount.Text = Var_Grobal.Var_AutoConnectClearAtt
        txtDayCount.Text = Var_Grobal.Var_AutoConnectDayLoad
        cbExportID.SelectedValue = Var_Grobal.Var_AutoConnectExportID
        txtnameFormat.Text = Var_Grobal.Var_AutoConnectExportNameF
        cbb_Fliename.SelectedValue = Var_Grobal.Var_AutoConnectExportFileNameID
        cbb_Append.SelectedValue = Var_Grobal.Var_AutoConnectExportAppendID
        ' Day flags are mapped back using the same index layout Button_save writes: 0 is all days,
        ' then 1 to 7 are Sunday to Saturday.
        cb_AllDay.Checked = Var_Grobal.Var_AutoConnectDayofWeek(0)
        cb_Sunday.Checked = Var_Grobal.Var_AutoConnectDayofWeek(1)
        cb_Monday.Checked = Var_Grobal.Var_AutoConnectDayofWeek(2)
        cb_Tuesday.Checked = Var_Grobal.Var_AutoConnectDayofWeek(3)
        cb_Wendesday.Checked = Var_Grobal.Var_AutoConnectDayofWeek(4)
        cb_Thursday.Checked = Var_Grobal.Var_AutoConnectDayofWeek(5)
        cb_Friday.Checked = Var_Grobal.Var_AutoConnectDayofWeek(6)
        cb_Saturday.Checked = Var_Grobal.Var_AutoConnectDayofWeek(7)

        Call Me.Refresh()
    End Sub

    ''' <summary>
    ''' Keeps exactly one of cb_TH and cb_EN checked. Setting the partner raises its handler, which
    ''' sets this box to the value it already has, so no further CheckedChanged is raised and the
    ''' exchange stops.
    ''' </summary>
    Private Sub cb_TH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_TH.CheckedChanged
        If cb_TH.Checked = True Then
            cb_EN.Checked = False
        Else
            cb_EN.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' English forces the Christian year and locks the Buddhist box. Switching back to Thai
    ''' re-enables that box but leaves the current year choice as it is.
    ''' </summary>
    Private Sub cb_EN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_EN.CheckedChanged
        If cb_EN.Checked = True Then
            cb_TH.Checked = False
            cb_Chris.Checked = True
            cb_Budda.Enabled = False
        Else
            cb_TH.Checked = True
            cb_Budda.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps exactly one of the two year boxes checked, in the same way as the language pair.
    ''' </summary>
    Private Sub cb_Budda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Budda.CheckedChanged
        If cb_Budda.Checked = True Then
            cb_Chris.Checked = False
        Else
            cb_Chris.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the Buddhist handler, so either box can drive the pair.
    ''' </summary>
    Private Sub cb_Chris_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Chris.CheckedChanged
        If cb_Chris.Checked = True Then
            cb_Budda.Checked = False
        Else
            cb_Budda.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the form as a modal dialog on its default instance, and this form waits until it
    ''' closes.
    ''' </summary>
    Private Sub btnFormDelegateMDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormDelegateMDB.Click
        FormDelegateMDB.ShowDialog()
    End Sub

    Private Sub BtnLanguageAdaptor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLanguageAdaptor.Click
        FormBackOfficeLanguage.ShowDialog()
    End Sub

    Private Sub btnSplitOld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplitOld.Click
        FormSplitOldData.ShowDialog()
    End Sub

    ''' <summary>
    ''' The panel's controls can only be edited while auto-connect is on. Their values are still
    ''' saved when it is off.
    ''' </summary>
    Private Sub cbAutoConn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAutoConn.CheckedChanged
        If Me.cbAutoConn.Checked = False Then
            Me.Panel2.Enabled = False
        Else
            Me.Panel2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Any non-numeric text, including an empty box after deleting, is replaced by "0". That
    ''' assignment raises TextChanged again, but "0" passes the check, so it stops there.
    ''' </summary>
    Private Sub txtAttClearCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAttClearCount.TextChanged
        If IsNumeric(Me.txtAttClearCount.Text) = False Then
            Me.txtAttClearCount.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the clear-count box. It keeps Cf_Value4 of AutoConnect_Export numeric when
    ''' saved.
    ''' </summary>
    Private Sub txtDayCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDayCount.TextChanged
        If IsNumeric(Me.txtDayCount.Text) = False Then
            Me.txtDayCount.Text = "0"
        End If
    End Sub

End Class
