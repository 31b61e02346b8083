' Shows who has just clocked in on a networked attendance device and records that punch in the
' database. Load caches the employee, company and department tables, then connects to the device
' and starts reading its real-time log. Each punch raises OnAttTransaction, which rebuilds the
' timestamp and hands off to ShowDataFormVerifyEmployee. That method finds the employee, fills the
' labels and photo, saves the punch, and lists the employee's earlier punches, either for that day
' or for all time depending on the paired check boxes.
Imports System.IO
Imports System.Text
Public Class FormVerifyEmployee

    ''' <summary>
    ''' Cached lookup tables filled by GetTable in Load; ShowDataFormVerifyEmployee scans them on
    ''' every punch, so they must be loaded before the device can raise events.
    ''' </summary>
    Private DT_EmpTable As DataTable = Nothing
    Private DT_Company As DataTable = Nothing
    Private DT_Department As DataTable = Nothing
    Private DT_AttLog As DataTable = Nothing
    Private DT_Pic As DataTable = Nothing

    Private EmpNFlag As Boolean
    Private DT_CompanyFlag As Boolean
    Private DT_DepartmentFlag As Boolean
    Private DT_AttLogFlag As Boolean
    Private DT_PicFlag As Boolean

    ''' <summary>
    ''' Once this form is gone, the existing FormDeviceConnection child of the main MDI window is
    ''' shown again and brought to the front; only the first such child is handled.
    ''' </summary>
    Private Sub FormVerifyEmployee_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        For Each frm As Form In My.Forms.FormMain.MdiChildren
            If TypeOf frm Is FormDeviceConnection Then
                frm.MdiParent = My.Forms.FormMain
                frm.BringToFront()
                frm.Show()
                Exit For
            End If
        Next
    End Sub
    Private Sub FormVerifyEmployee_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Drops the device connection before the form closes, so no further transaction events
        ' reach a disposed form.
        Me.CZKEM_OnlineView.Disconnect()
    End Sub
    Private Sub FormVerifyEmployee_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Label_Com.Text = ""
        Label_dep.Text = ""
        Label_Name.Text = ""
        Label_Pos.Text = ""
        Label_SN.Text = ""
        Label_ID.Text = ""
        Label_SaveStatus.Text = ""
        PictureBox_Emp.Image = Nothing
        ' The lookup tables are loaded before the device connection below is opened, so they are
        ' in place before any transaction event can arrive.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "", DT_EmpTable, EmpNFlag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Company", "", DT_Company, DT_CompanyFlag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Department", "", DT_Department, DT_DepartmentFlag)

        ' The device address comes from the OnlineViewIP app setting, and port 4370 is fixed.
        Me.CZKEM_OnlineView.Connect_Net(System.Configuration.ConfigurationManager.AppSettings("OnlineViewIP"), 4370)
        Me.CZKEM_OnlineView.BASE64 = 0
        ' Subscribes machine 1 to device events and starts reading its real-time log, which is
        ' what makes OnAttTransaction fire.
        Me.CZKEM_OnlineView.RegEvent(1, 32767)
        Me.CZKEM_OnlineView.ReadRTLog(1)
    End Sub

    Private Sub ShowDataFormVerifyEmployee(ByVal EnrollNo As Integer, ByVal EnrollDate As Date, ByVal verifyMode As Integer, ByVal IOMode As Integer)
        ' Linear scan over the cached employees, matched on Emp_McId. Exit For stops at the first
        ' match, and if nothing matches, the labels keep the previous employee's values.
        For Each DT_EmpRows As DataRow In DT_EmpTable.Rows
            If DT_EmpRows("Emp_McId") = EnrollNo Then
                Label_ID.Text = EnrollNo
                Label_Name.Text = DT_EmpRows("Emp_Name")
                Label_Pos.Text = DT_EmpRows("Emp_Position").ToString
                Label_SN.Text = DT_EmpRows("Emp_SN")
                ' The photo is fetched by Emp_ID and read from the first returned row. Any
                ' exception raised in this method propagates to OnAttTransaction's Catch, which
                ' sets the failure status.
                If SytaToDatabase.QuerySelectCommand.GetTable("Emp_blob", "ALL_EmployeeResume", "WHERE Emp_ID =" & DT_EmpRows("Emp_ID"), DT_Pic, DT_PicFlag) Then
                    Dim MStream As New MemoryStream
                    If Not IsDBNull(DT_Pic.Rows(0).Item("Emp_blob")) Then
                        Dim TB() As Byte = DT_Pic.Rows(0).Item("Emp_blob")
                        MStream = New MemoryStream(TB)
                        PictureBox_Emp.Image = Image.FromStream(MStream)
                    Else
                        PictureBox_Emp.Image = Nothing
                    End If
                Else
                    PictureBox_Emp.Image = Nothing
                End If
                For Each DT_CompanyRows As DataRow In DT_Company.Rows
                    If DT_CompanyRows("Company_ID") = DT_EmpRows("Emp_Company") Then
                        Label_Com.Text = DT_CompanyRows("Company_Name")
                        Exit For
                    End If
                Next
                For Each DT_DepartmentRows As DataRow In DT_Department.Rows
                    If DT_DepartmentRows("Depart_ID") = DT_EmpRows("Emp_Department") Then
                        Label_dep.Text = DT_DepartmentRows("Depart_Name")
                        Exit For
                    End If
                Next
                ' The history box is cleared before the punch is saved, so the list below is built
                ' fresh for this punch.
                txtTimeLast.Text = ""
                ' The punch is stored under Emp_SN with its timestamp formatted as dd/MM/yyyy
                ' HH:mm:ss. The result sets a status label, but the history is queried either way.
                If SytaToDatabase.QueryATTInOut.AddNew(DT_EmpRows("Emp_SN"), EnrollDate.ToString("dd/MM/yyyy HH:mm:ss"), verifyMode, IOMode, IOMode, "Cable") Then
                    Label_SaveStatus.Text = "บันทึกข้อมูลเรียบร้อย"
                Else
                    Label_SaveStatus.Text = "บันทึกข้อมูลล้มเหลว"
                End If
                If CheckBoxAll.Checked Then
                    Dim sBuilder2 As New StringBuilder()
                    ' Attendance rows link to the employee by Emp_SN, stored in ATT_InOut's Emp_ID
                    ' column. Single quotes are doubled so the value stays inside the SQL string
                    ' literal.
                    sBuilder2.Append("WHERE Emp_ID ='" & DT_EmpRows("Emp_SN").ToString.Replace("'", "''") & "'")
                    sBuilder2.Append(" ORDER By Emp_InOut DESC")
                    If SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_InOut", sBuilder2.ToString, DT_AttLog, DT_AttLogFlag) Then
                        For Each DT_AttLogRows As DataRow In DT_AttLog.Rows
                            txtTimeLast.Text &= CDate(DT_AttLogRows("Emp_InOut")).ToString("dd/MM/yyyy HH:mm:ss") & vbNewLine
                        Next
                    End If
                Else
                    Dim sBuilder2 As New StringBuilder()
                    ' The day filter runs from midnight to 23:59:59 of the punch's date: a punch
                    ' at 14:07 limits results to 00:00:00 through 23:59:59 of that same day.
                    ' Results are newest first.
                    sBuilder2.Append("WHERE Emp_InOut BETWEEN Cdate('" & EnrollDate.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo) & " 00:00:00')")
                    sBuilder2.Append(" AND Cdate('" & EnrollDate.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo) & " 23:59:59')")
                    sBuilder2.Append(" AND Emp_ID ='" & DT_EmpRows("Emp_SN").ToString.Replace("'", "''") & "'")
                    sBuilder2.Append(" ORDER By Emp_InOut DESC")
                    If SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_InOut", sBuilder2.ToString, DT_AttLog, DT_AttLogFlag) Then
                        For Each DT_AttLogRows As DataRow In DT_AttLog.Rows
                            txtTimeLast.Text &= CDate(DT_AttLogRows("Emp_InOut")).ToString("dd/MM/yyyy HH:mm:ss") & vbNewLine
                        Next
                    End If
                End If
                Call Me.Refresh()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the punch time from the event's separate fields by formatting, then parsing a
    ''' string: hour 8, minute 5, second 9 give "08:05:09".
    ''' </summary>
    Private Sub CZKEM_OnlineView_OnAttTransaction(ByVal sender As Object, ByVal e As Axzkemkeeper._IZKEMEvents_OnAttTransactionEvent) Handles CZKEM_OnlineView.OnAttTransaction
        Dim DateNowSave As Date
        Try
            lblStatus.Text = "กำลังโหลดข้อมูล..."
            Dim strDate As String = DateSerial(e.year, e.month, e.day).ToString("dd/MM/yyyy")
            Dim strTime As String = TimeSerial(e.hour, e.minute, e.second).ToString("HH:mm:ss")
            DateNowSave = CDate(strDate & " " & strTime)
            ShowDataFormVerifyEmployee(e.enrollNumber, DateNowSave, e.verifyMethod, e.attState)
            lblStatus.Text = "โหลดเสร็จเรียบร้อย"
        Catch ex As Exception
            lblStatus.Text = "โหลดข้อมูลล้มเหลว"
        End Try

    End Sub

    ''' <summary>
    ''' The two check boxes act as a pair, and checking one unchecks the other. Each handler sets
    ''' the other box, which fires that box's handler once. The chain then ends because assigning an
    ''' unchanged Checked value raises no event.
    ''' </summary>
    Private Sub CheckBoxDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDay.CheckedChanged
        If CheckBoxDay.Checked = True Then
            CheckBoxAll.Checked = False
        Else
            CheckBoxAll.Checked = True
        End If
    End Sub

    Private Sub CheckBoxAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAll.CheckedChanged
        If CheckBoxAll.Checked = True Then
            CheckBoxDay.Checked = False
        Else
            CheckBoxDay.Checked = True
        End If
    End Sub

    Private Sub CZKEM_OnlineView_OnConnected(ByVal sender As Object, ByVal e As System.EventArgs) Handles CZKEM_OnlineView.OnConnected
    End Sub

    Private Sub CZKEM_OnlineView_OnEnrollFinger(ByVal sender As Object, ByVal e As Axzkemkeeper._IZKEMEvents_OnEnrollFingerEvent) Handles CZKEM_OnlineView.OnEnrollFinger
    End Sub

    Private Sub CZKEM_OnlineView_OnFinger(ByVal sender As Object, ByVal e As System.EventArgs) Handles CZKEM_OnlineView.OnFinger
    End Sub

    Private Sub CZKEM_OnlineView_OnKeyPress(ByVal sender As Object, ByVal e As Axzkemkeeper._IZKEMEvents_OnKeyPressEvent) Handles CZKEM_OnlineView.OnKeyPress
        ' Shows the key pressed on the device in a message box.
        MsgBox(e.key)
    End Sub

End Class
