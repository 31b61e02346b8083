''' <summary>
''' Loads the rows of the Device_TimeZone table, ordered by TZ_ID, into a grid, and shows each day's
''' eight-character value as a start–end time range. It also records every loaded ID in
''' Var_Device.ArrAddEditTz. Add and Edit set the shared TzAddEditFlag, and Edit also sets
''' TzDgvRows, before opening DialogSetTimeZone. The grid reloads only when that dialog returns OK.
''' Delete removes each selected ID through QueryTimeZone and then reloads.
''' </summary>
Public Class FormSetTimeZone

    Private Dt_Tz As DataTable
    Private Dt_TzFlag As Boolean


    Private Sub FormSetTimeZone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        refreshTzView()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid and the ID array from the database on every call, then reapplies the
    ''' translated captions.
    ''' </summary>
    Private Sub refreshTzView()
        dgv_TZ.Rows.Clear()
        ' Resizes the array to indexes 0 to 50, so IDs from an earlier load do not carry over;
        ' each loaded row then writes its ID at the index equal to that ID.
        ReDim Var_Device.ArrAddEditTz(50)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_TimeZone", "ORDER By TZ_ID ASC", Dt_Tz, Dt_TzFlag)
        For Each DtRow As DataRow In Dt_Tz.Rows
            Dim RowTz() As Object
            ReDim RowTz(8)
            RowTz(0) = DtRow("TZ_ID")
            RowTz(1) = DtRow("TZ_Name")
            RowTz(2) = SplitTzDay(CStr(DtRow("TZ_Monday")))
            RowTz(3) = SplitTzDay(CStr(DtRow("TZ_Tuesday")))
            RowTz(4) = SplitTzDay(CStr(DtRow("TZ_Wendesday")))
            RowTz(5) = SplitTzDay(CStr(DtRow("TZ_Thursday")))
            RowTz(6) = SplitTzDay(CStr(DtRow("TZ_Friday")))
            RowTz(7) = SplitTzDay(CStr(DtRow("TZ_Saturday")))
            RowTz(8) = SplitTzDay(CStr(DtRow("TZ_Sunday")))
            dgv_TZ.Rows.Add(RowTz)
            Var_Device.ArrAddEditTz(CInt(DtRow("TZ_ID"))) = CInt(DtRow("TZ_ID"))
        Next
        '--------เปลี่ยนภาษากล่องตัวอักษร--------
        TZ_ID.HeaderText = LangText("Id")
        TZ_Name.HeaderText = LangText("Name")
        TZ_Monday.HeaderText = LangText("Monday")
        TZ_Tuesday.HeaderText = LangText("Tuesday")
        TZ_Wendesday.HeaderText = LangText("Wendesday")
        TZ_Thursday.HeaderText = LangText("Thursday")
        TZ_Friday.HeaderText = LangText("Friday")
        TZ_Saturday.HeaderText = LangText("Saturday")
        TZ_Sunday.HeaderText = LangText("Sunday")


        lbltext.Text = LangText("Status :")
        lblprefix.Text = LangText("Ready")
        Me.Text = LangText("Time zone")
        TSB_Add.Text = LangText("Add")
        TSB_Edit.Text = LangText("Edit")
        TSB_Del.Text = LangText("Delete")
        '-----------------------------------------
    End Sub

    ''' <summary>
    ''' Reads the string as HHMMHHMM; for example, "08001730" becomes "08:00 - 17:30". Mid returns
    ''' an empty or short piece when the string is shorter, so "0800" gives "08:00 - :".
    ''' </summary>
    Private Shared Function SplitTzDay(ByVal TimeStr As String) As String
        SplitTzDay = Nothing
        Try
            Dim m_Hour1 As String = Mid(TimeStr, 1, 2)
            Dim m_Min1 As String = Mid(TimeStr, 3, 2)
            Dim m_Hour2 As String = Mid(TimeStr, 5, 2)
            Dim m_Min2 As String = Mid(TimeStr, 7, 2)
            SplitTzDay = m_Hour1 + ":" + m_Min1 + " - " + m_Hour2 + ":" + m_Min2
        Catch ex As Exception
            SplitTzDay = ""
        End Try
    End Function

    Private Sub TSB_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Add.Click
        TzAddEditFlag = True
        If DialogSetTimeZone.ShowDialog() = Windows.Forms.DialogResult.OK Then
            refreshTzView()
        End If
    End Sub

    Private Sub TSB_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Del.Click
        ' The default button is No, so pressing Enter does not delete.
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            For Each DgvRow As DataGridViewRow In dgv_TZ.Rows
                If DgvRow.Selected Then
                    ' Every selected row is deleted before the single reload.
                    SytaToDatabase.QueryTimeZone.Delete(CInt(DgvRow.Cells("TZ_ID").Value))
                End If
            Next
            refreshTzView()
        End If
    End Sub

    Private Sub TSB_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Edit.Click
        ' Set before any dialog opens; the Add handler sets True.
        TzAddEditFlag = False
        Dim SelectCount As Integer = 0
        For Each DgvRow As DataGridViewRow In dgv_TZ.Rows
            If DgvRow.Selected Then
                SelectCount = SelectCount + 1
                ' Keeps the last selected row, which matters only when exactly one is selected.
                TzDgvRows = DgvRow
            End If
        Next
        If SelectCount = 1 Then
            If DialogSetTimeZone.ShowDialog() = Windows.Forms.DialogResult.OK Then
                refreshTzView()
            End If
        Else
            MessageBox.Show(LangText("Please choose only one"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
