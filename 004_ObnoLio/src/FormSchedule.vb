' Shows each employee's fixed work-table assignment and a calendar of that employee's scheduled
' days, and lets the user edit both. Selecting a tree node or double-clicking the list fills the
' shared ViewNode* fields through RefreshListViewSchedule and its lookups. CreateItemDGVCalendar
' then queries the template, the per-employee overrides, the holidays and the leave for the
' DTP_FindStart to DTP_FindStop range, and draws one week per grid row. The context-menu handlers
' read the drawn cell text back into a date and a day name, write overrides or fixed assignments
' through the Query* objects, and rebuild the view from the database. The day, work and leave-name
' tables loaded in Load must exist before any lookup helper runs.
Imports System.Globalization
Imports ObnoLio.SytaToDatabase

Public Class FormSchedule
    ''' <summary>
    ''' Company, department and employee rows are filled by CreateTreeViewWithEmployee in Load.
    ''' RefreshListViewSchedule and the edit handlers search them by name and ID.
    ''' </summary>
    Private DT_EmpComTable As DataTable = Nothing
    Private DT_EmpDeptTable As DataTable = Nothing
    Private DT_EmpTable As DataTable = Nothing
    Private DT_FindEmp As DataTable = Nothing
    Private DT_FindAtt As DataTable = Nothing
    ''' <summary>
    ''' Per-employee date overrides whose EmpWork_DayIDstr replaces the template day. The calendar
    ''' builder loads them for one employee, while the day-edit handlers reload them for every
    ''' employee in the range.
    ''' </summary>
    Private DT_EmpWorkVar As DataTable = Nothing
    ''' <summary>
    ''' Fixed work-table assignments, reloaded on each RefreshListViewSchedule. For each employee,
    ''' the last matching row supplies EmpWork_ID and EmpWork_WorkID.
    ''' </summary>
    Private DT_EmpWorkFix As DataTable = Nothing
    ''' <summary>
    ''' Day definitions with Day_ID, Day_Name and numeric Win32 colours. They are loaded once in
    ''' Load and read by ReturnDayName and ReturnDayID.
    ''' </summary>
    Private DT_Day As DataTable = Nothing
    ''' <summary>
    ''' Work tables with Work_ID, Work_Name and Work_style. Work_style 0 or 1 chooses how
    ''' CreateItemDGVCalendar lays out the calendar.
    ''' </summary>
    Private DT_Work As DataTable = Nothing
    ''' <summary>
    ''' Template rows of the selected work table, replaced on every CreateItemDGVCalendar call.
    ''' </summary>
    Private DT_SchDay As DataTable = Nothing
    Private DT_Holiday As DataTable = Nothing
    Private DT_Leave As DataTable = Nothing
    Private DT_LeaveName As DataTable = Nothing
    ''' <summary>
    ''' Data source of ComboBoxWork: a blank entry with ID 0 followed by every work table.
    ''' </summary>
    Private DT_ComboWork As New DataTable
    Private DT_WorkFlag As Boolean
    Private DT_DayFlag As Boolean
    Private DT_EmpFlag As Boolean
    Private DT_SchDayFlag As Boolean
    Private DT_HolidayFlag As Boolean
    Private DT_LeaveFlag As Boolean
    Private DT_LeaveNameFlag As Boolean
    Private DT_FindEmpFlag As Boolean
    Private DT_FindAttFlag As Boolean
    Private DT_EmpWorkVarFlag As Boolean
    Private DT_EmpWorkFixFlag As Boolean

    ''' <summary>
    ''' A mouse press on the tree sets this to True, so the next uncheck in CheckNode cascades to
    ''' the children. CheckNode clears it and sets it again while walking them.
    ''' </summary>
    Private bOnClick As Boolean
    Private A1_Bcolor As Color = Color.LightBlue
    Private A1_Fcolor As Color = Color.Black
    Private A2_Bcolor As Color = Color.White
    Private A2_Fcolor As Color = Color.Black
    Private AttViewColorFlag As Boolean = False
    Private EasyViewColorFlag As Boolean = False

    ''' <summary>
    ''' Tag of the selected tree node. 0 matches the node text against company names, 1 against
    ''' department names and 2 against employee names.
    ''' </summary>
    Private NowNodeTag As Integer
    ''' <summary>
    ''' Name searched for by RefreshListViewSchedule. The list's double-click handler overwrites it
    ''' with an employee name.
    ''' </summary>
    Private NowNodeText As String
    Private NowForecolor As System.Drawing.Color
    Private NowBackColor As System.Drawing.Color

    ''' <summary>
    ''' The ViewNode* fields are shared state that RefreshListViewSchedule, GetShowEmployeeWork and
    ''' the double-click handler overwrite row by row. After a company or department listing they
    ''' hold the last employee listed. Every calendar rebuild and day edit acts on ViewNodeEmpID,
    ''' ViewNodeEmpFixworkID and ViewNodeWorkStyle as they stand at that moment.
    ''' </summary>
    Private ViewNodeComID As Integer
    Private ViewNodeDepID As Integer
    Private ViewNodeDepName As String
    Private ViewNodeDepParent As Integer
    Private ViewNodeEmpID As Integer
    Private ViewNodeEmpName As String
    Private ViewNodeEmpFixID As Integer
    ''' <summary>
    ''' Work table ID from the employee's fixed assignment, or 0 when the employee has none.
    ''' </summary>
    Private ViewNodeEmpFixworkID As Integer
    ''' <summary>
    ''' Work_style of ViewNodeEmpFixworkID, copied from DT_Work when a calendar is opened.
    ''' </summary>
    Private ViewNodeWorkStyle As Integer

    Private NewLeaveTable As New DataTable
    ''' <summary>
    ''' True while holidays are drawn on the calendar. The CMT_WE04 menu item toggles both this flag
    ''' and its own text.
    ''' </summary>
    Private HolidayShowSelect As Boolean
    ''' <summary>
    ''' True while leave is drawn on the calendar. The CMT_WE05 menu item toggles it.
    ''' </summary>
    Private LeaveShowSelect As Boolean

    Public Structure CheckNodeArgs
        Public Memo As String
    End Structure


    ''' <summary>
    ''' Keeps tree check marks consistent. Checking a node checks all its children, and also checks
    ''' its parent once every sibling is checked. Unchecking a node clears a checked parent and,
    ''' while bOnClick is set, clears the children. Each Checked change raises AfterCheck, which
    ''' calls back here, so the cascade moves one level per call.
    ''' </summary>
    Private Sub CheckNode(ByVal sender As Object, ByVal stgData As CheckNodeArgs)
        Dim node As TreeNode
        Dim senderNode As TreeNode
        Dim thisNode As TreeNode
        Dim bAllChecked As Boolean


        ' If this node completes its siblings, the parent is checked. Example: the parent has
        ' children A and B, B is already checked and A becomes checked, so the parent becomes
        ' checked.
        senderNode = sender
        If Not IsNothing(senderNode.Parent) Then
            If Not senderNode.Parent.Checked Then
                bAllChecked = True
                For Each node In senderNode.Parent.Nodes
                    If Not node.Checked Then
                        bAllChecked = False
                        Exit For
                    End If
                Next

                If bAllChecked Then
                    senderNode.Parent.Checked = True
                End If
            End If
        End If


        thisNode = sender
        If thisNode.Checked Then

            ' Setting a child's Checked raises AfterCheck for that child, which recurses into its
            ' own children.
            For Each node In thisNode.Nodes
                If Not node.Checked Then
                    node.Checked = True
                End If
            Next
        Else
            If bOnClick Then 'Prevents going through the child nodes every time thru.

                ' The flag is cleared before the loop and set back to True only when a child is
                ' actually unchecked. The nested AfterCheck calls therefore see True and keep
                ' cascading. If no child was checked, the flag stays False until the next mouse
                ' press.
                bOnClick = False
                For Each node In thisNode.Nodes
                    If node.Checked Then
                        bOnClick = True
                        node.Checked = False
                    End If
                Next
            End If

            ' Unchecking a node clears a checked parent, and that change raises AfterCheck for the
            ' parent in turn.
            If Not IsNothing(thisNode.Parent) Then
                If thisNode.Parent.Checked Then
                    If thisNode.Parent.Checked = True Then
                        thisNode.Parent.Checked = False
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Function นี้ใช้สำหรับหาชื่อของ Work schedule พร้อมสีตัวอักษร และสีพื้น
    ''' </summary>
    Private Function ReturnDayName(ByVal DayID As Integer, ByRef DayForeColor As System.Drawing.Color, ByRef DayBackColor As System.Drawing.Color) As String

        ' Searches DT_Day for DayID. The ByRef colours are set to the undefined defaults first, so
        ' an unknown ID, such as 0 from "U0", returns an empty name with those colours. Stored
        ' colours are numeric text converted through CDbl and ColorTranslator.FromWin32.
        Dim DayName As String = ""

        'DT_Day() | Day_idFrist ->Int | Day_ID ->Int | Day_Name ->Varchar | Day_ForeColor ->Varchar | Day_BackColor ->Varchar
        DayForeColor = ForeColorConFig_UnDefine
        DayBackColor = BackColorConFig_UnDefine
        For Each NowDayRow As DataRow In DT_Day.Rows
            If DayID = NowDayRow.Item("Day_ID") Then
                DayName = NowDayRow.Item("Day_Name")
                DayForeColor = Drawing.ColorTranslator.FromWin32(CDbl(NowDayRow.Item("Day_ForeColor")))
                DayBackColor = Drawing.ColorTranslator.FromWin32(CDbl(NowDayRow.Item("Day_BackColor")))
                Exit For
            End If
        Next
        Return DayName
    End Function

    ''' <summary>
    ''' Function นี้ใช้สำหรับหา Day_ID จาก Datagridview
    ''' </summary>
    Private Function ReturnDayID(ByVal DayName As String, ByVal DayoffFlag As Boolean) As String

        ' Reverse of ReturnDayName. The first DT_Day row whose Day_Name equals DayName supplies
        ' the number, prefixed H for a day off or W for a workday. Example: a row with Day_ID 3
        ' named Morning gives "H3" or "W3". A name with no match, such as a holiday or leave name
        ' read from a cell, returns "U0".
        Dim DayID As String = "U0"
        'DT_Day() | Day_idFrist ->Int | Day_ID ->Int | Day_Name ->Varchar | Day_ForeColor ->Varchar | Day_BackColor ->Varchar
        For Each NowDayRow As DataRow In DT_Day.Rows
            If DayName = NowDayRow.Item("Day_Name") Then
                If DayoffFlag = True Then
                    DayID = "H" & NowDayRow.Item("Day_ID")
                Else
                    DayID = "W" & NowDayRow.Item("Day_ID")
                End If
                Exit For
            End If
        Next
        Return DayID
    End Function

    ''' <summary>
    ''' Returns the name of the work table with this ID. It returns an empty string when nothing
    ''' matches, for example ID 0 for an employee without an assignment. The loop never exits early,
    ''' so the last matching row decides.
    ''' </summary>
    Private Function ReturnWorkName(ByVal workId As Integer) As String
        Dim dr As DataRow
        Dim workName As String = ""

        For Each dr In DT_Work.Rows
            If CInt(dr.Item("Work_ID")) = workId Then
                workName = dr.Item("Work_Name")
            End If
        Next

        Return workName
    End Function

    Private Function ReturnLeaveName(ByVal LeaveID As Integer) As String

        ' The first DT_LeaveName row with a matching Leave_id supplies the name. The result is
        ' empty when nothing matches.
        Dim LeaveName As String = ""
        'DT_LeaveName | Leave_id ->Int | Leave_Name ->Varchar
        For Each NowListRow As DataRow In DT_LeaveName.Rows
            If CInt(NowListRow.Item("Leave_id")) = LeaveID Then
                LeaveName = NowListRow.Item("Leave_Name")
                Exit For
            End If
        Next
        Return LeaveName
    End Function

    ''' <summary>
    ''' Builds the employee tree with only its top-level nodes expanded, and loads the lookup tables
    ''' the helpers need. It then sets the range to the current month, fills the work combo and sets
    ''' the UI text. Editing stays enabled only with privilege 102.
    ''' </summary>
    Private Sub FormSchedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStripCalendar.Visible = True

        CreateTreeViewWithEmployee(TreeViewEmployee, DT_EmpComTable, DT_EmpDeptTable, DT_EmpTable)
        TreeViewEmployee.CheckBoxes = False
        TreeViewEmployee.CollapseAll()
        Dim CountNod As Integer = TreeViewEmployee.Nodes.Count
        For i = 0 To CountNod - 1 Step 1
            TreeViewEmployee.Nodes.Item(i).Expand()
        Next


        ' These three tables must be loaded before any list or calendar is drawn. ReturnDayName,
        ' ReturnWorkName and ReturnLeaveName read them directly.
        QuerySelectCommand.GetTable("*", "ATT_DayTable", "", DT_Day, DT_DayFlag)
        QuerySelectCommand.GetTable("*", "ATT_WorkTable", "", DT_Work, DT_WorkFlag)
        QuerySelectCommand.GetTable("*", "ALL_LeaveName", "", DT_LeaveName, DT_LeaveFlag)

        Dim NowYear As Integer = Now.Year
        Dim NowMonth As Integer = Now.Month
        ' Example: in a 30-day month the range becomes day 1 to day 30 of the current month.
        Dim NowDayInMonth As Integer = Date.DaysInMonth(NowYear, NowMonth)
        '<<<<< Config date time open form
        DTP_FindStart.Value = DateSerial(NowYear, NowMonth, 1)
        DTP_FindStop.Value = DateSerial(NowYear, NowMonth, NowDayInMonth)

        Dim WorkCount As Integer = DT_Work.Rows.Count
        ' VB array bounds are inclusive, so these arrays hold WorkCount + 1 entries. Index 0 is a
        ' blank choice with ID 0, and row r of DT_Work goes to index r + 1.
        Dim WorkNames(WorkCount) As String
        Dim WorkID(WorkCount) As Integer

        WorkNames(0) = ""
        WorkID(0) = 0
        For r = 0 To DT_Work.Rows.Count - 1
            WorkNames(r + 1) = DT_Work.Rows(r).Item("Work_Name")
            WorkID(r + 1) = DT_Work.Rows(r).Item("Work_ID")
        Next
        ' Example: three work tables give 4 entries, ID 0 followed by the three Work_IDs. Choosing
        ' the blank entry makes the Run handler assign work ID 0.
        GenDataComboBoxFromDB(WorkCount + 1, WorkID, WorkNames, DT_ComboWork)
        ComboBoxWork.DataSource = DT_ComboWork
        ComboBoxWork.DisplayMember = "Combo_Text"
        ComboBoxWork.ValueMember = "Combo_ID"
        ComboBoxWork.DropDownStyle = ComboBoxStyle.DropDownList

        '<<<<< Config ToolStripMenu text
        CMT_WE04.Text = LangText("Do not show holidays")
        ' Both overlays start visible, so the menu items offer to hide them. The toggle handlers
        ' pick a direction by comparing this menu text.
        HolidayShowSelect = True
        LeaveShowSelect = True
        CMT_WE05.Text = LangText("Do not show leave")

        '<<<<< Config Form language days
        Text = LangText("Work schedule")
        ToolStripStatusLabel1.Text = LangText("Status :")
        StatusLabel.Text = LangText("Ready")
        TabPage1.Text = LangText("Work schedule")
        ColumnHeader1.Text = LangText("Id")
        ColumnHeader4.Text = LangText("Department")
        ColumnHeader2.Text = LangText("Employee")
        ColumnHeader3.Text = LangText("Work table")
        TSB_Run.Text = LangText("Run")
        TabPage2.Text = LangText("Calendar of work")
        Column1.HeaderText = LangText("Monday")
        Column2.HeaderText = LangText("Tuesday")
        Column3.HeaderText = LangText("Wendesday")
        Column4.HeaderText = LangText("Thursday")
        Column5.HeaderText = LangText("Friday")
        Column6.HeaderText = LangText("Saturday")
        Column7.HeaderText = LangText("Sunday")
        TSB_FindSch.Text = LangText("Search")
        TSM_DeptExpand.Text = LangText("Expand group")
        TMI_ExpandAll.Text = LangText("Expand all")
        TMI_CollapseAll.Text = LangText("Collapse all")
        TSMI_Run.Text = LangText("Run")
        TSMI_ClearWork.Text = LangText("Remove work table")
        CMT_WE01.Text = LangText("Set day off")
        CMT_WE02.Text = LangText("Set day work")
        CMT_WE03.Text = LangText("Remove temporary")
        CMT_WE04.Text = LangText("Do not show holidays")
        CMT_WE05.Text = LangText("Do not show leave")
        tsbl_Firstdate.Text = LangText("From date")
        tsbl_Lastdate.Text = LangText("To date")
        ToolStripLabel2.Text = LangText("Select work table")
        ' Without privilege 102 the day-edit menu, the Run button and the list's work-table menu
        ' are disabled, which leaves viewing only.
        If GetPrivilege(102) = True Then
            CMT_WeekEdit.Enabled = True
            TSB_Run.Enabled = True
            CMS_WorkTable.Enabled = True
        Else
            CMT_WeekEdit.Enabled = False
            TSB_Run.Enabled = False
            CMS_WorkTable.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Every check change comes back through here, including the ones CheckNode makes itself.
    ''' </summary>
    Private Sub TreeViewEmployee_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewEmployee.AfterCheck
        CheckNode(e.Node, Nothing)
    End Sub

    ''' <summary>
    ''' Refreshes the list for the selected node. For an employee node it also opens that employee's
    ''' calendar on the second tab.
    ''' </summary>
    Private Sub TreeViewEmployee_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewEmployee.AfterSelect
        ' Errors are reported, and the views keep whatever was drawn before the failure.
        Try
            ' Tag is converted to Integer implicitly, which fails for a tag that is not numeric.
            NowNodeTag = e.Node.Tag
            NowNodeText = e.Node.Text
            '<<<<< Update ListView
            RefreshListViewSchedule()
            ' RefreshListViewSchedule has just set the ViewNode* fields for this node, and the
            ' employee branch below depends on them. The calendar is cleared so that company and
            ' department nodes show none.
            DGVCalendar.Rows.Clear()
            If NowNodeTag = 0 Then
                Me.TabControl1.SelectedTab = Me.TabPage1
            ElseIf NowNodeTag = 1 Then
                Me.TabControl1.SelectedTab = Me.TabPage1
            ElseIf NowNodeTag = 2 Then
                ' The employee's fixed work table is looked up in DT_Work to get its Work_style.
                ' With no assignment (ID 0) or an ID missing from DT_Work, nothing matches: the
                ' calendar stays empty and the tab does not change.
                For Each row As DataRow In DT_Work.Rows
                    If row.Item("Work_ID") = ViewNodeEmpFixworkID Then
                        ViewNodeWorkStyle = row.Item("Work_style")
                        CreateItemDGVCalendar(ViewNodeEmpID, ViewNodeEmpFixworkID, ViewNodeWorkStyle)
                        Me.TabControl1.SelectedTab = Me.TabPage2
                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(LangText("Error"), _
                            "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TreeViewEmployee_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewEmployee.MouseDown
        ' Set before the click that toggles a checkbox, so that CheckNode cascades an uncheck down
        ' to the children.
        bOnClick = True
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            CMS_LV_Expand.Show(TreeViewEmployee, e.X, e.Y) 'Popup menu
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds DGVCalendar for one employee over DTP_FindStart to DTP_FindStop. It reloads the
    ''' template of workID, the employee's overrides, the holidays and the overlapping leave, and
    ''' expands each leave into one row per day. It then fills one grid row per week: column 0 holds
    ''' the week number and columns 1 to 7 hold Monday to Sunday. WorkStyle 0 repeats a weekly
    ''' template across the range, WorkStyle 1 draws only the dated template rows, and other values
    ''' draw nothing.
    ''' </summary>
    Private Sub CreateItemDGVCalendar(ByVal EmpID As Integer, ByVal workID As Integer, ByVal WorkStyle As Integer)
        DGVCalendar.Rows.Clear()

        ' Day IDs here are one letter followed by a number, such as H3 or W3, and "U0" stands for
        ' no day.
        Dim strWhereFix As String = "WHERE Schedule_WorkID =" & workID
        Dim strWhere As String
        Dim strDayId(7) As String
        strDayId(0) = "U0"

        ' Style 1 templates hold real dates, so only rows inside the range are fetched. Style 0
        ' templates are a weekly pattern, so all their rows are fetched in date order.
        If WorkStyle = 1 Then
            ' Dates go into the query as yyyy/MM/dd text formatted with Var_ComCultureInfo and
            ' wrapped in Cdate.
            strWhereFix &= " And Schedule_Date Between Cdate('" & DTP_FindStart.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "')"
            strWhereFix &= " And Cdate('" & DTP_FindStop.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') ORDER BY Schedule_Date ASC"
        ElseIf WorkStyle = 0 Then
            strWhereFix &= " ORDER BY Schedule_Date ASC"
        End If
        QuerySelectCommand.GetTable("*", "ATT_ScheduleTemplate", strWhereFix, DT_SchDay, DT_SchDayFlag)
        '<<<<< Request EmployeeWorkTable จากฐานข้อมูลใน Table ALL_EmployeeWorkTableVar
        strWhere = "WHERE EmpWork_Date BETWEEN Cdate('" & DTP_FindStart.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') "
        strWhere &= "And Cdate('" & DTP_FindStop.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "')"
        ' Overrides are limited to this employee and to the range.
        strWhere &= " And EmpWork_EmpID=" & EmpID
        strWhere &= " ORDER BY EmpWork_Date ASC"
        QuerySelectCommand.GetTable("*", "ALL_EmployeeWorkTableVar", strWhere, DT_EmpWorkVar, DT_EmpWorkVarFlag)
        '<<<<< ดึงข้อมูล DT_Holiday จาก Server
        strWhere = "WHERE Holiday_DateBegin BETWEEN Cdate('" & DTP_FindStart.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') "
        strWhere &= "And Cdate('" & DTP_FindStop.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') ORDER BY Holiday_DateBegin ASC"
        ' Only holidays whose begin date falls in the range are fetched, and only that begin date
        ' is matched when drawing.
        QuerySelectCommand.GetTable("*", "ALL_Holiday", strWhere, DT_Holiday, DT_HolidayFlag)

        '<<<<< ดึงข้อมูล DT_Leave จาก Server
        Dim DTStartDate As Date = DTP_FindStart.Value
        Dim DTStopDate As Date = DTP_FindStop.Value
        Dim sb As New System.Text.StringBuilder
        ' This is an overlap test, not containment: a leave is kept when it starts on or before
        ' the range end and stops on or after the range start. Example: for 1 to 31 March, a leave
        ' from 28 February to 2 March is kept.
        sb.Append("WHERE Leave_DateStart <= Cdate('")
        sb.Append(DTP_FindStop.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') And Leave_DateStop >= Cdate('")
        sb.Append(DTP_FindStart.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') And Leave_EmpID=")
        sb.Append(EmpID & " ORDER BY Leave_DateStart ASC")
        QuerySelectCommand.GetTable("*", "ALL_EmployeeLeave", sb.ToString, DT_Leave, DT_LeaveFlag)

        '<<<<< Generate Datatable Leave
        Dim DT_NewLeaveDateTable As New DataTable
        ' Holds one row per calendar day of each leave, so the drawing loops can match a single
        ' date.
        DT_NewLeaveDateTable.Columns.Add("Emp_ID", GetType(System.Int32))
        DT_NewLeaveDateTable.Columns.Add("DateStart", GetType(Date))
        DT_NewLeaveDateTable.Columns.Add("DateStop", GetType(Date))
        DT_NewLeaveDateTable.Columns.Add("DayCount", GetType(Double))
        DT_NewLeaveDateTable.Columns.Add("HrDayCount", GetType(Double))
        DT_NewLeaveDateTable.Columns.Add("HrAllCount", GetType(Double))
        DT_NewLeaveDateTable.Columns.Add("TypeLV", GetType(Integer))
        DT_NewLeaveDateTable.Columns.Add("NameIDLV", GetType(Integer))

        For Each Row As DataRow In DT_Leave.Rows
            Dim NowLvDateStart As Date = Row.Item("Leave_DateStart")
            Dim NowLvDateStop As Date = Row.Item("Leave_DateStop")
            Dim NowLVTimeStart As Date = Row.Item("Leave_TimeStart")
            Dim NowLVTimeStop As Date = Row.Item("Leave_TimeStop")
            Dim DateDif As Integer = 0
            ' DateDiff counts day boundaries, so adding 1 makes the count inclusive. Example: 3 to
            ' 5 March gives 2, then 3 rows dated the 3rd, 4th and 5th.
            DateDif = DateDiff(DateInterval.Day, NowLvDateStart, NowLvDateStop)
            DateDif = DateDif + 1
            ' Each day row joins the leave's start date with the time-of-day parts. Both start and
            ' stop use the start date, and both move forward one day per row.
            Dim LDTDateStart As Date = CDate(NowLvDateStart.ToString("dd/MM/yyyy") & " " & NowLVTimeStart.ToString("HH:mm") & ":00")
            Dim LDTDateStop As Date = CDate(NowLvDateStart.ToString("dd/MM/yyyy") & " " & NowLVTimeStop.ToString("HH:mm") & ":00")
            For i = 1 To DateDif Step 1
                Dim NewRowLeave As DataRow
                NewRowLeave = DT_NewLeaveDateTable.NewRow
                NewRowLeave.Item("Emp_ID") = Row.Item("Leave_EmpID")
                NewRowLeave.Item("DateStart") = LDTDateStart
                NewRowLeave.Item("DateStop") = LDTDateStop
                NewRowLeave.Item("DayCount") = 1
                NewRowLeave.Item("HrDayCount") = Row.Item("Leave_HrDayCount")
                ' HrAllCount also receives the per-day hour count, and DayCount is 1 in every row.
                NewRowLeave.Item("HrAllCount") = Row.Item("Leave_HrDayCount")
                NewRowLeave.Item("TypeLV") = Row.Item("Leave_Type")
                NewRowLeave.Item("NameIDLV") = Row.Item("Leave_NameID")
                DT_NewLeaveDateTable.Rows.Add(NewRowLeave)
                LDTDateStart = DateAdd(DateInterval.Day, 1, LDTDateStart)
                LDTDateStop = DateAdd(DateInterval.Day, 1, LDTDateStop)
            Next
        Next


        Dim DayNum As Integer
        Dim WeekdayCol As Integer
        Dim Day_ID As String = "U0"
        Dim Nowrow As DataRow = Nothing
        Dim DayIDFull(7) As String
        Dim ForeColor As System.Drawing.Color
        Dim BackColor As System.Drawing.Color
        Dim LineNumbertagForWeekNum As Integer

        ' With no template rows the grid stays cleared, even if overrides, holidays or leave
        ' exist.
        If DT_SchDay.Rows.Count = 0 Then
            Exit Sub
        ElseIf WorkStyle = 0 Then
            ' Maps template rows into DayIDFull by weekday, Monday = 1 to Sunday = 7, so index 0
            ' is never set. Only rows 0 to 7 are read, and a later row on the same weekday
            ' replaces an earlier one.
            For i = 0 To DT_SchDay.Rows.Count - 1 Step 1
                If i > 7 Then Exit For
                '<<<<< Row to Column convert
                Nowrow = DT_SchDay.Rows.Item(i)
                Dim NowDate As Date = Nowrow.Item("Schedule_Date")
                Dim NowDayID As String = Nowrow.Item("Schedule_DayIDStr")
                DayNum = Weekday(NowDate, FirstDayOfWeek.Monday)
                DayIDFull(DayNum) = NowDayID
            Next

            ' Walks every date from start to stop. The Do loop tests at the bottom, so the start
            ' date is drawn even when the stop date is earlier.
            Dim NowRowDay As Date = CDate(DTP_FindStart.Value.ToString("dd/MM/yyyy"))
            Dim DateRow As Integer = 0
            Do
                DayNum = Weekday(NowRowDay, FirstDayOfWeek.Monday)
                ' The first date always opens row 0 and writes its week number, whatever its
                ' weekday. Later rows open only on Mondays, further down.
                If DateRow = 0 Then
                    LineNumbertagForWeekNum = 0
                    DGVCalendar.Rows.Add()
                    ' Week numbers come from the current culture's calendar, with weeks starting
                    ' on Monday and week 1 being the week that contains 1 January.
                    DGVCalendar.Item(0, DGVCalendar.Rows.Count - 1).Value = _
                            System.Globalization.CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(NowRowDay, CalendarWeekRule.FirstDay, DayOfWeek.Monday)
                End If
                Day_ID = DayIDFull(DayNum) '<<<<< ถ้าไม่ใช่กำหนดวันหยุด ไม่ก็จะเป็น Schedule เดิมของเดือน
                ' An override for this employee on the same date replaces the template ID, and the
                ' first matching override wins.
                For Each row As DataRow In DT_EmpWorkVar.Rows
                    If CDate(row.Item("EmpWork_Date")) = NowRowDay And row.Item("EmpWork_EmpID") = EmpID Then
                        Day_ID = row.Item("EmpWork_DayIDstr")
                        Exit For
                    End If
                Next
                ' Splits the ID into its letter and its number, for example W12 into W and 12. The
                ' number picks the name and colours through ReturnDayName.
                Dim DayIDshr As String = Mid(Day_ID, 1, 1)
                Dim DayIDint As Integer = Mid(Day_ID, 2, Day_ID.Length - 1)
                Dim SCH_Date As String = NowRowDay.ToString("dd/MM/yyyy")
                ' Cell text is the 10-character dd/MM/yyyy date, a newline, 15 dashes, a newline,
                ' "> " and then the name. CMT_WE01 to CMT_WE03 parse exactly this layout, so any
                ' change here must be matched there.
                Dim SCH_str As String = vbNewLine & "---------------" & vbNewLine & "> "
                Dim SCH_Strday As String
                SCH_Strday = ReturnDayName(DayIDint, ForeColor, BackColor)
                Dim SCH_Day As String = SCH_Date & SCH_str & SCH_Strday
                ' Leave replaces the name only on days whose prefix is not H, and it sets DayIDshr
                ' to Leave for colouring.
                If LeaveShowSelect And DayIDshr <> "H" Then
                    For Each row As DataRow In DT_NewLeaveDateTable.Rows
                        Dim NowRowLeaveDate As Date = row.Item("DateStart")
                        If CDate(NowRowLeaveDate.ToString("dd/MM/yyyy")) = NowRowDay Then
                            DayIDshr = "Leave"
                            SCH_Strday = ReturnLeaveName(row.Item("NameIDLV"))
                            SCH_Day = SCH_Date & SCH_str & SCH_Strday
                            Exit For
                        End If
                    Next
                End If

                ' Holidays are checked after leave, so a holiday on a leave day or a day off takes
                ' both the text and the colour.
                If HolidayShowSelect Then
                    For Each row As DataRow In DT_Holiday.Rows
                        Dim NowRowHolidayDate As Date = row.Item("Holiday_DateBegin")
                        If NowRowDay = CDate(NowRowHolidayDate.ToString("dd/MM/yyyy")) Then
                            DayIDshr = "Holiday"
                            SCH_Strday = row.Item("Holiday_Name")
                            SCH_Day = SCH_Date & SCH_str & SCH_Strday
                            Exit For
                        End If
                    Next
                End If

                ' A Monday after the first date opens a new grid row. When the first date is
                ' itself a Monday, its week number is written again to row 0.
                If DayNum = 1 Then
                    If DateRow <> 0 Then
                        DGVCalendar.Rows.Add()
                        LineNumbertagForWeekNum = DGVCalendar.Rows.Count - 1
                    End If
                    DGVCalendar.Item(0, LineNumbertagForWeekNum).Value = _
                            System.Globalization.CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(NowRowDay, CalendarWeekRule.FirstDay, DayOfWeek.Monday)
                End If
                DGVCalendar.Item(DayNum, LineNumbertagForWeekNum).Value = SCH_Day
                ' Colour priority follows DayIDshr: day off, then holiday, then leave, otherwise
                ' the day's own colours from ReturnDayName.
                If DayIDshr = "H" Then
                    DGVCalendar.Item(DayNum, LineNumbertagForWeekNum).Style.ForeColor = ForeColorConFig_DayOff
                    DGVCalendar.Item(DayNum, LineNumbertagForWeekNum).Style.BackColor = BackColorConFig_DayOff
                ElseIf DayIDshr = "Holiday" Then
                    DGVCalendar.Item(DayNum, LineNumbertagForWeekNum).Style.ForeColor = ForeColorConFig_Holiday
                    DGVCalendar.Item(DayNum, LineNumbertagForWeekNum).Style.BackColor = BackColorConFig_Holiday
                ElseIf DayIDshr = "Leave" Then
                    DGVCalendar.Item(DayNum, LineNumbertagForWeekNum).Style.ForeColor = ForeColorConFig_Leave
                    DGVCalendar.Item(DayNum, LineNumbertagForWeekNum).Style.BackColor = BackColorConFig_Leave
                Else
                    DGVCalendar.Item(DayNum, LineNumbertagForWeekNum).Style.ForeColor = ForeColor
                    DGVCalendar.Item(DayNum, LineNumbertagForWeekNum).Style.BackColor = BackColor
                End If

                ' DateRow counts iterations only so that the first pass can be told apart.
                NowRowDay = DateAdd(DateInterval.Day, 1, NowRowDay)
                If NowRowDay > CDate(DTP_FindStop.Value.ToString("dd/MM/yyyy")) Then Exit Do
                DateRow += 1
            Loop
        ElseIf WorkStyle = 1 Then
            ' Style 1: template rows already lie in the range and are sorted by date, so they are
            ' drawn in order. Dates without a template row leave empty cells.
            For i = 0 To DT_SchDay.Rows.Count - 1 Step 1
                '<<<<< เช็คกรณีที่ มีการกำหนด Schedule แบบเจาะจงวันที่ในฐานข้อมูล SchDay
                Nowrow = DT_SchDay.Rows.Item(i)
                Dim NowDate As Date = Nowrow.Item("Schedule_Date")
                Dim NowDayID As String = Nowrow.Item("Schedule_DayIDStr")
                ' As in the weekly branch, an override replaces the template ID for this date.
                For Each row As DataRow In DT_EmpWorkVar.Rows
                    If CDate(row.Item("EmpWork_Date")) = NowDate And row.Item("EmpWork_EmpID") = EmpID Then
                        NowDayID = row.Item("EmpWork_DayIDstr")
                        Exit For
                    End If
                Next
                WeekdayCol = Weekday(NowDate, FirstDayOfWeek.Monday)
                If i = 0 Then
                    LineNumbertagForWeekNum = 0
                    DGVCalendar.Rows.Add()
                    DGVCalendar.Item(0, DGVCalendar.Rows.Count - 1).Value = _
                            System.Globalization.CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(NowDate, CalendarWeekRule.FirstDay, DayOfWeek.Monday)
                End If
                Dim DayIDshr As String = Mid(NowDayID, 1, 1)
                Dim DayIDint As Integer = Mid(NowDayID, 2, NowDayID.Length - 1)
                Dim SCH_Date As String = NowDate.ToString("dd/MM/yyyy")
                Dim SCH_str As String = vbNewLine & "---------------" & vbNewLine & "> "
                Dim SCH_Strday As String
                SCH_Strday = ReturnDayName(DayIDint, ForeColor, BackColor)
                Dim SCH_Day As String = SCH_Date & SCH_str & SCH_Strday
                If LeaveShowSelect And DayIDshr <> "H" Then
                    For Each row As DataRow In DT_NewLeaveDateTable.Rows
                        Dim NowRowLeaveDate As Date = row.Item("DateStart")
                        If CDate(NowRowLeaveDate.ToString("dd/MM/yyyy")) = NowDate Then
                            DayIDshr = "Leave"
                            SCH_Strday = ReturnLeaveName(row.Item("NameIDLV"))
                            SCH_Day = SCH_Date & SCH_str & SCH_Strday
                            Exit For
                        End If
                    Next
                End If

                If HolidayShowSelect Then
                    For Each row As DataRow In DT_Holiday.Rows
                        Dim Holiday_Date As Date = row.Item("Holiday_DateBegin")
                        If NowDate = CDate(Holiday_Date.ToString("dd/MM/yyyy")) Then
                            DayIDshr = "Holiday"
                            SCH_Strday = row.Item("Holiday_Name")
                            SCH_Day = SCH_Date & SCH_str & SCH_Strday
                            Exit For
                        End If
                    Next
                End If

                ' A new grid row starts only at a Monday entry after the first one. Until a Monday
                ' entry appears, entries go into the current row.
                If WeekdayCol = 1 Then
                    If i <> 0 Then
                        DGVCalendar.Rows.Add()
                        LineNumbertagForWeekNum = DGVCalendar.Rows.Count - 1
                    End If
                    DGVCalendar.Item(0, LineNumbertagForWeekNum).Value = _
                            System.Globalization.CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(NowDate, CalendarWeekRule.FirstDay, DayOfWeek.Monday)
                End If
                DGVCalendar.Item(WeekdayCol, LineNumbertagForWeekNum).Value = SCH_Day
                If DayIDshr = "H" Then
                    DGVCalendar.Item(WeekdayCol, LineNumbertagForWeekNum).Style.ForeColor = ForeColorConFig_DayOff
                    DGVCalendar.Item(WeekdayCol, LineNumbertagForWeekNum).Style.BackColor = BackColorConFig_DayOff
                ElseIf DayIDshr = "Holiday" Then
                    DGVCalendar.Item(WeekdayCol, LineNumbertagForWeekNum).Style.ForeColor = ForeColorConFig_Holiday
                    DGVCalendar.Item(WeekdayCol, LineNumbertagForWeekNum).Style.BackColor = BackColorConFig_Holiday
                ElseIf DayIDshr = "Leave" Then
                    DGVCalendar.Item(WeekdayCol, LineNumbertagForWeekNum).Style.ForeColor = ForeColorConFig_Leave
                    DGVCalendar.Item(WeekdayCol, LineNumbertagForWeekNum).Style.BackColor = BackColorConFig_Leave
                Else
                    DGVCalendar.Item(WeekdayCol, LineNumbertagForWeekNum).Style.ForeColor = ForeColor
                    DGVCalendar.Item(WeekdayCol, LineNumbertagForWeekNum).Style.BackColor = BackColor
                End If
            Next
        End If
    End Sub


#Region "CMTDGVCalendar"
    ''' <summary>
    ''' Right-click opens the day-edit menu. The cells to change come from the grid's selection, not
    ''' from the point clicked.
    ''' </summary>
    Private Sub DGVCalendar_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGVCalendar.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            CMT_WeekEdit.Show(DGVCalendar, e.X, e.Y) 'Popup menu
        End If
    End Sub
#End Region

#Region "ScheduleWorkTab"
    ''' <summary>
    ''' Reloads every fixed assignment, then lists the employees under the selected node. A company
    ''' lists every department whose Company_ID matches. A department lists its own employees, then
    ''' all descendant departments through GetShowEmployeeWork. An employee lists that one row. Each
    ''' item shows the assignment ID (0 when none), the department, the employee name and the work
    ''' table name.
    ''' </summary>
    Private Sub RefreshListViewSchedule()
        ListViewEmpSchedule.BeginUpdate()
        ListViewEmpSchedule.Items.Clear()
        QuerySelectCommand.GetTable("*", "ALL_EmployeeWorkTableFix", "ORDER BY EmpWork_EmpID ASC", DT_EmpWorkFix, DT_EmpWorkFixFlag)
        Try
            ' NowNodeTag is compared with string literals, and Visual Basic converts the values
            ' for the comparison. Each branch exits after its first name match, so only the first
            ' company, department or employee with that name is listed.
            If NowNodeTag = "0" Then
                For Each ViewComList As DataRow In DT_EmpComTable.Rows
                    If ViewComList.Item("Company_Name") = NowNodeText Then
                        ViewNodeComID = ViewComList.Item("Company_ID")
                        For Each ViewDepList As DataRow In DT_EmpDeptTable.Rows
                            If CInt(ViewDepList.Item("Company_ID")) = ViewNodeComID Then
                                ViewNodeDepID = ViewDepList.Item("Depart_ID")
                                ViewNodeDepName = ViewDepList.Item("Depart_Name")
                                For Each ViewEmpList As DataRow In DT_EmpTable.Rows
                                    If CInt(ViewEmpList.Item("Emp_Department")) = ViewNodeDepID Then
                                        ViewNodeEmpID = ViewEmpList.Item("Emp_ID")
                                        ViewNodeEmpName = ViewEmpList.Item("Emp_Name")
                                        ViewNodeEmpFixID = 0
                                        ViewNodeEmpFixworkID = 0
                                        ' There is no early exit, so if an employee has several
                                        ' rows, the last one supplies the IDs shown.
                                        For Each ViewEmpWorkFix As DataRow In DT_EmpWorkFix.Rows
                                            If CInt(ViewEmpWorkFix.Item("EmpWork_EmpID")) = ViewNodeEmpID Then
                                                ViewNodeEmpFixID = ViewEmpWorkFix.Item("EmpWork_ID")
                                                ViewNodeEmpFixworkID = ViewEmpWorkFix.Item("EmpWork_WorkID")
                                            End If
                                        Next
                                        ' Column 0 holds the assignment ID, which the Run handler
                                        ' reads back to choose between adding and updating, so 0
                                        ' has to mean no assignment.
                                        Dim item As New ListViewItem(ViewNodeEmpFixID.ToString, 0)
                                        item.SubItems.Add(ViewNodeDepName)
                                        item.SubItems.Add(ViewNodeEmpName)
                                        item.SubItems.Add(ReturnWorkName(ViewNodeEmpFixworkID))
                                        ListViewEmpSchedule.Items.Add(item)
                                        item = Nothing
                                    End If
                                Next
                            End If
                        Next
                        Exit For
                    End If
                Next
            ElseIf NowNodeTag = "1" Then
                For Each ViewDepList As DataRow In DT_EmpDeptTable.Rows
                    If ViewDepList.Item("Depart_Name") = NowNodeText Then
                        ViewNodeDepID = ViewDepList.Item("Depart_ID")
                        ViewNodeDepName = ViewDepList.Item("Depart_Name")
                        ViewNodeDepParent = ViewDepList.Item("Depart_parent")
                        For Each ViewEmpList As DataRow In DT_EmpTable.Rows
                            If CInt(ViewEmpList.Item("Emp_Department")) = ViewNodeDepID Then
                                ViewNodeEmpID = ViewEmpList.Item("Emp_ID")
                                ViewNodeEmpName = ViewEmpList.Item("Emp_Name")

                                ViewNodeEmpFixID = 0
                                ViewNodeEmpFixworkID = 0
                                For Each ViewEmpWorkFix As DataRow In DT_EmpWorkFix.Rows
                                    If CInt(ViewEmpWorkFix.Item("EmpWork_EmpID")) = ViewNodeEmpID Then
                                        ViewNodeEmpFixID = ViewEmpWorkFix.Item("EmpWork_ID")
                                        ViewNodeEmpFixworkID = ViewEmpWorkFix.Item("EmpWork_WorkID")
                                    End If
                                Next

                                Dim item As New ListViewItem(ViewNodeEmpFixID.ToString, 0)
                                item.SubItems.Add(ViewNodeDepName)
                                item.SubItems.Add(ViewNodeEmpName)
                                item.SubItems.Add(ReturnWorkName(ViewNodeEmpFixworkID))
                                ListViewEmpSchedule.Items.Add(item)
                                item = Nothing
                            End If
                        Next
                        '<<<<< เรียก function เพื่อแสดงผลสาขาลูกของสาขาตาม ID ที่กำหนดไป
                        GetShowEmployeeWork(ViewNodeDepID)
                        Exit For
                    End If
                Next
            ElseIf NowNodeTag = "2" Then
                For Each ViewEmpList As DataRow In DT_EmpTable.Rows
                    If ViewEmpList.Item("Emp_Name") = NowNodeText Then
                        ViewNodeEmpID = ViewEmpList.Item("Emp_ID")
                        ViewNodeEmpName = ViewEmpList.Item("Emp_Name")

                        ViewNodeEmpFixID = 0
                        ViewNodeEmpFixworkID = 0
                        For Each ViewEmpWorkFix As DataRow In DT_EmpWorkFix.Rows
                            If CInt(ViewEmpWorkFix.Item("EmpWork_EmpID")) = ViewNodeEmpID Then
                                ViewNodeEmpFixID = ViewEmpWorkFix.Item("EmpWork_ID")
                                ViewNodeEmpFixworkID = ViewEmpWorkFix.Item("EmpWork_WorkID")
                            End If
                        Next

                        For Each ViewDepList As DataRow In DT_EmpDeptTable.Rows
                            ' The last department whose ID matches the employee's department
                            ' supplies the name.
                            If CInt(ViewEmpList.Item("Emp_Department")) = CInt(ViewDepList.Item("Depart_ID")) Then
                                ViewNodeDepName = ViewDepList.Item("Depart_Name")
                            End If
                        Next

                        Dim item As New ListViewItem(ViewNodeEmpFixID.ToString, 0)
                        item.SubItems.Add(ViewNodeDepName)
                        item.SubItems.Add(ViewNodeEmpName)
                        item.SubItems.Add(ReturnWorkName(ViewNodeEmpFixworkID))
                        ListViewEmpSchedule.Items.Add(item)
                        item = Nothing

                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
        ' EndUpdate sits after the Try, so the list is repainted even when a lookup throws. In
        ' that case the swallowed error leaves a partial list.
        ListViewEmpSchedule.EndUpdate()
    End Sub

    ''' <summary>
    ''' Works depth-first over the departments whose Depart_parent equals departID: it lists each
    ''' department's employees, then recurses into its children. It relies on the parent links
    ''' forming a tree. It leaves the ViewNode* fields at the last department and employee visited.
    ''' </summary>
    Private Sub GetShowEmployeeWork(ByVal departID As Integer)
        For Each row As DataRow In DT_EmpDeptTable.Rows
            If row.Item("Depart_parent") = departID Then
                ViewNodeDepID = row.Item("Depart_ID")
                ViewNodeDepName = row.Item("Depart_Name")
                ViewNodeDepParent = row.Item("Depart_parent")
                For Each rowEmployeeTable As DataRow In DT_EmpTable.Rows
                    If CInt(rowEmployeeTable.Item("Emp_Department")) = ViewNodeDepID Then
                        ViewNodeEmpID = rowEmployeeTable.Item("Emp_ID")
                        ViewNodeEmpName = rowEmployeeTable.Item("Emp_Name")

                        ViewNodeEmpFixID = 0
                        ViewNodeEmpFixworkID = 0
                        For Each rowWorkFix As DataRow In DT_EmpWorkFix.Rows
                            If CInt(rowWorkFix.Item("EmpWork_EmpID")) = ViewNodeEmpID Then
                                ViewNodeEmpFixID = rowWorkFix.Item("EmpWork_ID")
                                ViewNodeEmpFixworkID = rowWorkFix.Item("EmpWork_WorkID")
                            End If
                        Next

                        Dim item As New ListViewItem(ViewNodeEmpFixID.ToString, 0)
                        item.SubItems.Add(ViewNodeDepName)
                        item.SubItems.Add(ViewNodeEmpName)
                        item.SubItems.Add(ReturnWorkName(ViewNodeEmpFixworkID))
                        ListViewEmpSchedule.Items.Add(item)
                        item = Nothing
                    End If
                Next
                ' ViewNodeDepID still holds this child's ID here, because the employee loop does
                ' not change it.
                Call GetShowEmployeeWork(ViewNodeDepID)
            End If
        Next
    End Sub

    Private Sub TMI_ExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMI_ExpandAll.Click
        TreeViewEmployee.ExpandAll()
    End Sub

    Private Sub TMI_CollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMI_CollapseAll.Click
        TreeViewEmployee.CollapseAll()
    End Sub

    ''' <summary>
    ''' Restores the layout Load sets up: everything collapsed, then only the top-level nodes
    ''' expanded.
    ''' </summary>
    Private Sub TSM_DeptExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_DeptExpand.Click
        TreeViewEmployee.CollapseAll()
        Dim CountNod As Integer = TreeViewEmployee.Nodes.Count
        For i = 0 To CountNod - 1 Step 1
            TreeViewEmployee.Nodes.Item(i).Expand()
        Next
    End Sub

    ''' <summary>
    ''' Makes the combo's work table the fixed assignment of each selected list employee. The column
    ''' 0 ID chooses AddNew when it is 0 and Update otherwise. Column 2 is matched against Emp_Name
    ''' without an early exit, so every employee with that name is changed. The first failure stops
    ''' further changes and skips the log and success message, but the list is still refreshed.
    ''' </summary>
    Private Sub TSB_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Run.Click, TSMI_Run.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim EmpFixWorkID As Integer = 0
            Dim EmpID As Integer = 0
            Dim ListCount As Integer
            Dim EmpName As String = ""
            ' 0 when the blank combo entry is selected.
            Dim WorkID As Integer = ComboBoxWork.SelectedValue
            ListCount = ListViewEmpSchedule.Items.Count - 1
            For i = 0 To ListCount Step 1
                If ListViewEmpSchedule.Items(i).Selected Then
                    EmpFixWorkID = ListViewEmpSchedule.Items(i).Text
                    EmpName = ListViewEmpSchedule.Items(i).SubItems(2).Text
                    For Each row As DataRow In DT_EmpTable.Rows
                        If EmpName = CStr(row.Item("Emp_Name")) Then
                            EmpID = row.Item("Emp_ID")
                            If EmpFixWorkID = 0 Then
                                If Not QueryEmpScheduleFix.AddNew(EmpID, WorkID) Then
                                    MessageBox.Show(LangText("Can not add table of") & " " & EmpName, _
                                    LangText("Error"), _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Try
                                End If
                            Else
                                If Not QueryEmpScheduleFix.Update(EmpID, WorkID) Then
                                    MessageBox.Show(LangText("Can not add table of") & " " & EmpName, _
                                                    LangText("Error"), _
                                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Try
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            ' One log entry covers the whole batch of changes.
            QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Work Schedule"), LangTextID("Edit"))
            MessageBox.Show(LangText("Done successfully."), _
                    "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(LangText("Error"), _
                            "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        '<<<<< ทำการทำแบบแม่แบบว่า ถ้าลงข้อมูลกลับฐานข้อมูลเรียบร้อย หรือมีการลบข้อมูลเรียบร้อยแล้ว โปรแกรมก็จะ Refresh ตัวเองใหม่ 
        RefreshListViewSchedule()
        Me.Cursor = Cursors.Default
    End Sub
#End Region
#Region "ScheduleCalendarTab"
    ''' <summary>
    ''' Rebuilds the calendar for the stored employee, for use after the date range changes.
    ''' </summary>
    Private Sub TSB_FindSch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_FindSch.Click
        CreateItemDGVCalendar(ViewNodeEmpID, ViewNodeEmpFixworkID, ViewNodeWorkStyle)
    End Sub

    ''' <summary>
    ''' Deletes the fixed assignment of each selected employee, matched by name. The delete takes
    ''' only the employee ID, so the combo selection has no effect on it.
    ''' </summary>
    Private Sub TSMI_ClearWork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_ClearWork.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim EmpFixWorkID As Integer = 0
            Dim EmpID As Integer = 0
            Dim ListCount As Integer
            Dim EmpName As String = ""
            Dim WorkID As Integer = ComboBoxWork.SelectedValue
            ListCount = ListViewEmpSchedule.Items.Count - 1
            For i = 0 To ListCount Step 1
                If ListViewEmpSchedule.Items(i).Selected Then
                    EmpFixWorkID = ListViewEmpSchedule.Items(i).Text
                    EmpName = ListViewEmpSchedule.Items(i).SubItems(2).Text
                    For Each row As DataRow In DT_EmpTable.Rows
                        If EmpName = CStr(row.Item("Emp_Name")) Then
                            EmpID = row.Item("Emp_ID")
                            If Not QueryEmpScheduleFix.Delete(EmpID) Then
                                MessageBox.Show(LangText("Can not remove table of") & " " & EmpName, _
                                LangText("Error"), _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Try
                            End If
                        End If
                    Next
                End If
            Next
            QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Work Schedule"), LangTextID("Delete"))
            MessageBox.Show(LangText("Done successfully."), _
                    "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(LangText("Error"), _
                            "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        '<<<<< ทำการทำแบบแม่แบบว่า ถ้าลงข้อมูลกลับฐานข้อมูลเรียบร้อย หรือมีการลบข้อมูลเรียบร้อยแล้ว โปรแกรมก็จะ Refresh ตัวเองใหม่ 
        RefreshListViewSchedule()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Turns the selected calendar days into days off for ViewNodeEmpID. Each selected non-empty
    ''' cell in columns 1 to 7 is parsed back into its date and day name. An override of H plus that
    ''' day's number is then added or updated. The calendar is rebuilt from the database at the end,
    ''' on success and on failure.
    ''' </summary>
    Private Sub CMT_WE01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMT_WE01.Click
        Me.Cursor = Cursors.WaitCursor
        Dim ItemNum As Integer = DGVCalendar.Rows.Count
        Dim TextStart As Integer
        Dim TextLength As Integer
        Dim CellText As String
        Dim CellDate As String
        Dim CellSeparator As String
        '<<<<< Request EmployeeWorkTable จากฐานข้อมูลใน Table ALL_EmployeeWorkTableVar
        Dim strWhere As String = "WHERE EmpWork_Date BETWEEN Cdate('" & DTP_FindStart.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') "
        strWhere &= "And Cdate('" & DTP_FindStop.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') ORDER BY EmpWork_Date ASC"
        QuerySelectCommand.GetTable("*", "ALL_EmployeeWorkTableVar", strWhere, DT_EmpWorkVar, DT_EmpWorkVarFlag)
        For i = 0 To ItemNum - 1 Step 1
            For s = 1 To 7 Step 1
                If DGVCalendar.Item(s, i).Selected = True And DGVCalendar.Item(s, i).Value <> "" Then
                    CellText = DGVCalendar.Item(s, i).Value
                    ' IndexOf is 0-based and Mid is 1-based, so adding 3 lands on the first
                    ' character after "> ". Example: after the 10-character date, a newline, 15
                    ' dashes and a newline, "> " sits at index 29, which gives a start of 32. For
                    ' a 7-letter name the text length is 38, and 38 - 32 + 1 = 7 characters.
                    TextStart = CellText.IndexOf("> ") + 3
                    TextLength = CellText.Length - TextStart + 1
                    ' The first 10 characters are the dd/MM/yyyy date written by
                    ' CreateItemDGVCalendar, which CDate converts below.
                    CellDate = Mid(CellText, 1, 10)
                    CellSeparator = vbNewLine & "---------------" & vbNewLine & "> "
                    Dim CellDayName As String = Mid(CellText, TextStart, TextLength)

                    ' Update is used when this employee already has an override on that date, and
                    ' AddNew otherwise.
                    Dim flagWhenfind As Boolean = False
                    For Each row As DataRow In DT_EmpWorkVar.Rows
                        If CDate(row.Item("EmpWork_Date")) = CDate(CellDate) And row.Item("EmpWork_EmpID") = ViewNodeEmpID Then
                            flagWhenfind = True
                            Exit For
                        End If
                    Next

                    If Not flagWhenfind Then
                        ' When the cell shows a holiday or leave name, no day has that name, so
                        ' ReturnDayID returns "U0" and that value is stored.
                        If Not QueryEmpScheduleVar.AddNew(ViewNodeEmpID, CDate(CellDate), ReturnDayID(CellDayName, True)) Then
                            MessageBox.Show(LangText("Operation failed, please try again."), _
                            LangText("Warning"), _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ' A failure jumps past the success message but still rebuilds the
                            ' calendar.
                            GoTo RefreshCalendar
                        End If
                    Else
                        If Not QueryEmpScheduleVar.Update(ViewNodeEmpID, CDate(CellDate), ReturnDayID(CellDayName, True)) Then
                            MessageBox.Show(LangText("Operation failed, please try again."), _
                            LangText("Warning"), _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            GoTo RefreshCalendar
                        End If
                    End If
                End If
            Next s
        Next i
        MessageBox.Show(LangText("Done successfully."), _
                "", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
RefreshCalendar:
        CreateItemDGVCalendar(ViewNodeEmpID, ViewNodeEmpFixworkID, ViewNodeWorkStyle)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets the selected days to a workday chosen in FormDayTable. Var_DayDialogFlag is True while
    ''' the dialog runs and is reset on every exit path through RefreshCalendar, including cancel.
    ''' On OK, Var_DayID picks the day. Each selected cell is repainted at once, then an override of
    ''' W plus that number is added or updated.
    ''' </summary>
    Private Sub CMT_WE02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMT_WE02.Click
        Var_DayDialogFlag = True
        Dim ItemNum As Integer
        Dim TextStart As Integer
        Dim TextLength As Integer
        Dim CellText As String
        Dim CellDate As String
        Dim CellSeparator As String

        '<<<<< Request EmployeeWorkTable จากฐานข้อมูลใน Table ALL_EmployeeWorkTableVar
        Dim strWhere As String = "WHERE EmpWork_Date BETWEEN Cdate('" & DTP_FindStart.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') "
        strWhere &= "And Cdate('" & DTP_FindStop.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') ORDER BY EmpWork_Date ASC"
        QuerySelectCommand.GetTable("*", "ALL_EmployeeWorkTableVar", strWhere, DT_EmpWorkVar, DT_EmpWorkVarFlag)

        Dim DayTableForm As New FormDayTable
        If DayTableForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Repaints the form after the dialog closes and before the long update loop starts.
            Me.Refresh()
            Me.Cursor = Cursors.WaitCursor
            ItemNum = DGVCalendar.Rows.Count
            For i = 0 To ItemNum - 1 Step 1
                For s = 1 To 7 Step 1
                    If DGVCalendar.Item(s, i).Selected = True And DGVCalendar.Item(s, i).Value <> "" Then
                        CellText = DGVCalendar.Item(s, i).Value
                        TextStart = CellText.IndexOf("> ") + 3
                        TextLength = CellText.Length - TextStart + 1
                        CellDate = Mid(CellText, 1, 10)
                        CellSeparator = vbNewLine & "---------------" & vbNewLine & "> "
                        Dim CellDayName As String = Mid(CellText, TextStart, TextLength)
                        '<<<<< เปลี่ยน DayID ให้เป็น ID ปลายทางทั้งชื่อ และ ค่าตัวเลข DayID
                        CellDayName = ReturnDayName(Var_DayID, NowForecolor, NowBackColor)
                        ' The ID written below is found again from this name, so when two days
                        ' share a name the first one's number is stored.
                        DGVCalendar.Item(s, i).Value = CellDate & CellSeparator & CellDayName
                        DGVCalendar.Item(s, i).Style.ForeColor = NowForecolor
                        DGVCalendar.Item(s, i).Style.BackColor = NowBackColor

                        Dim flagWhenfind As Boolean = False
                        For Each row As DataRow In DT_EmpWorkVar.Rows
                            If CDate(row.Item("EmpWork_Date")) = CDate(CellDate) And row.Item("EmpWork_EmpID") = ViewNodeEmpID Then
                                flagWhenfind = True
                                Exit For
                            End If
                        Next
                        If Not flagWhenfind Then
                            If Not QueryEmpScheduleVar.AddNew(ViewNodeEmpID, CDate(CellDate), ReturnDayID(CellDayName, False)) Then
                                MessageBox.Show(LangText("Operation failed, please try again."), _
                                LangText("Warning"), _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                GoTo RefreshCalendar
                            End If
                        Else
                            If Not QueryEmpScheduleVar.Update(ViewNodeEmpID, CDate(CellDate), ReturnDayID(CellDayName, False)) Then
                                MessageBox.Show(LangText("Operation failed, please try again."), _
                                LangText("Warning"), _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                GoTo RefreshCalendar
                            End If
                        End If
                    End If
                Next s
            Next i
            MessageBox.Show(LangText("Done successfully."), _
                    "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
RefreshCalendar:
        Var_DayDialogFlag = False
        CreateItemDGVCalendar(ViewNodeEmpID, ViewNodeEmpFixworkID, ViewNodeWorkStyle)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Removes this employee's overrides on the selected dates, so the template day shows again
    ''' after the rebuild. Cells that have no override are left alone.
    ''' </summary>
    Private Sub CMT_WE03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMT_WE03.Click
        Me.Cursor = Cursors.WaitCursor
        Dim ItemNum As Integer = DGVCalendar.Rows.Count
        Dim TextStart As Integer
        Dim TextLength As Integer
        Dim CellText As String
        Dim CellDate As String
        Dim CellSeparator As String

        '<<<<< Request EmployeeWorkTable จากฐานข้อมูลใน Table ALL_EmployeeWorkTableVar
        Dim strWhere As String = "WHERE EmpWork_Date BETWEEN Cdate('" & DTP_FindStart.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') "
        strWhere &= "And Cdate('" & DTP_FindStop.Value.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "') ORDER BY EmpWork_Date ASC"
        QuerySelectCommand.GetTable("*", "ALL_EmployeeWorkTableVar", strWhere, DT_EmpWorkVar, DT_EmpWorkVarFlag)

        For i = 0 To ItemNum - 1 Step 1
            For s = 1 To 7 Step 1
                If DGVCalendar.Item(s, i).Selected = True And DGVCalendar.Item(s, i).Value <> "" Then
                    CellText = DGVCalendar.Item(s, i).Value
                    TextStart = CellText.IndexOf("> ") + 3
                    TextLength = CellText.Length - TextStart + 1
                    CellDate = Mid(CellText, 1, 10)
                    CellSeparator = vbNewLine & "---------------" & vbNewLine & "> "
                    Dim CellDayName As String = Mid(CellText, TextStart, TextLength)
                    For Each row As DataRow In DT_EmpWorkVar.Rows
                        If CDate(row.Item("EmpWork_Date")) = CDate(CellDate) And row.Item("EmpWork_EmpID") = ViewNodeEmpID Then
                            ' Delete is called once for each matching override row of this
                            ' employee on that date.
                            If Not QueryEmpScheduleVar.Delete(ViewNodeEmpID, CDate(CellDate)) Then
                                MessageBox.Show(LangText("Operation failed, please try again."), _
                                LangText("Warning"), _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                GoTo RefreshCalendar
                            End If
                        End If
                    Next

                End If
            Next s
        Next i
        MessageBox.Show(LangText("Done successfully."), _
                "", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
RefreshCalendar:
        CreateItemDGVCalendar(ViewNodeEmpID, ViewNodeEmpFixworkID, ViewNodeWorkStyle)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Holiday toggle. The menu text, not HolidayShowSelect, decides the direction, so LangText
    ''' must return the same string each time for the comparison to match. The calendar is redrawn
    ''' at once for the stored employee.
    ''' </summary>
    Private Sub CMT_WE04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMT_WE04.Click
        If CMT_WE04.Text = LangText("Show holidays") Then
            CMT_WE04.Text = LangText("Do not show holidays")
            HolidayShowSelect = True
            CreateItemDGVCalendar(ViewNodeEmpID, ViewNodeEmpFixworkID, ViewNodeWorkStyle)
        Else
            CMT_WE04.Text = LangText("Show holidays")
            HolidayShowSelect = False
            CreateItemDGVCalendar(ViewNodeEmpID, ViewNodeEmpFixworkID, ViewNodeWorkStyle)
        End If
    End Sub

    ''' <summary>
    ''' The same toggle for leave, driving LeaveShowSelect.
    ''' </summary>
    Private Sub CMT_WE05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMT_WE05.Click
        If CMT_WE05.Text = LangText("Show leave") Then
            CMT_WE05.Text = LangText("Do not show leave")
            LeaveShowSelect = True
            CreateItemDGVCalendar(ViewNodeEmpID, ViewNodeEmpFixworkID, ViewNodeWorkStyle)
        Else
            CMT_WE05.Text = LangText("Show leave")
            LeaveShowSelect = False
            CreateItemDGVCalendar(ViewNodeEmpID, ViewNodeEmpFixworkID, ViewNodeWorkStyle)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Right-click opens the work-table menu for the list.
    ''' </summary>
    Private Sub ListViewEmpSchedule_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewEmpSchedule.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            CMS_WorkTable.Show(ListViewEmpSchedule, e.X, e.Y) 'Popup menu
        End If
    End Sub

    ''' <summary>
    ''' Opens the calendar of the first selected list employee. It looks up the employee by name,
    ''' then the fixed assignment and the work style, as the tree's employee branch does.
    ''' </summary>
    Private Sub ListViewEmpSchedule_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewEmpSchedule.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            DGVCalendar.Rows.Clear()

            For i = 0 To ListViewEmpSchedule.Items.Count - 1 Step 1
                If ListViewEmpSchedule.Items(i).Selected Then
                    ' Overwrites NowNodeText while NowNodeTag keeps the tree node's tag, so a
                    ' later RefreshListViewSchedule searches for this employee name under that
                    ' tag. With nothing selected, the previous text stays.
                    NowNodeText = ListViewEmpSchedule.Items(i).SubItems(2).Text
                    Exit For
                End If
            Next

            For Each ViewEmpList As DataRow In DT_EmpTable.Rows
                If ViewEmpList.Item("Emp_Name") = NowNodeText Then
                    ViewNodeEmpID = ViewEmpList.Item("Emp_ID")
                    ViewNodeEmpName = ViewEmpList.Item("Emp_Name")

                    ViewNodeEmpFixID = 0
                    ViewNodeEmpFixworkID = 0
                    ' As in RefreshListViewSchedule, the last matching assignment row wins.
                    For Each ViewEmpWorkFix As DataRow In DT_EmpWorkFix.Rows
                        If CInt(ViewEmpWorkFix.Item("EmpWork_EmpID")) = ViewNodeEmpID Then
                            ViewNodeEmpFixID = ViewEmpWorkFix.Item("EmpWork_ID")
                            ViewNodeEmpFixworkID = ViewEmpWorkFix.Item("EmpWork_WorkID")
                        End If
                    Next
                    Exit For
                End If
            Next

            ' With no assignment or an unknown work ID, the grid stays cleared and the tab does
            ' not change.
            For Each row As DataRow In DT_Work.Rows
                If row.Item("Work_ID") = ViewNodeEmpFixworkID Then
                    ViewNodeWorkStyle = row.Item("Work_style")
                    CreateItemDGVCalendar(ViewNodeEmpID, ViewNodeEmpFixworkID, ViewNodeWorkStyle)
                    Me.TabControl1.SelectedTab = Me.TabPage2
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the template editor modally through the form's default instance.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        FormScheduleTemplate.ShowDialog()
    End Sub

End Class
