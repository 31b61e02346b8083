' Lets the user pick employees from the program's database and send them to fingerprint machines
' that are connected. On load it copies the connected rows of the shared connection grid into
' dgvConnected, builds the company and department tree, and fills dgvDbUser with one row per
' employee under the selected tree node. Each row shows that employee's fingerprint count and
' password and card flags. Selecting a node or calling Reload runs RefreshListViewSchedule, which
' queries the fingerprint table again, rebuilds the grid and uses GetShowEmployeeWork to walk
' sub-departments. The upload button hands the device grid, the employee grid and the chosen
' upload mode to SytaToFpDevice.DeviceUser.SetUserInfo, and a single ticked device can have its
' stored users listed in dgvViewMcUser.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.IO.File
Imports System.IO.Directory
Public Class FormUserPc2Mc
    ''' <summary>
    ''' Company and department tables read by the tree builder and by every refresh. Both start as
    ''' Nothing, so they must hold rows before a refresh walks them; otherwise the refresh's Catch
    ''' shows the resulting exception.
    ''' </summary>
    Dim DT_EmpComTable As DataTable = Nothing
    Dim DT_EmpDeptTable As DataTable = Nothing
    ''' <summary>
    ''' Employee rows loaded by Reload in Emp_McId order, so employees of one department appear in
    ''' that order in dgvDbUser.
    ''' </summary>
    Dim DT_EmpTable As DataTable = Nothing
    ''' <summary>
    ''' Fingerprint records queried from ALL_EmployeeTemp at the start of each refresh, so the
    ''' counts follow the current table. The two flags go along with each GetTable call.
    ''' </summary>
    Dim DT_FpTable As DataTable = Nothing
    Dim DT_FpTableFlag As Boolean
    Dim DT_EmpTableFlag As Boolean

    Dim DeviceTypeFp As String = ""
    ''' <summary>
    ''' Tag and text of the selected tree node. The tag picks which table the refresh searches (0
    ''' company, 1 department, 2 employee), and the text is matched against that table's name
    ''' column, so of two entries sharing a name the first one found wins.
    ''' </summary>
    Dim NowNodeTag As Integer
    Dim NowNodeText As String

    ''' <summary>
    ''' Values for the company, department and employee being processed. The loops overwrite them
    ''' row by row, and GetShowEmployeeWork reads ViewNodeDepID back for its recursive call, so they
    ''' hold meaning just inside the current pass.
    ''' </summary>
    Dim ViewNodeComID As Integer
    Dim ViewNodeDepID As Integer
    Dim ViewNodeDepName As String
    Dim ViewNodeDepParent As Integer
    Dim ViewNodeEmpID As Integer
    Dim ViewNodeEmpName As String

    ''' <summary>
    ''' Per-employee indicators shared by both fill methods and reset to 0 before each employee.
    ''' FpCount is a count of matching fingerprint records, while PwCount and CrCount act as 0 or 1
    ''' flags.
    ''' </summary>
    Dim FpCount As Integer = 0
    Dim PwCount As Integer = 0
    Dim CrCount As Integer = 0

    ''' <summary>
    ''' On close, brings back the first FormDeviceConnection found among FormMain's MDI children by
    ''' reattaching it to FormMain and showing it on top. If none is open, nothing happens.
    ''' </summary>
    Private Sub FormUserPc2Mc_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '---แสดงหน้าแม่
        For Each f As Form In FormMain.MdiChildren
            If TypeOf (f) Is FormDeviceConnection Then
                f.MdiParent = FormMain
                f.BringToFront()
                f.Show()
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' The steps run in order because later steps read earlier results: connected devices are
    ''' copied, the tree is built, Reload loads employees, and the first root node is chosen before
    ''' the grid is filled again, since the refresh reads NowNodeTag and NowNodeText.
    ''' </summary>
    Private Sub FormUserPc2Mc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----Clear Data Grid-----
        dgvViewMcUser.Rows.Clear()
        dgvConnected.Rows.Clear()
        dgvViewMcUser.Visible = False
        '-----Add  Connected Into DGV-----
        Dim row As DataGridViewRow
        ' Copies a device only when its status cell equals the translated word for Connected, so
        ' the status must be written through the same LangText lookup.
        For Each row In Var_Grobal.Var_DGVConnection.Rows
            If row.Cells("DeviceStatus").Value = LangText("Connected") Then
                ' Four elements, one per dgvConnected column in order: an unticked tick box, then
                ' name, series and ID.
                Dim ObjectArray(3) As Object
                ObjectArray(0) = False
                ObjectArray(1) = row.Cells("DeviceName").Value
                ObjectArray(2) = row.Cells("DeviceSeries").Value
                ObjectArray(3) = row.Cells("DeviceID").Value
                dgvConnected.Rows.Add(ObjectArray)
            End If
        Next
        '===============
        TreeViewDepart.Nodes.Clear()
        ' Builds the tree from the company and department tables; ExpandAll then shows every level
        ' at start.
        CreateTreeView3Tag(TreeViewDepart, DT_EmpComTable, DT_EmpDeptTable)
        TreeViewDepart.Refresh()
        TreeViewDepart.ExpandAll()
        '-----
        Reload()
        ' Reload has already refreshed once with NowNodeTag at its Integer default of 0. This
        ' picks the first root node, and the refresh below repaints the grid for it. A tag that
        ' cannot convert to Integer is swallowed and leaves the earlier values in place.
        If TreeViewDepart.Nodes.Count > 0 Then
            Try
                NowNodeTag = TreeViewDepart.Nodes(0).Tag
                NowNodeText = TreeViewDepart.Nodes(0).Text
            Catch ex As Exception

            End Try
        End If
        '-----Clear Employee At ListView-----
        RefreshListViewSchedule("")

        '=============== ภาษา =>
        lbltext.Text = LangText("Status :")
        ' The status starts at Ready; the upload button switches it to Uploading.
        LblStatusPrefix.Text = LangText("Ready")
        '---PopupMenu---
        TSMI_DvSelectAll.Text = LangText("Select all")
        TSMI_DvUnSelectAll.Text = LangText("Unselect all")
        TSMI_DvViewUser.Text = LangText("View user")
        TSMI_McUserHide.Text = LangText("Close table")
        PcUserMcSN.HeaderText = LangText("Mc ID")
        DataGridViewTextBoxColumn2.HeaderText = LangText("Mc name")
        DataGridViewTextBoxColumn3.HeaderText = LangText("Fp")
        DataGridViewTextBoxColumn4.HeaderText = LangText("Pw")
        DataGridViewTextBoxColumn5.HeaderText = LangText("Cr")
        UserSN.HeaderText = LangText("Mc ID")
        UserName.HeaderText = LangText("Mc name")
        McName.HeaderText = LangText("Device name")
        McType.HeaderText = LangText("Device model")
        UserFp.HeaderText = LangText("Fp")
        UserPw.HeaderText = LangText("Pw")
        UserCr.HeaderText = LangText("Cr")
        Label1.Text = LangText("User data in a database program")
        CheckBoxUserAll.Text = LangText("User and fingerprints")
        CB_FilterDBUser.Text = LangText("Show only users with information")
        CheckBoxUserOnly.Text = LangText("Only users")
        Label5.Text = LangText("Data users in the machine")
        btnUpLoadMcUser.Text = LangText("Upload data")
        TSMI_3ViewDeptExpand.Text = LangText("Expand group")
        TSMI_3ViewExpandAll.Text = LangText("Expand all")
        TSMI_3ViewCollapseAll.Text = LangText("Collapse all")
        ' Builds the window title from three translated pieces; untranslated, it reads "User
        ' manage Computer >> Machine".
        Me.Text = LangText("User manage") & " " & LangText("Computer") & " >> " & LangText("Machine")
        '================
        PgStatus.Visible = False
        LblStatusSuffix.Text = ""
    End Sub
    '-----Reload DB-----
    Sub Reload()
        '-----Query tb Emp-----
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER By Emp_McId ASC", DT_EmpTable, DT_EmpTableFlag)
        ' Refills the grid right after the employee query so dgvDbUser matches the new table. The
        ' refresh also queries the fingerprint table again.
        RefreshListViewSchedule("")
    End Sub
    '-----Clear Employee At RefreshListViewSchedule-----
    Private Sub RefreshListViewSchedule(ByVal FpDeviceType As String)
        '-----Query tb Emp Temp/FP-----
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeTemp", "", DT_FpTable, DT_FpTableFlag)
        '-----
        dgvDbUser.Rows.Clear()

        ' Three branches fill dgvDbUser for the selected node, and the parameter limits which
        ' fingerprint types are counted, with an empty string meaning every type. A failed
        ' conversion or missing column stops the fill and shows its message. Any tag other than 0,
        ' 1 or 2 exits with the grid left empty.
        Try
            ' Company node: each department whose Company_ID equals the company's ID adds its own
            ' employees. No recursive walk happens here, so an employee appears when their
            ' department row carries that company ID.
            If NowNodeTag = "0" Then
                For Each row As DataRow In DT_EmpComTable.Rows
                    ' Matched by Company_Name; the Exit For after the inner loops stops at the
                    ' first company with this name.
                    If row("Company_Name") = NowNodeText Then
                        ViewNodeComID = row("Company_ID")
                        For Each row2 As DataRow In DT_EmpDeptTable.Rows
                            ' CInt makes the ID comparison numeric whatever type the column holds.
                            If CInt(row2("Company_ID")) = ViewNodeComID Then
                                ViewNodeDepID = row2("Depart_ID")
                                ViewNodeDepName = row2("Depart_Name")
                                '-----
                                For Each row3 As DataRow In DT_EmpTable.Rows
                                    ' Employees are tied to a department by Emp_Department. An
                                    ' employee whose department is not under the matched company
                                    ' does not appear.
                                    If CInt(row3("Emp_Department")) = ViewNodeDepID Then
                                        ViewNodeEmpID = row3("Emp_ID")
                                        ViewNodeEmpName = row3("Emp_Name")
                                        '-----นับข้อมูล FP Backup หรือเท่ากับ -1 =ว่าง =ห้ามนับ
                                        FpCount = 0
                                        PwCount = 0
                                        CrCount = 0

                                        ' The decrypted password must parse as an integer, and -1
                                        ' means the employee has none. A value CInt cannot parse
                                        ' throws, the outer Catch shows its message, and the grid
                                        ' keeps only the rows added before that employee.
                                        If CInt(SytaToCrypt.StringCrypt.RDeCrypt(row3("Emp_Password"))) <> -1 Then  '<--- ห้ามไม่เข้าใจเรื่อง Pw ถ้ามีค่าเข้า = 0 แล้วถ้าไม่เข้าลงมาข้างล่างค่าจะเปลี่ยนเป็น 1
                                            PwCount = 1
                                        End If
                                        ' A card number above 0 sets the card flag; 0 or a
                                        ' negative value leaves it at 0.
                                        If CInt(row3("Emp_CardID")) > 0 Then
                                            CrCount = 1
                                        End If
                                        '----------
                                        For Each row4 As DataRow In DT_FpTable.Rows
                                            ' Fingerprint rows are linked to the employee through
                                            ' ObjEmp_Emp_ID, and the whole fingerprint table is
                                            ' scanned once per employee.
                                            If row3("Emp_ID") = row4("ObjEmp_Emp_ID") Then
                                                If FpDeviceType = row4("ObjEmp_Type") Then
                                                    If CInt(row4("ObjEmp_BackupNo")) < 10 Then
                                                        FpCount = FpCount + 1
                                                    End If
                                                Else '<---เท่ากับ= All Type
                                                    If FpDeviceType = "" Then '<----Device All Type
                                                        If CInt(row4("ObjEmp_BackupNo")) < 10 Then
                                                            FpCount = FpCount + 1
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                        '----------
                                        If CB_FilterDBUser.Checked = True Then  '<-----คลิก
                                            ' With the filter box ticked, an employee with no
                                            ' fingerprint, no password and no card is skipped.
                                            ' Continue For moves to the next employee row, not the
                                            ' next department.
                                            If FpCount = 0 And PwCount = 0 And CrCount = 0 Then
                                                Continue For
                                            Else
                                                ' The row is built cell by cell, so the order of
                                                ' Cells.Add must match dgvDbUser's columns: tick,
                                                ' machine ID, display name, fingerprint count,
                                                ' password, card. The sort handler relies on column
                                                ' 1 being the machine ID. The same layout is
                                                ' repeated in eight places across both fill methods,
                                                ' and a change to it must be made in each copy.
                                                Dim dggvProduceRow As DataGridViewRow = New DataGridViewRow()
                                                '-----
                                                Dim PcUserTickalert As New DataGridViewCheckBoxCell
                                                Dim dgvPcUserMcSN As New DataGridViewTextBoxCell
                                                Dim dgvPcUserMcName As New DataGridViewTextBoxCell
                                                Dim dgvPcUserFp As New DataGridViewTextBoxCell
                                                Dim dgvPcUserPw As New DataGridViewCheckBoxCell
                                                Dim dgvPcUserCr As New DataGridViewCheckBoxCell
                                                '-----                                        
                                                PcUserTickalert.Value = False
                                                ' ToString turns a DBNull machine ID or name into an
                                                ' empty string instead of throwing.
                                                dgvPcUserMcSN.Value = row3("Emp_McId").ToString
                                                dgvPcUserMcName.Value = row3("Emp_ShowName").ToString
                                                ' The count is shown as a number, for example 2. The
                                                ' password and card flags go through IntToBoolean to
                                                ' suit their check box cells.
                                                dgvPcUserFp.Value = FpCount
                                                dgvPcUserPw.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                                dgvPcUserCr.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)
                                                '-----------------
                                                dggvProduceRow.Cells.Add(PcUserTickalert)
                                                dggvProduceRow.Cells.Add(dgvPcUserMcSN)
                                                dggvProduceRow.Cells.Add(dgvPcUserMcName)
                                                dggvProduceRow.Cells.Add(dgvPcUserFp)
                                                dggvProduceRow.Cells.Add(dgvPcUserPw)
                                                dggvProduceRow.Cells.Add(dgvPcUserCr)
                                                '-----
                                                If CInt(row3("Emp_Privilege")) <> 0 Then
                                                    ' Indices 3 to 5 are the fingerprint, password and
                                                    ' card cells added above. A non-zero Emp_Privilege
                                                    ' colours them yellow to mark that employee.
                                                    dggvProduceRow.Cells(3).Style.BackColor = Color.Yellow
                                                    dggvProduceRow.Cells(4).Style.BackColor = Color.Yellow
                                                    dggvProduceRow.Cells(5).Style.BackColor = Color.Yellow
                                                End If
                                                ' Rows.Add appends, so the grid follows department
                                                ' order, then employee order within each department.
                                                dgvDbUser.Rows.Add(dggvProduceRow)
                                            End If
                                        Else
                                            ' Unfiltered path: the same row layout, added for
                                            ' every employee whatever the counts.
                                            Dim dggvProduceRow As DataGridViewRow = New DataGridViewRow()
                                            '-----
                                            Dim PcUserTickalert As New DataGridViewCheckBoxCell
                                            Dim dgvPcUserMcSN As New DataGridViewTextBoxCell
                                            Dim dgvPcUserMcName As New DataGridViewTextBoxCell
                                            Dim dgvPcUserFp As New DataGridViewTextBoxCell
                                            Dim dgvPcUserPw As New DataGridViewCheckBoxCell
                                            Dim dgvPcUserCr As New DataGridViewCheckBoxCell
                                            '-----                                        
                                            PcUserTickalert.Value = False
                                            dgvPcUserMcSN.Value = row3("Emp_McId").ToString
                                            dgvPcUserMcName.Value = row3("Emp_ShowName").ToString
                                            dgvPcUserFp.Value = FpCount
                                            dgvPcUserPw.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                            dgvPcUserCr.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)
                                            '-----------------
                                            dggvProduceRow.Cells.Add(PcUserTickalert)
                                            dggvProduceRow.Cells.Add(dgvPcUserMcSN)
                                            dggvProduceRow.Cells.Add(dgvPcUserMcName)
                                            dggvProduceRow.Cells.Add(dgvPcUserFp)
                                            dggvProduceRow.Cells.Add(dgvPcUserPw)
                                            dggvProduceRow.Cells.Add(dgvPcUserCr)
                                            '-----
                                            If CInt(row3("Emp_Privilege")) <> 0 Then
                                                dggvProduceRow.Cells(3).Style.BackColor = Color.Yellow
                                                dggvProduceRow.Cells(4).Style.BackColor = Color.Yellow
                                                dggvProduceRow.Cells(5).Style.BackColor = Color.Yellow
                                            End If
                                            dgvDbUser.Rows.Add(dggvProduceRow)
                                        End If
                                    End If
                                Next
                            End If
                        Next
                        ' Stops after the first company whose name matched.
                        Exit For
                    End If
                Next
            ElseIf NowNodeTag = "1" Then
                ' Department node: the matched department's own employees are added first, then
                ' GetShowEmployeeWork appends the employees of its sub-departments, so parents are
                ' listed before children.
                For Each row As DataRow In DT_EmpDeptTable.Rows
                    ' Matched by Depart_Name alone, so the first department row with the node's
                    ' text is used even when another company has one with the same name.
                    If row("Depart_Name") = NowNodeText Then
                        ViewNodeDepID = row("Depart_ID")
                        ViewNodeDepName = row("Depart_Name")
                        ViewNodeDepParent = row("Depart_parent")
                        For Each row2 As DataRow In DT_EmpTable.Rows
                            If CInt(row2("Emp_Department")) = ViewNodeDepID Then
                                ViewNodeEmpID = row2("Emp_ID")
                                ViewNodeEmpName = row2("Emp_Name")
                                '-----นับข้อมูล FP Backup หรือเท่ากับ -1 =ว่าง =ห้ามนับ
                                FpCount = 0
                                PwCount = 0
                                CrCount = 0

                                If CInt(SytaToCrypt.StringCrypt.RDeCrypt(row2("Emp_Password"))) <> -1 Then  '<--- ห้ามไม่เข้าใจเรื่อง Pw ถ้ามีค่าเข้า = 0 แล้วถ้าไม่เข้าลงมาข้างล่างค่าจะเปลี่ยนเป็น 1
                                    PwCount = 1
                                End If
                                If CInt(row2("Emp_CardID")) > 0 Then
                                    CrCount = 1
                                End If
                                '----------
                                For Each row3 As DataRow In DT_FpTable.Rows
                                    ' Same fingerprint counting rule as in the company branch:
                                    ' backup numbers below 10, and any type when FpDeviceType is
                                    ' empty.
                                    If row2("Emp_ID") = row3("ObjEmp_Emp_ID") Then
                                        If FpDeviceType = row3("ObjEmp_Type") Then
                                            If CInt(row3("ObjEmp_BackupNo")) < 10 Then
                                                FpCount = FpCount + 1
                                            End If
                                        Else '<---เท่ากับ= All Type
                                            If FpDeviceType = "" Then '<----Device All Type
                                                If CInt(row3("ObjEmp_BackupNo")) < 10 Then
                                                    FpCount = FpCount + 1
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                                '----------
                                If CB_FilterDBUser.Checked = True Then
                                    If FpCount = 0 And PwCount = 0 And CrCount = 0 Then
                                        ' Skips to the next employee of this department.
                                        Continue For
                                    Else
                                        Dim dggvProduceRow As DataGridViewRow = New DataGridViewRow()
                                        '-----
                                        Dim PcUserTickalert As New DataGridViewCheckBoxCell
                                        Dim dgvPcUserMcSN As New DataGridViewTextBoxCell
                                        Dim dgvPcUserMcName As New DataGridViewTextBoxCell
                                        Dim dgvPcUserFp As New DataGridViewTextBoxCell
                                        Dim dgvPcUserPw As New DataGridViewCheckBoxCell
                                        Dim dgvPcUserCr As New DataGridViewCheckBoxCell
                                        '-----                                        
                                        PcUserTickalert.Value = False
                                        dgvPcUserMcSN.Value = row2("Emp_McId").ToString
                                        dgvPcUserMcName.Value = row2("Emp_ShowName").ToString
                                        dgvPcUserFp.Value = FpCount
                                        dgvPcUserPw.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                        dgvPcUserCr.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)
                                        '-----------------
                                        dggvProduceRow.Cells.Add(PcUserTickalert)
                                        dggvProduceRow.Cells.Add(dgvPcUserMcSN)
                                        dggvProduceRow.Cells.Add(dgvPcUserMcName)
                                        dggvProduceRow.Cells.Add(dgvPcUserFp)
                                        dggvProduceRow.Cells.Add(dgvPcUserPw)
                                        dggvProduceRow.Cells.Add(dgvPcUserCr)
                                        '-----
                                        If CInt(row2("Emp_Privilege")) <> 0 Then
                                            dggvProduceRow.Cells(3).Style.BackColor = Color.Yellow
                                            dggvProduceRow.Cells(4).Style.BackColor = Color.Yellow
                                            dggvProduceRow.Cells(5).Style.BackColor = Color.Yellow
                                        End If
                                        dgvDbUser.Rows.Add(dggvProduceRow)
                                    End If
                                Else
                                    Dim dggvProduceRow As DataGridViewRow = New DataGridViewRow()
                                    '-----
                                    Dim PcUserTickalert As New DataGridViewCheckBoxCell
                                    Dim dgvPcUserMcSN As New DataGridViewTextBoxCell
                                    Dim dgvPcUserMcName As New DataGridViewTextBoxCell
                                    Dim dgvPcUserFp As New DataGridViewTextBoxCell
                                    Dim dgvPcUserPw As New DataGridViewCheckBoxCell
                                    Dim dgvPcUserCr As New DataGridViewCheckBoxCell
                                    '-----                                        
                                    PcUserTickalert.Value = False
                                    dgvPcUserMcSN.Value = row2("Emp_McId").ToString
                                    dgvPcUserMcName.Value = row2("Emp_ShowName").ToString
                                    dgvPcUserFp.Value = FpCount
                                    dgvPcUserPw.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                    dgvPcUserCr.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)
                                    '-----------------
                                    dggvProduceRow.Cells.Add(PcUserTickalert)
                                    dggvProduceRow.Cells.Add(dgvPcUserMcSN)
                                    dggvProduceRow.Cells.Add(dgvPcUserMcName)
                                    dggvProduceRow.Cells.Add(dgvPcUserFp)
                                    dggvProduceRow.Cells.Add(dgvPcUserPw)
                                    dggvProduceRow.Cells.Add(dgvPcUserCr)
                                    '-----
                                    If CInt(row2("Emp_Privilege")) <> 0 Then
                                        dggvProduceRow.Cells(3).Style.BackColor = Color.Yellow
                                        dggvProduceRow.Cells(4).Style.BackColor = Color.Yellow
                                        dggvProduceRow.Cells(5).Style.BackColor = Color.Yellow
                                    End If
                                    dgvDbUser.Rows.Add(dggvProduceRow)
                                End If
                            End If
                        Next
                        ' ViewNodeDepID still holds the matched department's ID here because the
                        ' employee loop above does not change it. The recursive walk overwrites it
                        ' afterwards.
                        GetShowEmployeeWork(ViewNodeDepID, FpDeviceType)
                        ' Only the first department with this name is walked.
                        Exit For
                    End If
                Next
            ElseIf NowNodeTag = "2" Then
                ' Employee node: the first employee whose Emp_Name equals the node text becomes a
                ' single row, and the method returns.
                For Each row As DataRow In DT_EmpTable.Rows
                    If row("Emp_Name") = NowNodeText Then
                        ViewNodeEmpID = row("Emp_ID")
                        ViewNodeEmpName = row("Emp_Name")
                        '----
                        For Each row3 As DataRow In DT_EmpDeptTable.Rows
                            ' Looks up the department name. The loop does not stop at a match, so
                            ' if several department rows share the ID, the last one wins.
                            If CInt(row("Emp_Department")) = CInt(row3("Depart_ID")) Then
                                ViewNodeDepName = row3("Depart_Name")
                            End If
                        Next
                        '-----นับข้อมูล FP Backup หรือเท่ากับ -1 =ว่าง =ห้ามนับ
                        FpCount = 0
                        PwCount = 0
                        CrCount = 0

                        ' Same password rule as the other branches: a decrypted value other than
                        ' -1 counts as having a password.
                        If CInt(SytaToCrypt.StringCrypt.RDeCrypt(row("Emp_Password"))) <> -1 Then  '<--- ห้ามไม่เข้าใจเรื่อง Pw ถ้ามีค่าเข้า = 0 แล้วถ้าไม่เข้าลงมาข้างล่างค่าจะเปลี่ยนเป็น 1
                            PwCount = 1
                        End If
                        If CInt(row("Emp_CardID")) > 0 Then
                            CrCount = 1
                        End If
                        '----------
                        For Each row2 As DataRow In DT_FpTable.Rows
                            ' Counts this employee's fingerprints with the same backup-number and
                            ' type rule.
                            If row("Emp_ID") = row2("ObjEmp_Emp_ID") Then
                                If FpDeviceType = row2("ObjEmp_Type") Then
                                    If CInt(row2("ObjEmp_BackupNo")) < 10 Then
                                        FpCount = FpCount + 1
                                    End If
                                Else '<---เท่ากับ= All Type
                                    If FpDeviceType = "" Then '<----Device All Type
                                        If CInt(row2("ObjEmp_BackupNo")) < 10 Then
                                            FpCount = FpCount + 1
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        '----------
                        If CB_FilterDBUser.Checked = True Then
                            ' With the filter on and nothing recorded, the method returns and the
                            ' grid stays empty for this employee node.
                            If FpCount = 0 And PwCount = 0 And CrCount = 0 Then
                                Exit Sub
                            Else
                                Dim dggvProduceRow As DataGridViewRow = New DataGridViewRow()
                                '-----
                                Dim PcUserTickalert As New DataGridViewCheckBoxCell
                                Dim dgvPcUserMcSN As New DataGridViewTextBoxCell
                                Dim dgvPcUserMcName As New DataGridViewTextBoxCell
                                Dim dgvPcUserFp As New DataGridViewTextBoxCell
                                Dim dgvPcUserPw As New DataGridViewCheckBoxCell
                                Dim dgvPcUserCr As New DataGridViewCheckBoxCell
                                '-----                                        
                                PcUserTickalert.Value = False
                                dgvPcUserMcSN.Value = row("Emp_McId").ToString
                                dgvPcUserMcName.Value = row("Emp_ShowName").ToString
                                dgvPcUserFp.Value = FpCount
                                dgvPcUserPw.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                dgvPcUserCr.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)
                                '-----------------
                                dggvProduceRow.Cells.Add(PcUserTickalert)
                                dggvProduceRow.Cells.Add(dgvPcUserMcSN)
                                dggvProduceRow.Cells.Add(dgvPcUserMcName)
                                dggvProduceRow.Cells.Add(dgvPcUserFp)
                                dggvProduceRow.Cells.Add(dgvPcUserPw)
                                dggvProduceRow.Cells.Add(dgvPcUserCr)
                                '-----
                                If CInt(row("Emp_Privilege")) <> 0 Then
                                    dggvProduceRow.Cells(3).Style.BackColor = Color.Yellow
                                    dggvProduceRow.Cells(4).Style.BackColor = Color.Yellow
                                    dggvProduceRow.Cells(5).Style.BackColor = Color.Yellow
                                End If
                                dgvDbUser.Rows.Add(dggvProduceRow)
                                ' Returns after the one row, so later employees with the same name
                                ' are not added.
                                Exit Sub
                            End If
                        Else
                            Dim dggvProduceRow As DataGridViewRow = New DataGridViewRow()
                            '-----
                            Dim PcUserTickalert As New DataGridViewCheckBoxCell
                            Dim dgvPcUserMcSN As New DataGridViewTextBoxCell
                            Dim dgvPcUserMcName As New DataGridViewTextBoxCell
                            Dim dgvPcUserFp As New DataGridViewTextBoxCell
                            Dim dgvPcUserPw As New DataGridViewCheckBoxCell
                            Dim dgvPcUserCr As New DataGridViewCheckBoxCell
                            '-----                                        
                            PcUserTickalert.Value = False
                            dgvPcUserMcSN.Value = row("Emp_McId").ToString
                            dgvPcUserMcName.Value = row("Emp_ShowName").ToString
                            dgvPcUserFp.Value = FpCount
                            dgvPcUserPw.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                            dgvPcUserCr.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)
                            '-----------------
                            dggvProduceRow.Cells.Add(PcUserTickalert)
                            dggvProduceRow.Cells.Add(dgvPcUserMcSN)
                            dggvProduceRow.Cells.Add(dgvPcUserMcName)
                            dggvProduceRow.Cells.Add(dgvPcUserFp)
                            dggvProduceRow.Cells.Add(dgvPcUserPw)
                            dggvProduceRow.Cells.Add(dgvPcUserCr)
                            '-----
                            If CInt(row("Emp_Privilege")) <> 0 Then
                                dggvProduceRow.Cells(3).Style.BackColor = Color.Yellow
                                dggvProduceRow.Cells(4).Style.BackColor = Color.Yellow
                                dggvProduceRow.Cells(5).Style.BackColor = Color.Yellow
                            End If
                            dgvDbUser.Rows.Add(dggvProduceRow)
                            ' Returns after the single row, as in the filtered path.
                            Exit Sub
                        End If
                    End If
                Next
            Else
                ' Unknown tag: the grid was already cleared, so it stays empty.
                Exit Sub
            End If
        Catch ex As Exception
            ' Errors here and in GetShowEmployeeWork, which runs inside this Try, show up as a
            ' warning box. Rows added before the failure remain in the grid.
            MessageBox.Show(ex.Message, LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    '-----Get Show Employee Child Depart-----
    Private Sub GetShowEmployeeWork(ByVal departID As Integer, ByVal FpDeviceType As String)
        '-----Get Child Department-----
        For Each row As DataRow In DT_EmpDeptTable.Rows
            ' Depth-first walk. For each department whose Depart_parent equals departID, its
            ' employees are added, then this method recurses on that department's ID. For a parent
            ' with children B and D, where B has child C, the order is B, C, D. The parent links
            ' must form a tree, because a department that is its own ancestor keeps the recursion
            ' going until the stack runs out.
            If row("Depart_parent") = departID Then
                ViewNodeDepID = row("Depart_ID")
                ViewNodeDepName = row("Depart_Name")
                ViewNodeDepParent = row("Depart_parent")
                '-----Get Child Emp-----
                For Each row2 As DataRow In DT_EmpTable.Rows
                    ' The recursive call after this loop reads ViewNodeDepID, which this loop does
                    ' not change. A deeper call overwrites it, but the next child department sets
                    ' it again first.
                    If CInt(row2("Emp_Department")) = ViewNodeDepID Then
                        ViewNodeEmpID = row2("Emp_ID")
                        ViewNodeEmpName = row2("Emp_Name")

                        '-----นับข้อมูล FP Backup หรือเท่ากับ -1 =ว่าง =ห้ามนับ
                        FpCount = 0
                        PwCount = 0
                        CrCount = 0

                        ' Same password rule: a decrypted value other than -1 sets the password
                        ' flag.
                        If CInt(SytaToCrypt.StringCrypt.RDeCrypt(row2("Emp_Password"))) <> -1 Then  '<--- ห้ามไม่เข้าใจเรื่อง Pw ถ้ามีค่าเข้า = 0 แล้วถ้าไม่เข้าลงมาข้างล่างค่าจะเปลี่ยนเป็น 1
                            PwCount = 1
                        End If
                        If CInt(row2("Emp_CardID")) > 0 Then
                            CrCount = 1
                        End If
                        '----------
                        For Each row3 As DataRow In DT_FpTable.Rows
                            ' Same fingerprint counting rule as the refresh: backup numbers below
                            ' 10, and any type when FpDeviceType is empty.
                            If row2("Emp_ID") = row3("ObjEmp_Emp_ID") Then
                                If FpDeviceType = row3("ObjEmp_Type") Then
                                    If CInt(row3("ObjEmp_BackupNo")) < 10 Then
                                        FpCount = FpCount + 1
                                    End If
                                Else '<---เท่ากับ= All Type
                                    If FpDeviceType = "" Then '<----Device All Type
                                        If CInt(row3("ObjEmp_BackupNo")) < 10 Then
                                            FpCount = FpCount + 1
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        '----------
                        If CB_FilterDBUser.Checked = True Then
                            ' With the filter on, an employee with nothing recorded is skipped and
                            ' the next employee of this child department is checked.
                            If FpCount = 0 And PwCount = 0 And CrCount = 0 Then
                                Continue For
                            Else
                                Dim dggvProduceRow As DataGridViewRow = New DataGridViewRow()
                                '-----
                                Dim PcUserTickalert As New DataGridViewCheckBoxCell
                                Dim dgvPcUserMcSN As New DataGridViewTextBoxCell
                                Dim dgvPcUserMcName As New DataGridViewTextBoxCell
                                Dim dgvPcUserFp As New DataGridViewTextBoxCell
                                Dim dgvPcUserPw As New DataGridViewCheckBoxCell
                                Dim dgvPcUserCr As New DataGridViewCheckBoxCell
                                '-----                                        
                                PcUserTickalert.Value = False
                                dgvPcUserMcSN.Value = row2("Emp_McId").ToString
                                dgvPcUserMcName.Value = row2("Emp_ShowName").ToString
                                dgvPcUserFp.Value = FpCount
                                dgvPcUserPw.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                dgvPcUserCr.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)
                                '-----------------
                                dggvProduceRow.Cells.Add(PcUserTickalert)
                                dggvProduceRow.Cells.Add(dgvPcUserMcSN)
                                dggvProduceRow.Cells.Add(dgvPcUserMcName)
                                dggvProduceRow.Cells.Add(dgvPcUserFp)
                                dggvProduceRow.Cells.Add(dgvPcUserPw)
                                dggvProduceRow.Cells.Add(dgvPcUserCr)
                                '-----
                                If CInt(row2("Emp_Privilege")) <> 0 Then
                                    dggvProduceRow.Cells(3).Style.BackColor = Color.Yellow
                                    dggvProduceRow.Cells(4).Style.BackColor = Color.Yellow
                                    dggvProduceRow.Cells(5).Style.BackColor = Color.Yellow
                                End If
                                ' Appended after the rows of the parent department and of earlier
                                ' sibling departments.
                                dgvDbUser.Rows.Add(dggvProduceRow)
                            End If
                        Else
                            Dim dggvProduceRow As DataGridViewRow = New DataGridViewRow()
                            '-----
                            Dim PcUserTickalert As New DataGridViewCheckBoxCell
                            Dim dgvPcUserMcSN As New DataGridViewTextBoxCell
                            Dim dgvPcUserMcName As New DataGridViewTextBoxCell
                            Dim dgvPcUserFp As New DataGridViewTextBoxCell
                            Dim dgvPcUserPw As New DataGridViewCheckBoxCell
                            Dim dgvPcUserCr As New DataGridViewCheckBoxCell
                            '-----                                        
                            PcUserTickalert.Value = False
                            dgvPcUserMcSN.Value = row2("Emp_McId").ToString
                            dgvPcUserMcName.Value = row2("Emp_ShowName").ToString
                            dgvPcUserFp.Value = FpCount
                            dgvPcUserPw.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                            dgvPcUserCr.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)
                            '-----------------
                            dggvProduceRow.Cells.Add(PcUserTickalert)
                            dggvProduceRow.Cells.Add(dgvPcUserMcSN)
                            dggvProduceRow.Cells.Add(dgvPcUserMcName)
                            dggvProduceRow.Cells.Add(dgvPcUserFp)
                            dggvProduceRow.Cells.Add(dgvPcUserPw)
                            dggvProduceRow.Cells.Add(dgvPcUserCr)
                            '-----
                            If CInt(row2("Emp_Privilege")) <> 0 Then
                                dggvProduceRow.Cells(3).Style.BackColor = Color.Yellow
                                dggvProduceRow.Cells(4).Style.BackColor = Color.Yellow
                                dggvProduceRow.Cells(5).Style.BackColor = Color.Yellow
                            End If
                            dgvDbUser.Rows.Add(dggvProduceRow)
                        End If
                    End If
                Next
                '-----Loop for Child Depart-----
                GetShowEmployeeWork(ViewNodeDepID, FpDeviceType)
            End If
        Next
    End Sub
    '================
    '================
    '-----Handles Data GridView Connected Tick "TSMI_McUserHide"-----
    Private Sub TSMI_McUserHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_McUserHide.Click
        ' Hides the machine user grid. Its rows stay until the next view clears them.
        dgvViewMcUser.Visible = False
    End Sub
    '-----Handles Data GridView Connected Tick "TSMI_DvSelectAll"-----
    Private Sub TSMI_DvSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_DvSelectAll.Click
        ' Rows.Count is used as a Boolean: any row makes it True, and an empty grid shows the
        ' warning instead.
        If dgvConnected.Rows.Count Then
            dgvConnected.Rows(0).Cells(1).Selected = True '<-----Focusing Cell Name
            '-----Set All Check Box At Connected Data Grid View-----
            Dim row As DataGridViewRow
            For Each row In dgvConnected.Rows
                ' Ticks every device row in the Tick column, which the view-user action counts.
                row.Cells("Tick").Value = True
            Next
        Else
            MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    '-----Handles Data GridView Connected Tick "TSMI_DvUnSelectAll"-----
    Private Sub TSMI_DvUnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_DvUnSelectAll.Click
        If dgvConnected.Rows.Count Then
            dgvConnected.Rows(0).Cells(1).Selected = True '<-----Focusing Cell Name
            '-----Set Unselect Check Box At Connected Data Grid View-----
            Dim row As DataGridViewRow
            For Each row In dgvConnected.Rows
                row.Cells("Tick").Value = False '<----- Set False Backup Tick
            Next
        Else
            MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    '-----Handles Data GridView Connected Tick "TSMI_DvViewUser"-----
    Private Sub TSMI_DvViewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_DvViewUser.Click
        ' Shows the progress bar before any check, including on the warning paths.
        PgStatus.Visible = True
        If dgvConnected.Rows.Count Then
            Dim TickCount As Integer = 0
            Dim Mc_Name As String = ""
            dgvConnected.Rows(0).Cells(1).Selected = True '<-----Focusing Cell Name
            '-----Count Ticked Devices-----
            Dim row As DataGridViewRow
            ' Counts ticked devices and keeps the name of the last ticked one. Exactly one ticked
            ' device is needed to view users.
            For Each row In dgvConnected.Rows
                Dim dgvMcUserTick As DataGridViewCheckBoxCell = row.Cells("Tick")
                ' Compares the value as lower-case text, so a Boolean True and the string "true"
                ' both count as ticked.
                If dgvMcUserTick.Value IsNot Nothing And dgvMcUserTick.Value.ToString.ToLower = "true" Then
                    TickCount = TickCount + 1
                    Mc_Name = row.Cells("McName").Value
                End If
            Next
            ' Exactly one ticked device: the machine user grid is shown and cleared before the
            ' device is read, so rows from a previous device do not remain.
            If TickCount = 1 Then
                dgvViewMcUser.Visible = True
                dgvViewMcUser.Rows.Clear()
                ' Looks up the McName value by DeviceName in the shared connection grid and passes
                ' the first match to ViewUserInfo together with this form's name. Device names
                ' must be unique for the right device to be read.
                For Each row2 As DataGridViewRow In Var_Grobal.Var_DGVConnection.Rows
                    If row2.Cells("DeviceName").Value = Mc_Name Then
                        SytaToFpDevice.DeviceUser.ViewUserInfo("FormUserPc2Mc", False, row2)
                        Exit For
                    End If
                Next
            ElseIf TickCount > 1 Then
                ' Several ticked devices and no ticked device each get their own warning.
                MessageBox.Show(LangText("Please choose only one"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    '================
    '-----Handles Data GridView Connected "MouseDown"-----
    Private Sub dgvConnected_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvConnected.MouseDown
        ' A right click opens the device context menu at the mouse position inside the grid.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_dgvConnected.Show(dgvConnected, e.X, e.Y)
        End If
    End Sub
    '-----Handles Data GridView dgvMcUser "MouseDown"-----
    Private Sub dgvViewMcUser_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvViewMcUser.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_dgvMcUser.Show(dgvViewMcUser, e.X, e.Y)
        End If
    End Sub
    '-----Handles TreeView Depart "AfterSelect"-----
    Private Sub TreeViewDepart_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewDepart.AfterSelect
        Try
            ' A tag that cannot become an Integer throws before the text is updated, and the empty
            ' Catch leaves the previous node and grid in place.
            NowNodeTag = e.Node.Tag
            NowNodeText = e.Node.Text
            ' Each selection queries the fingerprint table again and rebuilds the grid with all
            ' device types counted.
            RefreshListViewSchedule("")
        Catch ex As Exception

        End Try
    End Sub
    '================
    '-----Handles Data GridView dgvDbUser Tick "TSMI_PcCheckAll"-----
    Private Sub TSMI_PcCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_PcCheckAll.Click
        ' An empty employee grid is left alone without a warning.
        If dgvDbUser.Rows.Count Then
            dgvDbUser.Rows(0).Cells(1).Selected = True '<-----Focusing Cell Name
            '-----Set All Check Box At Db User Data Grid View-----
            Dim row As DataGridViewRow
            For Each row In dgvDbUser.Rows
                ' The refresh creates each row with this cell unticked, so any refresh discards
                ' ticks set here.
                row.Cells("PcUserTick").Value = True
            Next
        End If
    End Sub
    '-----Handles Data GridView dgvDbUser Tick "TSMI_PcUnCheckAll"-----
    Private Sub TSMI_PcUnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_PcUnCheckAll.Click
        If dgvDbUser.Rows.Count Then
            dgvDbUser.Rows(0).Cells(1).Selected = True '<-----Focusing Cell Name
            '-----Set Unselect Check Box At Db User Data Grid View-----
            Dim row As DataGridViewRow
            For Each row In dgvDbUser.Rows
                row.Cells("PcUserTick").Value = False
            Next
        End If
    End Sub
    '-----Handles dgvDbUser "MouseDown"-----
    Private Sub dgvDbUser_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvDbUser.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_PcUser.Show(dgvDbUser, e.X, e.Y)
        End If
    End Sub
    '================
    '-----Handles Treeview "TSMI_3ViewDeptExpand"-----
    Private Sub TSMI_3ViewDeptExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_3ViewDeptExpand.Click
        ' Collapses everything, then expands the root nodes, leaving one level of children
        ' visible.
        TreeViewDepart.CollapseAll()
        ' With no nodes the bound is -1 and the loop does not run.
        For I1 As Integer = 0 To TreeViewDepart.Nodes.Count - 1
            TreeViewDepart.Nodes(I1).Expand()
        Next
    End Sub
    '-----Handles Treeview "TSMI_3ViewExpandAll"-----
    Private Sub TSMI_3ViewExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_3ViewExpandAll.Click
        TreeViewDepart.ExpandAll()
    End Sub
    '-----Handles Treeview "TSMI_3ViewCollapseAll"-----
    Private Sub TSMI_3ViewCollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_3ViewCollapseAll.Click
        TreeViewDepart.CollapseAll()
    End Sub
    '-----Handles Treeview "MouseDown"-----
    Private Sub TreeViewDepart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewDepart.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_Treeview.Show(TreeViewDepart, e.X, e.Y)
        End If
    End Sub
    '================
    '-----Handles btnUpLoadMcUser"-----
    Private Sub btnUpLoadMcUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpLoadMcUser.Click '<---- การจัดการข้อมูลพนักงาน AddUpdate
        ' Sets the status to Uploading, writes a software log entry for the current admin, then
        ' passes the connection grid, the device grid, the employee grid and the state of
        ' CheckBoxUserAll to SetUserInfo.
        LblStatusPrefix.Text = LangText("Uploading")
        PgStatus.Visible = True
        '-------SoftLog------
        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_Grobal.Var_NowAdmin, LangTextID("User manage"), LangTextID("Upload user"))
        '=========================
        SytaToFpDevice.DeviceUser.SetUserInfo(Var_Grobal.Var_DGVConnection, dgvConnected, dgvDbUser, CheckBoxUserAll.Checked)
    End Sub
    '-----Handles dgvDbUser"SortCompare"-----
    Private Sub dgvDbUser_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvDbUser.SortCompare
        ' Column 1 holds the machine ID as text and is compared as a number, so "9" sorts before
        ' "10", which a text sort would reverse. A value Double.Parse cannot read throws. Other
        ' columns keep the default comparison.
        If e.Column.Index = 1 Then
            If Double.Parse(e.CellValue1) > Double.Parse(e.CellValue2) Then
                e.SortResult = 1
            ElseIf Double.Parse(e.CellValue1) < Double.Parse(e.CellValue2) Then
                e.SortResult = -1
            Else
                e.SortResult = 0
            End If
            ' Handled makes the grid use SortResult instead of its own comparison.
            e.Handled = True
        End If
    End Sub
    '-----Handles dgvViewMcUser"SortCompare"-----
    Private Sub dgvViewMcUser_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvViewMcUser.SortCompare
        ' Same numeric ordering of column 1 for the machine user grid.
        If e.Column.Index = 1 Then
            If Double.Parse(e.CellValue1) > Double.Parse(e.CellValue2) Then
                e.SortResult = 1
            ElseIf Double.Parse(e.CellValue1) < Double.Parse(e.CellValue2) Then
                e.SortResult = -1
            Else
                e.SortResult = 0
            End If
            e.Handled = True
        End If
    End Sub
    '================
    '----- Check Filter Uset at DB
    Private Sub CheckBoxUserOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxUserOnly.CheckedChanged
        ' The two check boxes act as a pair with exactly one ticked: changing one sets the other
        ' to the opposite. The chained events stop because assigning Checked its current value
        ' does not raise CheckedChanged. Ticking Only users unticks User and fingerprints, whose
        ' handler then sets Only users to True, which it already is.
        If CheckBoxUserOnly.Checked = True Then
            CheckBoxUserAll.Checked = False 'Cancel the selection
        Else
            CheckBoxUserAll.Checked = True 'Select again if it was "False"
        End If
    End Sub
    '----- Check Filter Uset+FP at DB
    Private Sub CheckBoxUserAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxUserAll.CheckedChanged
        ' Mirror of the handler above. CheckBoxUserAll's state is the value the upload passes on.
        If CheckBoxUserAll.Checked = True Then
            CheckBoxUserOnly.Checked = False 'Cancel the selection
        Else
            CheckBoxUserOnly.Checked = True 'Select again if it was "False"
        End If
    End Sub
End Class
