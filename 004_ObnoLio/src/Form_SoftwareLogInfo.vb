''' <summary>
''' Shows the application log for the date range chosen in two pickers, and lets a verified user
''' delete the entries in that range. On load, the pickers are set to the first and last day of the
''' current month and every caption is translated. Find queries ALL_LogData into DT_Log, newest
''' first, and rebuilds the grid from it. Delete asks for verification and then confirmation,
''' deletes the range, writes a log entry for the deletion, and reruns Find so the grid shows what
''' remains.
''' </summary>
Public Class Form_SoftwareLogInfo
    Private DT_Log As DataTable
    Private dt_LogFlag As Boolean

    Private Sub Form_SoftwareLogInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim iYear As Integer
        Dim iMonth As Integer
        Dim iEndDate As Integer
        iYear = Now.Year
        iMonth = Now.Month
        ' DaysInMonth returns the last day of the month, so in a 30-day month the stop picker
        ' lands on the 30th.
        iEndDate = DateTime.DaysInMonth(iYear, iMonth)
        DTP_FindStart.Value = DateSerial(iYear, iMonth, 1)
        DTP_FindStop.Value = DateSerial(iYear, iMonth, iEndDate)

        DataGridViewLog.Rows.Clear()

        TSMI_Del.Text = LangText("Delete")
        tsbl_Firstdate.Text = LangText("From date")
        tsbl_Lastdate.Text = LangText("To date")
        TSB_Find.Text = LangText("Search")


        tsblStatus.Text = LangText("Status") & " : "
        tssl_prefix.Text = LangText("Ready")
        Column1.HeaderText = LangText("Username")
        Column2.HeaderText = LangText("Date and time")
        Column3.HeaderText = LangText("Action")

        Me.Text = LangText("Application log")
    End Sub

    Private Sub TSB_Find_Click(sender As Object, e As EventArgs) Handles TSB_Find.Click
        Me.Cursor = Cursors.WaitCursor
        Dim iSQL As New System.Text.StringBuilder
        Dim iStartDate, iStopDate As Date
        Dim Rowdata(2) As Object

        iStartDate = DTP_FindStart.Value
        iStopDate = DTP_FindStop.Value

        ' The 00:00:00 start and 23:59:59 stop make both end days count in full. The dates are
        ' formatted with Var_ComCultureInfo, not the user's culture.
        iSQL.Append(" WHERE Log_Date Between Cdate('" & iStartDate.ToString("yyyy/MM/dd", Var_ComCultureInfo) & " 00:00:00')")
        iSQL.Append(" And Cdate('" & iStopDate.ToString("yyyy/MM/dd", Var_ComCultureInfo) & " 23:59:59') ORDER BY log_Date DESC")

        ' The loop below reads DT_Log after this call, so the call is expected to fill it with the
        ' rows that match the filter.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_LogData", iSQL.ToString, DT_Log, dt_LogFlag)
        ' Clearing first means a repeated search replaces the rows instead of appending to them.
        DataGridViewLog.Rows.Clear()
        For Each iro As DataRow In DT_Log.Rows
            Rowdata(0) = iro("Log_user").ToString
            Rowdata(1) = CDate(iro("Log_date")).ToString("dd/MM/yyyy HH:mm:ss")
            ' The action text joins two translated parts: the stored action and its expansion,
            ' which holds a text id or a text.
            Dim Expand As String = iro("Log_Action_Expand").ToString
            ' A numeric expansion is looked up as a text id through LangTextString. Any other
            ' expansion is translated as plain text through LangText.
            Rowdata(2) = LangTextString(iro("Log_Action").ToString) & If(IsNumeric(Expand), LangTextString(Expand), LangText(Expand))
            DataGridViewLog.Rows.Add(Rowdata)
        Next
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSMI_Del_Click(sender As Object, e As EventArgs) Handles TSMI_Del.Click
        Var_VirifyCode = 124
        Dim iStartDate, iStopDate As Date
        Dim iRet As DialogResult
        Dim iSQL As System.Text.StringBuilder


        iStartDate = DTP_FindStart.Value
        iStopDate = DTP_FindStop.Value

        ' Any result other than OK from the verification dialog goes to the no-rights message
        ' below.
        iRet = FormVerifyAction.ShowDialog
        If iRet = System.Windows.Forms.DialogResult.OK Then
            ' Button2 makes No the default button, so pressing Enter does not delete.
            iRet = MessageBox.Show(LangText("Delete application log") & " " & _
                LangText("From date") & iStartDate.ToString("dd/MM/yyyy") & " " & _
                LangText("To date") & " " & iStopDate.ToString("dd/MM/yyyy") & " " & _
                LangText("Yes or No?"), _
                LangText("Delete application log"), _
                System.Windows.Forms.MessageBoxButtons.YesNo, _
                System.Windows.Forms.MessageBoxIcon.Question, _
                System.Windows.Forms.MessageBoxDefaultButton.Button2)

            If iRet = Windows.Forms.DialogResult.Yes Then
                iSQL = New System.Text.StringBuilder
                iSQL.Append(" WHERE Log_Date Between Cdate('" & iStartDate.ToString("dd/MM/yyyy", Var_ComCultureInfo) & " 00:00:00')")
                iSQL.Append(" And Cdate('" & iStopDate.ToString("dd/MM/yyyy", Var_ComCultureInfo) & " 23:59:59')")
                ' Deletelog takes the raw picker values.
                If SytaToDatabase.QueryAllLogData.Deletelog(DTP_FindStart.Value, DTP_FindStop.Value) = True Then
                    MessageBox.Show(LangText("Delete successfully"), _
                    LangText("Delete application log"), _
                    System.Windows.Forms.MessageBoxButtons.OK, _
                    System.Windows.Forms.MessageBoxIcon.Information)

                    ' The deletion itself is recorded after it succeeds.
                    SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Delete application log"), "")
                    ' Rerunning the search refreshes the grid. It also shows the new entry when
                    ' today falls inside the range.
                    TSB_Find_Click(Nothing, Nothing)
                Else
                    MessageBox.Show(LangText("Delete failed"), _
                    LangText("Delete application log"), _
                    System.Windows.Forms.MessageBoxButtons.OK, _
                    System.Windows.Forms.MessageBoxIcon.Exclamation)
                End If
            End If
        Else
            MessageBox.Show(LangText("You do not have rights in this section"), _
                  LangText("Delete application log"), _
                  System.Windows.Forms.MessageBoxButtons.OK, _
                  System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class
