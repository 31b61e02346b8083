''' <summary>
''' The time log: the punches of ATT_InOut between two dates, one row per punch in the IO_ columns
''' that the export of the time log (Export_TableID 1, header table ATT_Header_AttLog) and
''' FormFilterDgvIO use. IO_Verify and IO_Type hold the translated texts that the filter compares.
''' </summary>
Public Class FormATTLogView
    Dim DT_IO As DataTable
    ''' <summary>
    ''' The rows on show: all of DT_IO or the filtered copy. Export takes these.
    ''' </summary>
    Dim DT_IOShow As DataTable

    Private Sub FormATTLogView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The range starts as the whole current month.
        DTP_FindStart.Value = DateSerial(Now.Year, Now.Month, 1)
        DTP_FindStop.Value = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month))
        Button_Export.Enabled = GetPrivilege(113)

        label1.Text = LangText("From date")
        label2.Text = LangText("To date")
        Button_Find.Text = LangText("Search")
        Button_Filter.Text = LangText("Filter")
        Button_Import.Text = LangText("Import")
        Button_Export.Text = LangText("Export")
        IO_SN.HeaderText = LangText("User SN")
        IO_Name.HeaderText = LangText("Username")
        IO_Log.HeaderText = LangText("Date and time")
        IO_Verify.HeaderText = LangText("Verify")
        IO_Type.HeaderText = LangText("Type")
        IO_Device.HeaderText = LangText("Device name")
        IO_Admin.HeaderText = LangText("Administrator")
        IO_AdminEvent.HeaderText = LangText("Event")
        lbltext.Text = LangText("Status :")
        Me.Text = LangText("Time log")
        Call FindLog()
    End Sub

    Private Sub Button_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Find.Click
        Call FindLog()
    End Sub

    ''' <summary>
    ''' Reads the punches from the first day 00:00:00 to the last day 23:59:59 and shows them all.
    ''' </summary>
    Private Sub FindLog()
        Me.Cursor = Cursors.WaitCursor
        Dim DT_InOut As DataTable = Nothing
        Dim DT_Emp As DataTable = Nothing
        Dim DT_Device As DataTable = Nothing
        SytaToDatabase.QuerySelectCommand.ReadTable("*", "ALL_Employee", "", DT_Emp)
        SytaToDatabase.QuerySelectCommand.ReadTable("*", "Device_Connection", "", DT_Device)
        SytaToDatabase.QuerySelectCommand.ReadTable("*", "ATT_InOut", "ORDER BY Emp_InOut ASC", DT_InOut)

        DT_IO = New DataTable
        DT_IO.Columns.Add("IO_ID", GetType(Integer))
        DT_IO.Columns.Add("IO_Name", GetType(String))
        DT_IO.Columns.Add("IO_SN", GetType(String))
        DT_IO.Columns.Add("IO_Log", GetType(Date))
        DT_IO.Columns.Add("IO_Verify", GetType(String))
        DT_IO.Columns.Add("IO_Type", GetType(String))
        DT_IO.Columns.Add("IO_Device", GetType(String))
        DT_IO.Columns.Add("IO_Admin", GetType(String))
        DT_IO.Columns.Add("IO_AdminEvent", GetType(String))
        Dim DateStart As Date = DTP_FindStart.Value.Date
        Dim DateStop As Date = DTP_FindStop.Value.Date.AddDays(1)
        For Each r As DataRow In DT_InOut.Rows
            Dim EmpLog As Date = r("Emp_InOut")
            If EmpLog >= DateStart And EmpLog < DateStop Then
                Dim EmpName As String = ""
                For Each rEmp As DataRow In DT_Emp.Rows
                    If rEmp("Emp_SN").ToString = r("Emp_ID").ToString Then
                        EmpName = rEmp("Emp_Name").ToString
                        Exit For
                    End If
                Next
                Dim DeviceName As String = ""
                For Each rDevice As DataRow In DT_Device.Rows
                    If rDevice("Device_ID") = r("Emp_Device") Then
                        DeviceName = rDevice("Device_Name").ToString
                        Exit For
                    End If
                Next
                DT_IO.Rows.Add(r("AttID"), EmpName, r("Emp_ID"), EmpLog, VerifyText(CInt(r("Emp_dwVerifyMode"))), TypeText(CInt(r("Emp_dwInOutMode"))), _
                               DeviceName, r("Emp_Admin").ToString, r("Emp_AdminEvent").ToString)
            End If
        Next
        Call RowFiltering(True, "")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Device verify codes 1, 23, 26 are a fingerprint, 0, 2, 24, 27 a password, 3, 25, 28 a card,
    ''' and 99 a time typed in by a user; any other code is shown as its number.
    ''' </summary>
    Private Function VerifyText(ByVal Mode As Integer) As String
        Select Case Mode
            Case 1, 23, 26 : Return LangText("Fingerprint")
            Case 0, 2, 24, 27 : Return LangText("Password")
            Case 3, 25, 28 : Return LangText("RFID Card")
            Case 99 : Return LangText("User Edit")
            Case Else : Return Mode.ToString
        End Select
    End Function

    Private Function TypeText(ByVal Mode As Integer) As String
        Select Case Mode
            Case 0 : Return LangText("Check in")
            Case 1 : Return LangText("Check out")
            Case Else : Return Mode.ToString
        End Select
    End Function

    ''' <summary>
    ''' Called by FormFilterDgvIO. AllFlag True shows every row read and ignores StrFilter;
    ''' otherwise only the rows that match the DataView filter are shown.
    ''' </summary>
    Public Sub RowFiltering(ByVal AllFlag As Boolean, ByVal StrFilter As String)
        If AllFlag = False Then
            Dim DV_IO As New DataView(DT_IO)
            DV_IO.RowFilter = StrFilter
            DT_IOShow = DV_IO.ToTable
        Else
            DT_IOShow = DT_IO
        End If
        dgvIO.DataSource = DT_IOShow
        lblprefix.Text = DT_IOShow.Rows.Count & " / " & DT_IO.Rows.Count
    End Sub

    Private Sub Button_Filter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Filter.Click
        FormFilterDgvIO.ShowDialog()
    End Sub

    Private Sub Button_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Import.Click
        FormImportAttText.ShowDialog()
        Call FindLog()
    End Sub

    Private Sub Button_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Export.Click
        Var_Grobal.Var_DTNowExport = DT_IOShow
        Var_Grobal.Var_ExportTableID = 1
        Var_Grobal.Var_ExportDBName = "ATT_Header_AttLog"
        FormExportFile.ShowDialog()
    End Sub
End Class
