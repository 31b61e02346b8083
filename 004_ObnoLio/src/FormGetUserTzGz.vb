''' <summary>
''' Shows, for one connected device, which device users belong to which group and time zones, listed
''' under the company or department picked in a tree. Load fills the tree and the device list, loads
''' the time zone, group and unlock combination tables, and creates empty result tables. The read
''' button passes those result tables to the device layer together with the employee table.
''' RefreshGetTzGz then joins the device rows with employees and the lookup tables to fill
''' dgvDbUser. The tree selection and the public refresh method both end in that fill, so it redraws
''' whenever the node or the device data changes.
''' </summary>
Public Class FormGetUserTzGz
    Dim DT_EmpComTable As DataTable = Nothing
    Dim DT_EmpDeptTable As DataTable = Nothing
    Private Sub FormGetUserTzGz_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only the first FormDeviceConnection child found is brought back to the front; if none is
        ' open, nothing happens.
        For Each F As Form In FormMain.MdiChildren
            If TypeOf F Is FormDeviceConnection Then
                F.MdiParent = FormMain
                F.BringToFront()
                F.Show()
                Exit For
            End If
        Next
    End Sub

    Private Sub FormGetUserTzGz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tree is rebuilt from the company and department tables, and its nodes carry a Tag
        ' that RefreshGetTzGz reads as the node kind.
        TreeViewDepart.Nodes.Clear()
        Call CreateTreeView3Tag(TreeViewDepart, DT_EmpComTable, DT_EmpDeptTable)
        TreeViewDepart.Refresh()
        TreeViewDepart.ExpandAll()

        PgStatus.Visible = False
        LblStatusSuffix.Visible = False

        'Edit dgvConnected
        dgvConnected.Rows.Clear()
        ' Only devices whose status text equals the translated "Connected" word are copied, each
        ' with an unticked first cell so the user can choose one.
        For Each DGR As DataGridViewRow In Var_DGVConnection.Rows
            If DGR.Cells("DeviceStatus").Value = LangText("Connected") Then
                Dim DeviceDetail() As Object = {False, DGR.Cells("DeviceName").Value, DGR.Cells("DeviceSeries").Value, DGR.Cells("DeviceID").Value}
                dgvConnected.Rows.Add(DeviceDetail)
            End If
        Next

        ' The first root node becomes the default selection, so a refresh before any click still
        ' has a node to list.
        If TreeViewDepart.Nodes.Count > 0 Then
            Try
                NowNodeTag = TreeViewDepart.Nodes(0).Tag
                NowNodeText = TreeViewDepart.Nodes(0).Text
            Catch ex As Exception

            End Try
        End If

        ' These three lookup tables feed GetTZName, GetGZName and their reverse lookups, so they
        ' must be loaded before any grid fill.
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_TimeZone", "ORDER BY Tz_ID ASC", DT_tz, DT_tzFlag)

        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_GroupTimeZone", "ORDER BY Gz_ID ASC", DT_Gtz, DT_GtzFlag)

        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_GroupCombination", "ORDER BY Combine_ID ASC", DT_ComGtz, DT_ComGtzFlag)


        ' Empty result tables with fixed columns are created here and handed to the device read,
        ' which is expected to fill them.
        GetDtTz = New DataTable
        GetDtTz.Columns.Add("Tz_ID", GetType(Integer))
        GetDtTz.Columns.Add("Tz_ValueStr", GetType(String))

        GetDtGz = New DataTable
        GetDtGz.Columns.Add("Gz_ID", GetType(Integer))
        GetDtGz.Columns.Add("Gz_ValueStr", GetType(String))

        GetDtCmTz = New DataTable
        GetDtCmTz.Columns.Add("CmTz_ID", GetType(Integer))
        GetDtCmTz.Columns.Add("CmTz_ValueStr", GetType(String))


        GetDtUserTzGz = New DataTable
        GetDtUserTzGz.Columns.Add("Emp_McID", GetType(Integer))
        GetDtUserTzGz.Columns.Add("Emp_Group", GetType(Integer))
        ' Emp_TzStr holds three time zone ids joined by colons, which RefreshGetTzGz splits.
        GetDtUserTzGz.Columns.Add("Emp_TzStr", GetType(String))

        ' The three detail buttons stay disabled until a device has been read; the read button is
        ' also disabled without privilege 45.
        Button_GetTz.Enabled = False
        Button_getGz.Enabled = False
        Button_GetCmTz.Enabled = False
        btn_GetUserGzTz.Enabled = True
        If Not GetPrivilege(45) Then btn_GetUserGzTz.Enabled = False

        lblStatus.Text = LangText("Status :")
        LblStatusPrefix.Text = LangText("Ready")
        TzTick.HeaderText = LangText("Select")
        Utz_UserName.HeaderText = LangText("Username")
        Utz_UserGroup.HeaderText = LangText("Group")
        Utz_Tz1.HeaderText = LangText("Time zone") & " 1"
        Utz_Tz2.HeaderText = LangText("Time zone") & " 2"
        Utz_Tz3.HeaderText = LangText("Time zone") & " 3"

        TSMI_TimeZone.Text = LangText("Select") & " " & LangText("Time zone")

        'dgvConnected
        McName.HeaderText = LangText("Device name")
        McType.HeaderText = LangText("Device model")

        Button_GetCmTz.Text = LangText("Unlock")
        Button_getGz.Text = LangText("Group")
        Button_GetTz.Text = LangText("Time Zone")
        btn_GetUserGzTz.Text = LangText("Read device info")

        ' The caption is built from four translated pieces, with a literal "and" between the last
        ' two.
        Me.Text = LangText("Read device info") & " "
        Me.Text = Me.Text & LangText("Time Zone") & " "
        Me.Text = Me.Text & LangText("Group time zone") & " and "
        Me.Text = Me.Text & LangText("Unlock combination")


    End Sub

    ''' <summary>
    ''' NowNodeTag and NowNodeText describe the selected tree node: tag 0 means a company, tag 1 a
    ''' department, and the text is matched against the names in the matching table.
    ''' </summary>
    Dim NowNodeTag As Integer
    Dim NowNodeText As String
    ''' <summary>
    ''' These hold the department last visited, and GetSubDept overwrites them while it recurses.
    ''' </summary>
    Dim ViewNodeDepID As Integer
    Dim ViewNodeDepName As String
    Dim ViewNodeDepParent As Integer
    Public GetDtTz As DataTable
    Public GetDtGz As DataTable
    Public GetDtCmTz As DataTable
    Public GetDtUserTzGz As DataTable
    Public GetCbTzStr As String

    Dim DT_EmpTable As DataTable
    Dim DT_EmpTableFlag As Boolean

    ''' <summary>
    ''' The flags are passed along with each table to GetTable.
    ''' </summary>
    Dim DT_tz As DataTable
    Dim DT_Gtz As DataTable
    Dim DT_ComGtz As DataTable
    Dim DT_tzFlag As Boolean
    Dim DT_GtzFlag As Boolean
    Dim DT_ComGtzFlag As Boolean


    Private Sub btn_GetUserGzTz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_GetUserGzTz.Click
        ' Buttons and the device grid are locked first and unlocked again only on the two input
        ' error branches below.
        Button_GetTz.Enabled = False
        Button_getGz.Enabled = False
        Button_GetCmTz.Enabled = False
        btn_GetUserGzTz.Enabled = False
        dgvConnected.ReadOnly = True

        'เช็ค Checked เครื่อง
        Dim CountChecked As Integer = 0
        Dim ckSelect As DataGridViewCheckBoxCell
        Dim TDeviceId As Integer = 0
        ' TDeviceId ends up holding the id of the last ticked row, which is used only when exactly
        ' one row is ticked.
        For Each DGR As DataGridViewRow In dgvConnected.Rows
            ckSelect = DGR.Cells("Tick")
            If ckSelect.Value IsNot Nothing And ( _
            ckSelect.Value.ToString.ToLower = "true") = True Then
                CountChecked += 1
                TDeviceId = DGR.Cells("deviceId").Value
            End If
        Next
        ' With nothing ticked, or with two or more ticked, the controls return to their ready
        ' state and a warning is shown.
        If CountChecked <= 0 Then 'กรณีไม่ได้เลือกเครื่องที่จะโหลด
            Button_GetTz.Enabled = False
            Button_getGz.Enabled = False
            Button_GetCmTz.Enabled = False
            btn_GetUserGzTz.Enabled = True
            dgvConnected.ReadOnly = False
            MessageBox.Show(LangText("Please select device connected"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            'รอให้เลือกเครื่อง
        ElseIf CountChecked >= 2 Then 'กรณีเลือกเครื่องแบบ 2 เครื่องขึ้นไปซึ่งยังไม่รองรับ
            Button_GetTz.Enabled = False
            Button_getGz.Enabled = False
            Button_GetCmTz.Enabled = False
            btn_GetUserGzTz.Enabled = True
            dgvConnected.ReadOnly = False
            MessageBox.Show("Please choose only one", LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            'เข้าสู่การทำงาน
            PgStatus.Visible = True
            LblStatusSuffix.Visible = True

            'เลือกตารางข้อมูลพนักงาน
            Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER By Emp_McId ASC", DT_EmpTable, DT_EmpTableFlag)

            Call SytaToFpDevice.DeviceGroupTimeZone.GetUserGroupAndTimeZone(TDeviceId, GetDtTz, GetDtGz, GetDtCmTz, DT_EmpTable, GetDtUserTzGz)
        End If
    End Sub

    Private Sub RefreshGetTzGz()
        dgvDbUser.Rows.Clear()
        ' Until a device has been read, there is no employee table and nothing to list.
        If DT_EmpTable Is Nothing Then Exit Sub

        'ตัวแปร + DataGridViewRow
        Dim EmpTzArr() As String
        Dim IsFind As Boolean
        ' Any exception ends the fill and shows its message. Rows added before the failure stay in the
        ' grid.
        Try

            ' Tag 0 is a company node and tag 1 a department node; any other tag leaves the grid
            ' empty.
            If NowNodeTag = "0" Then
                'NowNodeText = บริษัท
                For Each dr As DataRow In DT_EmpComTable.Rows
                    If dr.Item("Company_Name") = NowNodeText Then
                        ' In the company branch, every device row gives one grid row for each
                        ' company row with the selected name, whether or not the user is an
                        ' employee of that company.
                        For Each drT As DataRow In GetDtUserTzGz.Rows
                            IsFind = False
                            For Each dr2 As DataRow In DT_EmpTable.Rows
                                If CInt(dr2.Item("Emp_Company")) = dr.Item("Company_ID") AndAlso dr2.Item("Emp_McID") = drT.Item("Emp_McID") Then
                                    ' With "3:5:0", the three time zone cells show the names for
                                    ' ids 3, 5 and 0, and an id with no row gives an empty cell. A
                                    ' string with fewer than two colons throws when indexing, and
                                    ' the handler below shows that error.
                                    EmpTzArr = Split(drT.Item("Emp_TzStr").ToString, ":")
                                    ' The cell order follows the grid columns: tick, name, group,
                                    ' three time zones, employee id and device user id.
                                    Dim GetDataFromArr() As Object = {False, dr2.Item("Emp_Name"), GetGZName(drT.Item("Emp_Group")), GetTZName(EmpTzArr(0)), GetTZName(EmpTzArr(1)), GetTZName(EmpTzArr(2)), dr2.Item("Emp_ID"), dr2.Item("Emp_McID")}
                                    dgvDbUser.Rows.Add(GetDataFromArr)
                                    IsFind = True
                                    Exit For
                                End If
                            Next


                            ' A device user with no matching employee shows the device user id in
                            ' the name column and "0" as the employee id.
                            If IsFind = False Then
                                EmpTzArr = Split(drT.Item("Emp_TzStr").ToString, ":")
                                Dim GetDataFromArr() As Object = {False, drT.Item("Emp_McID"), GetGZName(drT.Item("Emp_Group")), GetTZName(EmpTzArr(0)), GetTZName(EmpTzArr(1)), GetTZName(EmpTzArr(2)), "0", drT.Item("Emp_McID")}
                                dgvDbUser.Rows.Add(GetDataFromArr)
                            End If
                        Next
                    End If
                Next
            ElseIf NowNodeTag = "1" Then
                'NowNodeText = ชื่อแผนก
                For Each dr As DataRow In DT_EmpDeptTable.Rows
                    If dr.Item("Depart_Name") = NowNodeText Then
                        ViewNodeDepID = dr.Item("Depart_ID")
                        ViewNodeDepName = dr.Item("Depart_Name")
                        ViewNodeDepParent = dr.Item("Depart_parent")
                        ' The department branch lists only employees of that department who also
                        ' appear in the device data, one row per employee.
                        For Each dr2 As DataRow In DT_EmpTable.Rows
                            If CInt(dr2.Item("Emp_Department")) = ViewNodeDepID Then
                                For Each drT As DataRow In GetDtUserTzGz.Rows
                                    If dr2.Item("Emp_McID") = drT.Item("Emp_McID") Then
                                        EmpTzArr = Split(drT.Item("Emp_TzStr").ToString, ":")
                                        Dim GetDataFromArr() As Object = {False, dr2.Item("Emp_Name"), GetGZName(drT.Item("Emp_Group")), GetTZName(EmpTzArr(0)), GetTZName(EmpTzArr(1)), GetTZName(EmpTzArr(2)), dr2.Item("Emp_ID"), dr2.Item("Emp_McID")}
                                        dgvDbUser.Rows.Add(GetDataFromArr)
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                        ' Subdepartments are then listed depth first, and Exit For stops at the
                        ' first department with the selected name.
                        Call GetSubDept(ViewNodeDepID)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Adds rows for every child of departID and then recurses into each child, so the whole
    ''' subtree is covered. It has no Try of its own, and errors reach the handler in
    ''' RefreshGetTzGz. A parent link that loops back would recurse without end.
    ''' </summary>
    Private Sub GetSubDept(ByVal departID As Integer)
        Dim EmpTzArr() As String
        For Each dr As DataRow In DT_EmpDeptTable.Rows
            If dr.Item("Depart_parent") = departID Then
                ViewNodeDepID = dr.Item("Depart_ID")
                ViewNodeDepName = dr.Item("Depart_Name")
                ViewNodeDepParent = dr.Item("Depart_parent")
                For Each dr2 As DataRow In DT_EmpTable.Rows
                    If CInt(dr2.Item("Emp_Department")) = ViewNodeDepID Then
                        For Each drT As DataRow In GetDtUserTzGz.Rows
                            If dr2.Item("Emp_McID") = drT.Item("Emp_McID") Then
                                EmpTzArr = Split(drT.Item("Emp_TzStr").ToString, ":")
                                Dim GetDataFromArr() As Object = {False, dr2.Item("Emp_Name"), GetGZName(drT.Item("Emp_Group")), GetTZName(EmpTzArr(0)), GetTZName(EmpTzArr(1)), GetTZName(EmpTzArr(2)), dr2.Item("Emp_ID"), dr2.Item("Emp_McID")}
                                dgvDbUser.Rows.Add(GetDataFromArr)
                                Exit For
                            End If
                        Next
                    End If
                Next
                Call GetSubDept(ViewNodeDepID)
            End If
        Next
    End Sub

    Private Sub TreeViewDepart_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewDepart.AfterSelect
        Try
            ' Tag and text are stored before the refresh because RefreshGetTzGz reads them from
            ' the form fields, not from the event.
            NowNodeTag = e.Node.Tag
            NowNodeText = e.Node.Text
            Call RefreshGetTzGz()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the name of the first time zone row whose id equals Tzid after conversion, or an
    ''' empty string when Tzid is empty or no row matches.
    ''' </summary>
    Private Function GetTZName(ByVal Tzid As String) As String
        GetTZName = ""
        If Tzid = "" Or Tzid Is Nothing Then Exit Function
        For Each dr2 As DataRow In DT_tz.Rows
            If CInt(dr2.Item("Tz_ID")) = Tzid Then
                GetTZName = dr2.Item("Tz_Name")
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' The reverse of GetTZName: the first row with an equal name wins, and 0 means no match.
    ''' </summary>
    Private Function GetTZID(ByVal TzName As String) As Integer
        GetTZID = 0
        For Each dr2 As DataRow In DT_tz.Rows
            If dr2.Item("Tz_Name") = TzName Then
                GetTZID = dr2.Item("Tz_ID")
                Exit For
            End If
        Next
    End Function
    Private Function GetGZName(ByVal Gzid As Integer) As String ' ได้ชื่อกลุ่มเวลาจาก ไอดี กลุ่มเวลา

        ' An empty string is returned when the group id has no row in DT_Gtz.
        GetGZName = ""
        For Each dr2 As DataRow In DT_Gtz.Rows
            If CInt(dr2.Item("Gz_ID")) = Gzid Then
                GetGZName = dr2.Item("Gz_Name")
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' The reverse of GetGZName, returning 0 when no group has that name.
    ''' </summary>
    Private Function GetGZID(ByVal GzName As String) As Integer
        GetGZID = 0
        For Each dr2 As DataRow In DT_Gtz.Rows
            If dr2.Item("Gz_Name") = GzName Then
                GetGZID = dr2.Item("Gz_ID")
                Exit For
            End If
        Next
    End Function

    Private Sub Button_GetTz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetTz.Click
        'อ่านเขตเวลาจากคลังข้อมูล
        FormGetTimeZone.ShowDialog()
    End Sub

    Private Sub Button_getGz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_getGz.Click
        FormGetGroupTz.ShowDialog()
    End Sub

    Private Sub Button_GetCmTz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetCmTz.Click
        FormGetUnlockCombine.ShowDialog()
    End Sub

    ''' <summary>
    ''' Redraws the user grid for the current node from whatever tables are loaded at that time.
    ''' </summary>
    Public Sub RefreshFormGetUserTzGz()
        Call RefreshGetTzGz()
    End Sub
End Class
