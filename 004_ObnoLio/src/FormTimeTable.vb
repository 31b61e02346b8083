' Maintains the attendance time tables stored in ATT_TimeTable. A grid lists every row, and a set
' of text boxes, masked boxes, check boxes and combos edits the row that is selected. Load fills
' the four combos, fills the grid and sets the captions. Selecting a grid row copies the matching
' DataTable row into the editors and stores its id in NowTAID, which Edit, Delete and the
' reselection after save all rely on. Add and Edit only unlock the editors and set AddEditFlag;
' Save validates, derives the worked minutes, inserts or updates by that flag, then reloads the
' grid.
Imports System.Management
Imports TeamNet.Data
Imports ObnoLio.SytaToCalculate
Imports ObnoLio.SytaToDatabase

Public Class FormTimeTable

    ''' <summary>
    ''' Holds "Add" or "Edit", set by the toolbar handlers and read by Save. Its initial empty value
    ''' matches neither branch there, so Save would write nothing and only reset the form.
    ''' </summary>
    Private AddEditFlag As String = ""
    ''' <summary>
    ''' Rows read by ListviewRefresh; ShowDataTextBox searches it by TA_ID to fill the editors, so
    ''' it must be reloaded whenever the grid is rebuilt.
    ''' </summary>
    Private DT_TimeTable As DataTable = Nothing
    Private DT_TimeTableFlag As Boolean
    ''' <summary>
    ''' Eight labels each (index 0 to 7) for the holiday, day off and normal targets.
    ''' ListviewRefresh turns a stored target id into grid text by indexing these arrays, so they
    ''' must be filled before the first refresh, and a stored id above 7 would throw there.
    ''' </summary>
    Private StrH(7) As String
    Private StrDF(7) As String
    Private StrNr(7) As String
    Private selectItemView As ListViewItem

    ''' <summary>
    ''' Save: each check below warns and returns before anything is written, so a save reaches the
    ''' database only when every field passes, in this order.
    ''' </summary>
    Private Sub ATT_TimeTableBindingNavigatorSaveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Save.Click
        '***** Check column save
        If (TA_NAMETextBox.Text = "") Or (TA_NAMETextBox.Text = " ") Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Table name"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' A time passes when it is five characters and parses once set after today's date with
        ' ":00" added, e.g. "08:30" becomes today's date plus " 08:30:00"; "25:00" fails IsDate
        ' and is rejected.
        If ((TA1MaskedTextBox.Text = "") Or (Len(TA1MaskedTextBox.Text) <> 5) Or Not IsDate(Date.Today.ToString("yyyy/MM/dd") & " " & TA1MaskedTextBox.Text & ":00")) Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Time in"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If ((TA2MaskedTextBox.Text = "") Or (Len(TA2MaskedTextBox.Text) <> 5) Or Not IsDate(Date.Today.ToString("yyyy/MM/dd") & " " & TA2MaskedTextBox.Text & ":00")) Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Time out"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' The four window times (start/stop of in and out) follow the same five-character and
        ' IsDate rule as time in and time out.
        If ((TA1_ONMaskedTextBox.Text = "") Or (Len(TA1_ONMaskedTextBox.Text) <> 5) Or Not IsDate(Date.Today.ToString("yyyy/MM/dd") & " " & TA1_ONMaskedTextBox.Text & ":00")) Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Start in"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If ((TA1_OFFMaskedTextBox.Text = "") Or (Len(TA1_OFFMaskedTextBox.Text) <> 5) Or Not IsDate(Date.Today.ToString("yyyy/MM/dd") & " " & TA1_OFFMaskedTextBox.Text & ":00")) Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Stop in"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If ((TA2_ONMaskedTextBox.Text = "") Or (Len(TA2_ONMaskedTextBox.Text) <> 5) Or Not IsDate(Date.Today.ToString("yyyy/MM/dd") & " " & TA2_ONMaskedTextBox.Text & ":00")) Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Start out"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If ((TA2_OFFMaskedTextBox.Text = "") Or (Len(TA2_OFFMaskedTextBox.Text) <> 5) Or Not IsDate(Date.Today.ToString("yyyy/MM/dd") & " " & TA2_OFFMaskedTextBox.Text & ":00")) Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Stop out"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only emptiness is tested for the numeric boxes; their TextChanged handlers at the end of
        ' the class already turn non-numeric text into "0", so the CDbl calls further down receive
        ' numbers.
        If (TA12_COUNT_DayTextBox.Text = "") Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Days"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' A SelectedValue of 0 is the value Add resets each combo to, so it is treated as nothing
        ' chosen.
        If TA12_TARGET_ComboBox.SelectedValue = 0 Then
            MessageBox.Show(LangText("Please select") & " " & LangText("Normal"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If TA12_TARGET_DFComboBox.SelectedValue = 0 Then
            MessageBox.Show(LangText("Please select") & " " & LangText("Day off"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If TA12_TARGET_HComboBox.SelectedValue = 0 Then
            MessageBox.Show(LangText("Please select") & " " & LangText("Holiday"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If TA12_SPECIALComboBox.SelectedValue = 0 Then
            MessageBox.Show(LangText("Please select") & " " & LangText("Type"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If (TA12_BreakTextBox.Text = "") Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Break"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If (TA12_LateTextBox.Text = "") Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Late"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If (TA12_EarlyTextBox.Text = "") Then
            MessageBox.Show(LangText("Please enter") & " " & LangText("Early"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' Both times are placed on today's date so they can be compared and subtracted.
        Dim dtTimeIn As DateTime = CDate(Date.Today.ToString("yyyy/MM/dd") & " " & TA1MaskedTextBox.Text & ":00")
        Dim dtTimeOut As DateTime = CDate(Date.Today.ToString("yyyy/MM/dd") & " " & TA2MaskedTextBox.Text & ":00")

        ' An out time earlier than the in time is taken as the next day: 22:00 in and 06:00 out
        ' gives 06:00 tomorrow and 480 minutes. Equal times give 0 minutes.
        If dtTimeIn > dtTimeOut Then
            dtTimeOut = DateAdd(DateInterval.Day, 1, dtTimeOut)
        End If

        ' Worked minutes are the span minus the break, e.g. 08:00 to 17:00 is 540 minutes, less a
        ' 60 minute break gives 480.
        Dim iCount As Double = DateDiff(DateInterval.Minute, dtTimeIn, dtTimeOut)
        Dim iCountCalBreak As Double = iCount - CDbl(TA12_BreakTextBox.Text)

        ' The count box only shows the value in the configured form: "Time" uses
        ' Minute2TimeFormat, "Hour" shows 480 as 8, otherwise 480 is shown as is. The database
        ' always receives the minutes in iCountCalBreak.
        If Config_TimeNumber = "Time" Then
            TA12_COUNTMaskedTextBox.Text = CalculateAttendance.Minute2TimeFormat(iCountCalBreak)
        Else
            If Config_NormalReal = "Hour" Then
                TA12_COUNTMaskedTextBox.Text = iCountCalBreak / 60
            Else
                TA12_COUNTMaskedTextBox.Text = iCountCalBreak
            End If
        End If


        If AddEditFlag = "Add" Then

            'เพิ่มตารางเวลา
            If QueryATTTimeTable.AddNew(TA_NAMETextBox.Text, TA1MaskedTextBox.Text, TA2MaskedTextBox.Text, TA1_ONMaskedTextBox.Text,
                          TA1_OFFMaskedTextBox.Text, TA2_ONMaskedTextBox.Text, TA2_OFFMaskedTextBox.Text, TA12_CINCheckBox.Checked,
                          TA12_COUTCheckBox.Checked, iCountCalBreak, CDbl(TA12_COUNT_DayTextBox.Text), CInt(TA12_TARGET_ComboBox.SelectedValue),
                          CInt(TA12_TARGET_DFComboBox.SelectedValue), CInt(TA12_TARGET_HComboBox.SelectedValue), CInt(TA12_SPECIALComboBox.SelectedValue),
                          CDbl(TA12_BreakTextBox.Text), CDbl(TA12_LateTextBox.Text), CDbl(TA12_EarlyTextBox.Text), cb_UseIO.Checked, CDbl(txtAddDay.Text), TextBoxCommand.Text) Then
                ' The change is logged under the administrator currently signed in.
                QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Time table"), LangTextID("Add"))
                MessageBox.Show(LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(LangText("Save failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            'แก้ไขตารางเวลา
        ElseIf AddEditFlag = "Edit" Then
            ' The update is keyed by NowTAID, the id ShowDataTextBox last loaded into the editors.
            If QueryATTTimeTable.Update(NowTAID, TA_NAMETextBox.Text, TA1MaskedTextBox.Text, TA2MaskedTextBox.Text, TA1_ONMaskedTextBox.Text,
                                        TA1_OFFMaskedTextBox.Text, TA2_ONMaskedTextBox.Text, TA2_OFFMaskedTextBox.Text, TA12_CINCheckBox.Checked,
                                        TA12_COUTCheckBox.Checked, iCountCalBreak, CDbl(TA12_COUNT_DayTextBox.Text), CInt(TA12_TARGET_ComboBox.SelectedValue),
                                        CInt(TA12_TARGET_DFComboBox.SelectedValue), CInt(TA12_TARGET_HComboBox.SelectedValue), CInt(TA12_SPECIALComboBox.SelectedValue),
                                        CDbl(TA12_BreakTextBox.Text), CDbl(TA12_LateTextBox.Text), CDbl(TA12_EarlyTextBox.Text), cb_UseIO.Checked, CDbl(txtAddDay.Text), TextBoxCommand.Text) Then
                QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Time table"), LangTextID("Add"))
                MessageBox.Show(LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(LangText("Save failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        ' Whether or not the write succeeded, the form returns to view mode. ListviewRefresh then
        ' sets the buttons again to Add only, and the reselection below restores Edit and Delete
        ' through ShowDataTextBox.
        ReadOnlyTextBox(True)
        ButtonEnable(True, True, True, False)
        ListviewRefresh()
        ' Selecting the row whose id equals NowTAID raises SelectionChanged, which loads that row
        ' back into the editors.
        For Each row As DataGridViewRow In dgvTimeTable.Rows
            If row.Cells("Column0").Value = NowTAID Then
                row.Selected = True
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Add clears every editor to its default, unlocks them and leaves only Save enabled; NowTAID
    ''' keeps the id of the row shown before.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Add.Click

        AddEditFlag = "Add"
        TA_NAMETextBox.Text = ""

        TA1MaskedTextBox.Text = "00:00"
        TA2MaskedTextBox.Text = "00:00"
        TA1_ONMaskedTextBox.Text = "00:00"
        TA1_OFFMaskedTextBox.Text = "00:00"
        TA2_ONMaskedTextBox.Text = "00:00"
        TA2_OFFMaskedTextBox.Text = "00:00"
        TA12_CINCheckBox.Checked = False
        TA12_COUTCheckBox.Checked = False
        TA12_COUNTMaskedTextBox.Text = ""
        TA12_COUNT_DayTextBox.Text = "0"
        TA12_TARGET_ComboBox.SelectedValue = 0
        TA12_TARGET_DFComboBox.SelectedValue = 0
        TA12_TARGET_HComboBox.SelectedValue = 0
        TA12_SPECIALComboBox.SelectedValue = 0
        TA12_BreakTextBox.Text = "0"
        TA12_LateTextBox.Text = "0"
        TA12_EarlyTextBox.Text = "0"
        cb_UseIO.Checked = False
        txtAddDay.Text = "0"
        TextBoxCommand.Text = ""
        ReadOnlyTextBox(False)
        ButtonEnable(False, False, False, True)

    End Sub

    ''' <summary>
    ''' Edit keeps the values already loaded from the selected row and only unlocks them for change.
    ''' </summary>
    Private Sub TSB_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Edit.Click
        AddEditFlag = "Edit"

        ReadOnlyTextBox(False)
        ButtonEnable(False, False, False, True)

    End Sub
    ''' <summary>
    ''' Load order matters: the three target arrays are filled before ListviewRefresh, which reads
    ''' them to build the grid text.
    ''' </summary>
    Private Sub FormTimeTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '***SpecialGenarl
        Dim dtSG As New DataTable
        ' Four entries with a blank at index 0, passed with a count of 4. The combo binds to the
        ' Combo_ID and Combo_Text columns of the table GenDataComboBox fills.
        Dim strSG(3) As String
        strSG(0) = ""
        strSG(1) = LangText("Genaral")
        strSG(2) = LangText("Flexible Lunch")
        strSG(3) = LangText("Flexible In-Out")
        GenDataComboBox(4, strSG, dtSG)
        TA12_SPECIALComboBox.DataSource = dtSG
        TA12_SPECIALComboBox.ValueMember = "Combo_ID"
        TA12_SPECIALComboBox.DisplayMember = "Combo_Text"

        '***Target_Normal 12
        Dim dtTargetN As New DataTable

        ' StrNr is a field, not a local, because ListviewRefresh uses it later to label
        ' TA12_TARGET values.
        StrNr(0) = ""
        StrNr(1) = LangText("Normal")
        StrNr(2) = "OT1.0"
        StrNr(3) = "OT1.5"
        StrNr(4) = "OT2.0"
        StrNr(5) = "OT2.5"
        StrNr(6) = "OT3.0"
        StrNr(7) = "OT3.5"

        GenDataComboBox(8, StrNr, dtTargetN)
        TA12_TARGET_ComboBox.DataSource = dtTargetN
        TA12_TARGET_ComboBox.ValueMember = "Combo_ID"
        TA12_TARGET_ComboBox.DisplayMember = "Combo_Text"

        '***Target_DayOff 12
        Dim dtTargetDF As New DataTable

        StrDF(0) = ""
        StrDF(1) = LangText("Normal")
        StrDF(2) = "OT1.0"
        StrDF(3) = "OT1.5"
        StrDF(4) = "OT2.0"
        StrDF(5) = "OT2.5"
        StrDF(6) = "OT3.0"
        StrDF(7) = "OT3.5"
        GenDataComboBox(8, StrDF, dtTargetDF)
        TA12_TARGET_DFComboBox.DataSource = dtTargetDF
        TA12_TARGET_DFComboBox.ValueMember = "Combo_ID"
        TA12_TARGET_DFComboBox.DisplayMember = "Combo_Text"

        '***Target_Holiday 12
        Dim dtTargetH As New DataTable

        StrH(0) = ""
        StrH(1) = LangText("Normal")
        StrH(2) = "OT1.0"
        StrH(3) = "OT1.5"
        StrH(4) = "OT2.0"
        StrH(5) = "OT2.5"
        StrH(6) = "OT3.0"
        StrH(7) = "OT3.5"

        GenDataComboBox(8, StrH, dtTargetH)
        TA12_TARGET_HComboBox.DataSource = dtTargetH
        TA12_TARGET_HComboBox.ValueMember = "Combo_ID"
        TA12_TARGET_HComboBox.DisplayMember = "Combo_Text"
        ' First grid load, placed after all three target arrays are filled.
        ListviewRefresh()

        '************************Language
        Text = LangText("Time table")

        TA12_EarlyLabel.Text = LangText("Early")
        TA12_LateLabel.Text = LangText("Late")
        TA12_BreakLabel.Text = LangText("Break")
        TA12_COUNT_DayLabel.Text = LangText("Days")
        TA12_SPECIALLabel.Text = LangText("Type")
        TA12_TARGET_HLabel.Text = LangText("Holiday")
        TA12_TARGET_DFLabel.Text = LangText("Day off")
        TA12_TARGETLabel.Text = LangText("Normal")
        TA12_COUNTLabel.Text = LangText("Hours")
        TA12_COUTLabel.Text = LangText("Check out")
        TA12_CINLabel.Text = LangText("Check in")
        TA2_OFFLabel.Text = LangText("Stop out")
        TA2_ONLabel.Text = LangText("Start out")
        TA1_OFFLabel.Text = LangText("Stop in")
        TA1_ONLabel.Text = LangText("Start in")
        TA2Label.Text = LangText("Time out")
        TA1Label.Text = LangText("Time in")
        TA_NAMELabel.Text = LangText("Table name")

        Label1.Text = LangText("Functions")

        TSB_Add.Text = LangText("Add")
        TSB_Edit.Text = LangText("Edit")
        TSB_Del.Text = LangText("Delete")
        TSB_Save.Text = LangText("Save")
        TEB_Refresh.Text = LangText("Cancel")


        lblUseIO.Text = LangText("Use I/O")
        lblAddDay.Text = LangText("Edit day")

        Column0.HeaderText = LangText("Id")
        Column1.HeaderText = LangText("Table name")
        Column2.HeaderText = LangText("Time in")
        Column3.HeaderText = LangText("Time out")
        Column4.HeaderText = LangText("Start in")
        Column5.HeaderText = LangText("Stop in")
        Column6.HeaderText = LangText("Start out")
        Column7.HeaderText = LangText("Stop out")
        Column8.HeaderText = LangText("Check in")
        Column9.HeaderText = LangText("Check out")

        Column10.HeaderText = LangText("Days")
        Column11.HeaderText = LangText("Hours")
        Column12.HeaderText = LangText("Break")
        Column13.HeaderText = LangText("Late")
        Column14.HeaderText = LangText("Early")
        Column15.HeaderText = LangText("Type")
        Column16.HeaderText = LangText("Normal")
        Column17.HeaderText = LangText("Day off")
        Column18.HeaderText = LangText("Holiday")
        Column19.HeaderText = LangText("Functions")
        Column20.HeaderText = LangText("Use I/O")
        Column21.HeaderText = LangText("Edit day")
        ' Privilege 93 gates the whole toolbar; without it the form can only display tables.
        If (GetPrivilege(93) = True) Then
            TTBar.Enabled = True
        Else
            TTBar.Enabled = False
        End If

        ' The button caption ">>>>" is the state ButtonHide3View_Click reads to decide whether the
        ' panel is shown.
        Panel1.Visible = True
        ButtonHide3View.Text = ">>>>"

    End Sub
    ''' <summary>
    ''' Reads the whole table ordered by TA_ID and rebuilds the grid from it, one 22-cell row per
    ''' record; Column0 holds the id that the reselection loops match against.
    ''' </summary>
    Private Sub ListviewRefresh()
        QuerySelectCommand.GetTable("*", "ATT_TimeTable", "ORDER By TA_ID ASC", DT_TimeTable, DT_TimeTableFlag)

        dgvTimeTable.Rows.Clear()
        For Each DR As DataRow In DT_TimeTable.Rows
            Dim Row(21) As Object
            Row(0) = DR("TA_ID")
            Row(1) = DR("TA_Name")
            Row(2) = DR("TA1")
            Row(3) = DR("TA2")
            Row(4) = DR("TA1_ON")
            Row(5) = DR("TA1_OFF")
            Row(6) = DR("TA2_ON")
            Row(7) = DR("TA2_OFF")
            Row(8) = DR("TA12_CIN")
            Row(9) = DR("TA12_COUT")
            Row(10) = DR("TA12_UseIO")
            Row(11) = DR("TA12_COUNT_Day")

            ' Same display conversion as in Save, applied to the stored minutes.
            If Config_TimeNumber = "Time" Then
                Row(12) = CalculateAttendance.Minute2TimeFormat(CDbl(DR("TA12_COUNT")))
            Else
                If Config_NormalReal = "Hour" Then
                    Row(12) = CDbl(DR("TA12_COUNT")) / 60
                Else
                    Row(12) = DR("TA12_COUNT").ToString
                End If
            End If

            Row(13) = DR("TA12_AddDay")
            Row(14) = DR("TA12_Break")
            Row(15) = DR("TA12_Late")
            Row(16) = DR("TA12_Early")
            ' The type is shown as "S" followed by the stored id, e.g. 2 becomes "S2", not the
            ' combo text.
            Row(17) = ("S" & DR("TA12_SPECIAL"))
            ' The three target ids index the arrays filled in Load.
            Row(18) = StrNr(CInt(DR("TA12_TARGET")))
            Row(19) = StrDF(CInt(DR("TA12_TARGET_DF")))
            Row(20) = StrH(CInt(DR("TA12_TARGET_H")))
            ' TA12_Command goes into the grid as stored, even when it is DBNull.
            Row(21) = DR("TA12_Command")
            dgvTimeTable.Rows.Add(Row)

        Next

        ' Ends in view mode with only Add enabled; Edit and Delete wait until ShowDataTextBox
        ' finds a selected row.
        ReadOnlyTextBox(True)
        ButtonEnable(True, False, False, False)
    End Sub
    ''' <summary>
    ''' Id of the row last copied into the editors; it stays 0 until a row is shown. Update, Delete
    ''' and the reselection after Save and Cancel all use it.
    ''' </summary>
    Private NowTAID As Integer
    ''' <summary>
    ''' For each selected grid row, scans DT_TimeTable for the record with the same TA_ID and copies
    ''' it into the editors. CheckNo records whether any record was found; it then drives Edit and
    ''' Delete.
    ''' </summary>
    Private Sub ShowDataTextBox()
        Dim CheckNo As Boolean = False
        For Each row As DataGridViewRow In dgvTimeTable.Rows
            If row.Selected = True Then
                For Each DR As DataRow In DT_TimeTable.Rows
                    If CInt(DR("TA_ID")) = row.Cells("Column0").Value Then
                        NowTAID = DR("TA_ID")
                        TA_NAMETextBox.Text = DR("TA_Name")
                        TA1MaskedTextBox.Text = DR("TA1")
                        TA2MaskedTextBox.Text = DR("TA2")
                        TA1_ONMaskedTextBox.Text = DR("TA1_ON")
                        TA1_OFFMaskedTextBox.Text = DR("TA1_OFF")
                        TA2_ONMaskedTextBox.Text = DR("TA2_ON")
                        TA2_OFFMaskedTextBox.Text = DR("TA2_OFF")
                        TA12_CINCheckBox.Checked = DR("TA12_CIN")
                        TA12_COUTCheckBox.Checked = DR("TA12_COUT")
                        cb_UseIO.Checked = DR("TA12_UseIO")
                        ' Same display conversion of the stored minutes as in Save and
                        ' ListviewRefresh.
                        If Config_TimeNumber = "Time" Then
                            TA12_COUNTMaskedTextBox.Text = CalculateAttendance.Minute2TimeFormat(CDbl(DR("TA12_COUNT")))
                        Else
                            If Config_NormalReal = "Hour" Then
                                TA12_COUNTMaskedTextBox.Text = CDbl(DR("TA12_COUNT")) / 60
                            Else
                                TA12_COUNTMaskedTextBox.Text = DR("TA12_COUNT")
                            End If
                        End If

                        txtAddDay.Text = DR("TA12_AddDay")
                        TA12_COUNT_DayTextBox.Text = DR("TA12_COUNT_Day")
                        TA12_TARGET_ComboBox.SelectedValue = DR("TA12_TARGET")
                        TA12_TARGET_DFComboBox.SelectedValue = DR("TA12_TARGET_DF")
                        TA12_TARGET_HComboBox.SelectedValue = DR("TA12_TARGET_H")
                        TA12_SPECIALComboBox.SelectedValue = DR("TA12_SPECIAL")
                        TA12_BreakTextBox.Text = DR("TA12_Break")
                        TA12_LateTextBox.Text = DR("TA12_Late")
                        TA12_EarlyTextBox.Text = DR("TA12_Early")
                        ' Only TA12_Command is guarded against DBNull; the other columns are
                        ' assigned directly.
                        TextBoxCommand.Text = (IIf(IsDBNull(DR("TA12_Command")), "", DR("TA12_Command")))
                        CheckNo = True
                        Exit For

                    End If
                Next
            End If
        Next
        selectItemView = Nothing
        ' Together with the Delete block below, this leaves Edit and Delete enabled exactly when a
        ' selected row was found.
        If TSB_Edit.Enabled = False And CheckNo = True Then
            TSB_Edit.Enabled = True
        ElseIf TSB_Edit.Enabled = True And CheckNo = False Then
            TSB_Edit.Enabled = False
        End If
        If TSB_Del.Enabled = False And CheckNo = True Then
            TSB_Del.Enabled = True
        ElseIf TSB_Del.Enabled = True And CheckNo = False Then
            TSB_Del.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' True locks the editors for viewing and False unlocks them. Check boxes have no ReadOnly, so
    ''' they get the inverse through Enabled, and the combos go through ReadOnlyCombo1.
    ''' </summary>
    Private Sub ReadOnlyTextBox(ByVal Flag As Boolean)
        Dim FlagInverse As Boolean
        If Flag = True Then
            FlagInverse = False
        Else
            FlagInverse = True
        End If
        ReadOnlyCombo1.SetReadOnly(TA12_SPECIALComboBox, Flag)
        ReadOnlyCombo1.SetReadOnly(TA12_TARGET_ComboBox, Flag)
        ReadOnlyCombo1.SetReadOnly(TA12_TARGET_DFComboBox, Flag)
        ReadOnlyCombo1.SetReadOnly(TA12_TARGET_HComboBox, Flag)

        TA_NAMETextBox.ReadOnly = Flag
        TA1MaskedTextBox.ReadOnly = Flag
        TA2MaskedTextBox.ReadOnly = Flag
        TA1_ONMaskedTextBox.ReadOnly = Flag
        TA1_OFFMaskedTextBox.ReadOnly = Flag
        TA2_ONMaskedTextBox.ReadOnly = Flag
        TA2_OFFMaskedTextBox.ReadOnly = Flag
        TA12_CINCheckBox.Enabled = FlagInverse
        TA12_COUTCheckBox.Enabled = FlagInverse
        TA12_COUNT_DayTextBox.ReadOnly = Flag
        TA12_BreakTextBox.ReadOnly = Flag
        TA12_LateTextBox.ReadOnly = Flag
        TA12_EarlyTextBox.ReadOnly = Flag
        cb_UseIO.Enabled = FlagInverse
        txtAddDay.ReadOnly = Flag
        TextBoxCommand.ReadOnly = Flag

    End Sub
    ''' <summary>
    ''' Cancel drops unsaved edits by reloading the grid and reselecting NowTAID, so the editors
    ''' show the stored values again. ListviewRefresh disables Save, so the AddEditFlag left behind
    ''' has no effect until Add or Edit sets it again.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEB_Refresh.Click
        ReadOnlyTextBox(True)
        ListviewRefresh()
        For Each row As DataGridViewRow In dgvTimeTable.Rows
            If row.Cells("Column0").Value = NowTAID Then
                row.Selected = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets the four toolbar buttons; the argument order is Add, Edit, Delete, Save.
    ''' </summary>
    Private Sub ButtonEnable(ByVal bAdd As Boolean, ByVal bEdit As Boolean, ByVal bDelete As Boolean, ByVal bSave As Boolean)
        TSB_Edit.Enabled = bEdit
        TSB_Add.Enabled = bAdd
        TSB_Del.Enabled = bDelete
        TSB_Save.Enabled = bSave
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes the record with id NowTAID and reloads the grid only when the
    ''' delete succeeds.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Del.Click
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            If QueryATTTimeTable.Delete(NowTAID) Then
                MessageBox.Show(LangText("Delete successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ListviewRefresh()
            Else
                MessageBox.Show(LangText("Delete failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        ' Whatever the answer or the outcome, Add, Edit and Delete end enabled and Save disabled.
        ButtonEnable(True, True, True, False)
    End Sub

    ''' <summary>
    ''' A click reloads the editors even when it does not change the selection, and so raises no
    ''' SelectionChanged.
    ''' </summary>
    Private Sub dgvTimeTable_MouseClick(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles dgvTimeTable.MouseClick
        ShowDataTextBox()
    End Sub

    ''' <summary>
    ''' Resets the same editors to the same defaults as the Add handler, except txtAddDay, without
    ''' changing AddEditFlag or the buttons.
    ''' </summary>
    Private Sub DefaultTextbox()
        TA_NAMETextBox.Text = ""

        TA1MaskedTextBox.Text = "00:00"
        TA2MaskedTextBox.Text = "00:00"
        TA1_ONMaskedTextBox.Text = "00:00"
        TA1_OFFMaskedTextBox.Text = "00:00"
        TA2_ONMaskedTextBox.Text = "00:00"
        TA2_OFFMaskedTextBox.Text = "00:00"
        TA12_CINCheckBox.Checked = False
        TA12_COUTCheckBox.Checked = False
        cb_UseIO.Checked = False
        TA12_COUNTMaskedTextBox.Text = ""
        TA12_COUNT_DayTextBox.Text = "0"
        TA12_TARGET_ComboBox.SelectedValue = 0
        TA12_TARGET_DFComboBox.SelectedValue = 0
        TA12_TARGET_HComboBox.SelectedValue = 0
        TA12_SPECIALComboBox.SelectedValue = 0
        TA12_BreakTextBox.Text = "0"
        TA12_LateTextBox.Text = "0"
        TA12_EarlyTextBox.Text = "0"
        TextBoxCommand.Text = ""
    End Sub

    ''' <summary>
    ''' Also raised when ListviewRefresh clears and refills the rows and when the reselection loops
    ''' set Selected, so the editors follow each of those changes.
    ''' </summary>
    Private Sub dgvTimeTable_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTimeTable.SelectionChanged
        ShowDataTextBox()
    End Sub

    ''' <summary>
    ''' The button caption holds the toggle state: "&gt;&gt;&gt;&gt;" means the panel is visible and
    ''' a click hides it.
    ''' </summary>
    Private Sub ButtonHide3View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHide3View.Click
        If ButtonHide3View.Text = ">>>>" Then
            ButtonHide3View.Text = "<<<<"
            Panel1.Visible = False
        Else
            ButtonHide3View.Text = ">>>>"
            Panel1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Any non-numeric text, an empty box included, becomes "0". Setting Text raises this handler
    ''' once more, and "0" passes, so it does not loop.
    ''' </summary>
    Private Sub TA12_BreakTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA12_BreakTextBox.TextChanged
        If Not IsNumeric(TA12_BreakTextBox.Text) Then TA12_BreakTextBox.Text = "0"
    End Sub

    Private Sub TA12_COUNT_DayTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA12_COUNT_DayTextBox.TextChanged
        If Not IsNumeric(TA12_COUNT_DayTextBox.Text) Then TA12_COUNT_DayTextBox.Text = "0"
    End Sub

    Private Sub TA12_LateTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA12_LateTextBox.TextChanged
        If Not IsNumeric(TA12_LateTextBox.Text) Then TA12_LateTextBox.Text = "0"
    End Sub

    Private Sub TA12_EarlyTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA12_EarlyTextBox.TextChanged
        If Not IsNumeric(TA12_EarlyTextBox.Text) Then TA12_EarlyTextBox.Text = "0"
    End Sub


    ''' <summary>
    ''' Same rule for the edit-day box, which Save converts with CDbl without its own empty check.
    ''' </summary>
    Private Sub txtAddDay_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAddDay.TextChanged
        If Not IsNumeric(txtAddDay.Text) Then
            txtAddDay.Text = "0"
        End If
    End Sub
End Class
