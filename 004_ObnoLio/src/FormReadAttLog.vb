' Lets the user pull attendance records into a grid and sync them against the employee list,
' either for a chosen date range or for all records. Loading the form fetches the employee and
' device tables and defaults the range to the current month. The read button builds the attendance
' query and hands the employee and attendance tables to ReadAttLog.SyncAtt_To_Database; the cancel
' button calls ReadAttLog.CancelSync. Var_AttPageOn is true from load until the form starts
' closing.
Imports ObnoLio.SytaToDatabase
Imports ObnoLio.SytaToFpDevice

Public Class FormReadAttLog
    Private Sub FormReadAttLog_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Re-attaches and raises the first FormDeviceConnection found among the main window's MDI
        ' children; if none is open, closing does nothing more.
        For Each frm As Form In FormMain.MdiChildren
            If TypeOf frm Is FormDeviceConnection Then
                frm.MdiParent = FormMain
                frm.BringToFront()
                frm.Show()
                Exit Sub
            End If
        Next
    End Sub
    Private Sub FormReadAttLog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Var_AttPageOn = False
    End Sub


    ''' <summary>
    ''' Each table is passed to QuerySelectCommand.GetTable together with its matching flag field
    ''' below.
    ''' </summary>
    Public EmpTable As Data.DataTable = Nothing
    Public InOutTable As Data.DataTable = Nothing
    Public DT_Device As Data.DataTable = Nothing

    Private EmpTableFlag As Boolean
    Private InOutTableFlag As Boolean
    Private DT_DeviceFlag As Boolean

    Private Sub FormReadAttLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'เปิดหน้า
        Var_AttPageOn = True
        ' Clears rows left over from an earlier session before anything is read.
        dgvAttLog.Rows.Clear()
        'โหลด Table
        QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER BY Emp_SN ", EmpTable, EmpTableFlag)
        QuerySelectCommand.GetTable("*", "Device_Connection", "", DT_Device, DT_DeviceFlag)
        ' กำหนดวันเดือนปี
        Dim Fc_year As Integer
        Dim Fc_month As Integer
        Dim Fc_DayInMmonth As Integer
        Fc_year = Now.Year
        Fc_month = Now.Month
        ' Gives the last day of the current month, so a 30-day month defaults the range to day 1
        ' through day 30.
        Fc_DayInMmonth = Date.DaysInMonth(Fc_year, Fc_month)
        ' กำหนดภาษาในกล่องวันเวลา
        DTP_FDateBegin.LanguageType = Var_Language
        DTP_FDateEnd.LanguageType = Var_Language
        DTP_FDateBegin.CalendarFormat = Var_ShortDate
        DTP_FDateEnd.CalendarFormat = Var_ShortDate
        DTP_FDateBegin.YearShow = "en"
        DTP_FDateEnd.YearShow = "en"
        DTP_FDateBegin.Value = CStr(DateSerial(Fc_year, Fc_month, 1))
        DTP_FDateEnd.Value = CStr(DateSerial(Fc_year, Fc_month, Fc_DayInMmonth))
        ' Lang
        PgLoadAtt.Visible = False
        CaptionPercent.Visible = False
        CaptionLoadAtt.Text = LangText("Ready")
        AttEmpSn.HeaderText = LangText("User MC")
        AttLog.HeaderText = LangText("Date and time")
        AttVerify.HeaderText = LangText("Type")
        AttIO.HeaderText = LangText("Verify")
        IO_Device.HeaderText = LangText("Device name")
        Me.Text = LangText("Download time")
        btnRead.Text = LangText("Download time")
        btnCancel.Text = LangText("Cancel")
        ' Cancel starts disabled, since nothing is syncing when the form opens.
        btnCancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Kept as fields so the same bounds feed both the query text and the sync call.
    ''' </summary>
    Private Fc_dateBegin As Date
    Private Fc_dateEnd As Date
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        PgLoadAtt.Visible = True
        CaptionPercent.Visible = True
        dgvAttLog.Rows.Clear()
        If cbReadAll.Checked Then
            ' Read-all skips date validation and fetches every attendance row in time order.
            QuerySelectCommand.GetTable("*", "ATT_INOUT", "ORDER BY Emp_InOut ASC", InOutTable, InOutTableFlag)
        Else
            If Not (IsDate(DTP_FDateBegin.Value)) Or Not (IsDate(DTP_FDateEnd.Value)) Then
                Me.Cursor = Cursors.Default
                MessageBox.Show("Date format is invalid", LangText("Warning"), MessageBoxButtons.OK)
                Exit Sub
            End If
            Fc_dateBegin = CDate(DTP_FDateBegin.Value)
            Fc_dateEnd = CDate(DTP_FDateEnd.Value)
            Dim sqlStr As New System.Text.StringBuilder
            sqlStr.Append("WHERE Emp_InOut BETWEEN Cdate('")
            ' Formatting with Var_ComCultureInfo fixes the yyyy/MM/dd layout inside the query
            ' text. For day 1 to day 30, the filter reads BETWEEN Cdate('…/01 00:00:00') AND
            ' Cdate('…/30 23:59:59'), which covers both end days in full.
            sqlStr.Append(Fc_dateBegin.ToString("yyyy/MM/dd", Var_ComCultureInfo))
            sqlStr.Append(" 00:00:00') AND Cdate('" + Fc_dateEnd.ToString("yyyy/MM/dd", Var_ComCultureInfo))
            sqlStr.Append(" 23:59:59') ORDER BY Emp_InOut ASC")
            QuerySelectCommand.GetTable("*", "ATT_INOUT", sqlStr.ToString, InOutTable, InOutTableFlag)
        End If
        ' Passes the same whole-day bounds and the read-all flag, so the sync receives both the
        ' range and the mode.
        ReadAttLog.SyncAtt_To_Database(Var_ReadAttLogDGV, _
                                            EmpTable, _
                                            InOutTable, _
                                            CDate(Fc_dateBegin.ToString("yyyy/MM/dd") & " 00:00:00"), _
                                            CDate(Fc_dateEnd.ToString("yyyy/MM/dd") & " 23:59:59"), _
                                            cbReadAll.Checked)
    End Sub

    Private Sub dgvAttLog_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAttLog.CellContentClick

    End Sub

    Private Sub cbReadAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbReadAll.CheckedChanged
        ' The pickers are disabled in read-all mode because the query then ignores the date range.
        If cbReadAll.Checked Then
            DTP_FDateBegin.Enabled = False
            DTP_FDateEnd.Enabled = False
        Else
            DTP_FDateBegin.Enabled = True
            DTP_FDateEnd.Enabled = True
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ReadAttLog.CancelSync()
    End Sub
End Class
