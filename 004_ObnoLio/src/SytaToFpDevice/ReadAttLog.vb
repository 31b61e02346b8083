' Downloads attendance records from the fingerprint devices selected and connected in a grid, one
' device after another, on a BackgroundWorker, and writes records that aren't already known to the
' database. SyncAtt_To_Database collects the device IDs and starts the first read through
' CheckReadAtt and RunReadAttLog. Each DoWork run reads one device's log, fills AttDataTable and
' reports every record. ProgressChanged adds the record to the form's grid. RunWorkerCompleted
' moves NowReadDevice on and calls CheckReadAtt again, so the devices are read strictly in
' sequence, and it restores the form once CheckReadAtt reports that nothing more was started.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports ObnoLio.SytaToDatabase
Imports ObnoLio.SytaToIO
Namespace SytaToFpDevice
Module ReadAttLog
#Region "Variable"
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below bind to whatever instance is assigned. A
    ''' fresh worker is assigned at each SyncAtt_To_Database call and then reused for every device
    ''' in that chain.
    ''' </summary>
    Private WithEvents bwReadAttLog As BackgroundWorker
    ''' <summary>
    ''' Employee rows searched by Emp_McId to turn a device user number into the Emp_SN that is
    ''' written to the database.
    ''' </summary>
    Private EmpTable As New DataTable
    ''' <summary>
    ''' Existing attendance rows used to skip duplicates. The scan in DoWork stops at the first row
    ''' later than the record, so it relies on these rows being in ascending Emp_INOUT order.
    ''' </summary>
    Private InOutTable As New DataTable
    ''' <summary>
    ''' Grid kept from the sync call so that RunWorkerCompleted can look up the next device's row
    ''' cells again.
    ''' </summary>
    Private DGV2Read As DataGridView
    ''' <summary>
    ''' Set by CheckReadAtt to True only when a device read was started. RunWorkerCompleted uses
    ''' False as the signal that the chain has ended.
    ''' </summary>
    Private ResultFlag As Boolean
    ''' <summary>
    ''' Set by CancelSync and cleared at the start of each sync, so one cancel stops the current
    ''' device and every device after it.
    ''' </summary>
    Private CancelRequested As Boolean = False
    ''' <summary>
    ''' Message of the most recent device read that failed. It is shown in place of the success text
    ''' once the chain ends.
    ''' </summary>
    Private ReadErrorText As String = ""

    ''' <summary>
    ''' Every record that passes the date filter, from all devices in one sync, in the column order
    ''' that DoWork's array_data uses.
    ''' </summary>
    Private AttDataTable As New DataTable

    ''' <summary>
    ''' Number of qualifying devices and the highest valid index into ArrDeviceID.
    ''' </summary>
    Private DgvConnectCount As Integer = 0
    ''' <summary>
    ''' 1-based position in ArrDeviceID of the device being read. It is shown as "n/total" in the
    ''' progress caption.
    ''' </summary>
    Private NowReadDevice As Integer = 0
    ''' <summary>
    ''' Device IDs at indexes 1 to DgvConnectCount. Index 0 is never filled or read.
    ''' </summary>
    Private ArrDeviceID(0) As Integer


    ''' <summary>
    ''' Expected record count for the current device and the progress bar maximum. Each read path
    ''' fills it in its own way, and the CZ USB-file path leaves it at 0.
    ''' </summary>
    Private AttMaxValue As Integer = 0

    Private DT_Device As New DataTable
    Private DT_DeviceFlag As Boolean
    ''' <summary>
    ''' Inclusive filter range. It is ignored when PublicDateFlag is True.
    ''' </summary>
    Private PublicDateStart As Date
    Private PublicDateStop As Date
    Private PublicDateFlag As Boolean

#End Region

    Public Sub SyncAtt_To_Database(ByVal dgvConnect As DataGridView, ByVal psEmpTable As DataTable,
                                       ByVal psInOutTable As DataTable, ByVal psDateStart As Date, ByVal psDateStop As Date, ByVal psAllDateFlag As Boolean)

        ' The five columns match array_data positions 0 to 4: user number, time text, verify text,
        ' in/out text and device name. Rows.Add(array_data) maps the values by position.
        AttDataTable.Columns.Clear()
        AttDataTable.Columns.Add("AttUserSN", GetType(String))
        AttDataTable.Columns.Add("AttTime", GetType(String))
        AttDataTable.Columns.Add("AttVerify", GetType(String))
        AttDataTable.Columns.Add("AttInOut", GetType(String))
        AttDataTable.Columns.Add("AttDevice", GetType(String))

        QuerySelectCommand.GetTable("*", "Device_Connection", "", DT_Device, DT_DeviceFlag)


        ' These are references, not copies, so the worker reads the caller's tables while it runs.
        EmpTable = psEmpTable
        InOutTable = psInOutTable
        PublicDateStart = psDateStart
        PublicDateStop = psDateStop
        PublicDateFlag = psAllDateFlag

        ' Resets the chain state so that a new sync starts at the first device without an earlier
        ' cancel or error carried over.
        ReDim ArrDeviceID(0)
        DgvConnectCount = 0
        NowReadDevice = 0
        CancelRequested = False
        ReadErrorText = ""

        For Each dgvRow As DataGridViewRow In dgvConnect.Rows
            ' Only rows that are both selected and whose status cell equals the localised
            ' "Connected" text take part.
            If dgvRow.Selected And dgvRow.Cells("DeviceStatus").Value = LangText("Connected") Then
                DgvConnectCount += 1
                ' The array grows by one element per qualifying row. For example, selected
                ' connected rows with IDs 7 and 9 give ArrDeviceID = {0, 7, 9} and DgvConnectCount
                ' = 2.
                ReDim Preserve ArrDeviceID(DgvConnectCount)
                ArrDeviceID(DgvConnectCount) = dgvRow.Cells("DeviceID").Value
            End If

        Next

        ' Progress reporting and cancellation are enabled. ReportProgress and CancelAsync throw if
        ' these flags are left off.
        bwReadAttLog = New BackgroundWorker
        bwReadAttLog.WorkerReportsProgress = True
        bwReadAttLog.WorkerSupportsCancellation = True

        ' Only the in-memory table is cleared here. Rows already in the form's dgvAttLog are not
        ' removed.
        AttDataTable.Rows.Clear()
        FormReadAttLog.PgLoadAtt.Visible = True
        FormReadAttLog.CaptionPercent.Visible = True
        FormReadAttLog.CaptionPercent.Text = ""

        ' Moves NowReadDevice from 0 to 1, the first filled index of ArrDeviceID.
        NowReadDevice += 1

        DGV2Read = dgvConnect

        ' If no row qualified, DgvConnectCount is 0, the range check in CheckReadAtt fails,
        ' ResultFlag becomes False and no worker starts.
        CheckReadAtt(NowReadDevice, DGV2Read, ResultFlag)

    End Sub

    ''' <summary>
    ''' Starts the read for device number ReadNo, or sets Bflag False when there is nothing left to
    ''' do. The grid row is found again by DeviceID among the currently selected rows. If that row
    ''' has been deselected since the sync began, nothing starts and the chain ends. Any exception,
    ''' including one from starting the worker, is turned into Bflag = False.
    ''' </summary>
    Private Sub CheckReadAtt(ByVal ReadNo As Integer, ByVal dgvConnect As DataGridView, ByRef Bflag As Boolean)
        Try
            ' CancelRequested stays True until the next SyncAtt_To_Database call, so a cancel
            ' during one device also stops the chain here before the next device starts.
            If (ReadNo > 0) And (ReadNo <= DgvConnectCount) And (Not CancelRequested) Then
                ' Bflag stays False unless a matching selected row is found below.
                Bflag = False


                For Each dgvRow As DataGridViewRow In dgvConnect.Rows
                    If dgvRow.Selected And dgvRow.Cells("DeviceID").Value = ArrDeviceID(ReadNo) Then
                        Bflag = True
                        ' The cells are late-bound Objects that VB converts to the parameter
                        ' types. DeviceSN must convert to Integer, or the call throws and the
                        ' Catch ends the chain.
                        RunReadAttLog(True, dgvRow.Cells("DeviceFpType").Value, dgvRow.Cells("DeviceID").Value, dgvRow.Cells("DeviceSN").Value,
                                           dgvRow.Cells("DeviceName").Value, dgvRow.Cells("DeviceType").Value)
                        Exit For
                    End If

                Next

            Else
                Bflag = False
            End If
        Catch ex As Exception
            Bflag = False
        End Try
    End Sub

    ''' <summary>
    ''' Packs everything DoWork needs into an object array and starts the worker. Device_SN is the
    ''' number passed to the device library calls. Device_ID is the database key, and it also
    ''' selects the device control object.
    ''' </summary>
    Private Sub RunReadAttLog(ByVal Flag As Boolean, ByVal Device_Series As String, ByVal Device_ID As Integer,
                              ByVal Device_SN As Integer, ByVal Device_Name As String, ByVal Device_ConType As String)
        If Flag Then
            ' These form updates run on the UI thread, because the chain is driven from
            ' SyncAtt_To_Database and from RunWorkerCompleted.
            FormReadAttLog.CaptionLoadAtt.Text = LangText("Checking")
            FormReadAttLog.btnCancel.Enabled = True
            FormReadAttLog.btnRead.Enabled = False

            ' Fixed layout that DoWork reads by index: 0 series, 1 SN, 2 device control, 3 ID, 4
            ' name, 5 connection type, 6 start, 7 stop, 8 all-dates flag.
            Dim WorkArgs(8) As Object
            WorkArgs(0) = Device_Series
            WorkArgs(1) = Device_SN
            ' A series other than CB, CZ or FK leaves index 2 empty. DoWork's Select then has no
            ' matching case, so the worker finishes at once and the chain moves on.
            Select Case Device_Series
                Case "CB"
                    WorkArgs(2) = Var_Device.GetFpControl_CB(Device_ID)
                Case "CZ"
                    WorkArgs(2) = Var_Device.GetFpControl_CZ(Device_ID)
                Case "FK"
                    WorkArgs(2) = Var_Device.GetFpControl_FK(Device_ID)
            End Select
            WorkArgs(3) = Device_ID
            WorkArgs(4) = Device_Name
            WorkArgs(5) = Device_ConType
            WorkArgs(6) = PublicDateStart
            WorkArgs(7) = PublicDateStop
            WorkArgs(8) = PublicDateFlag

            bwReadAttLog.RunWorkerAsync(WorkArgs)

        End If
    End Sub

#Region "bwReadAttLog"
    ''' <summary>
    ''' Runs on a worker thread and reads one device's attendance log, chosen by series and then by
    ''' connection type. Every record is counted, converted to display text and filtered by date. In
    ''' range, it is added to AttDataTable and inserted through QueryATTInOut.AddNew when it belongs
    ''' to a known employee and isn't already in InOutTable. Each record is reported whether it
    ''' passes the filter or not, and cancellation is checked after each one. Exceptions are
    ''' rethrown so that they reach RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub bwReadAttLog_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwReadAttLog.DoWork


        ' Fixes the parsing and formatting culture for this thread. The CDate, ToShortDateString
        ' and "/" format round trips below depend on it, whatever the user's regional settings
        ' are.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        Dim SDK_Text As String = ""
        Dim Att_UserSN As String = "", Att_McSN As String = "", Att_Time As Date
        Dim Att_VerifyText As String
        Dim Att_UserName As String = "", Att_Org As String = ""
        Dim BackupINOUTFlag As Boolean

        Dim work_arguments() As Object = e.Argument
        Dim Att_DeviceType As String = work_arguments(0)
        Dim Att_DeviceSN As Integer = work_arguments(1)
        Dim Att_DeviceID As Integer = work_arguments(3)
        Dim Att_DeviceName As String = work_arguments(4)
        Dim Att_ConType As String = work_arguments(5)

        ' A version of "TFT" selects the SSR_GetGeneralLogData reader in the CZ cable path. Any
        ' other value uses GetGeneralLogDataStr.
        Dim AttDeviceVer As String = GetDiviceVer(Att_DeviceID)
        Dim IntParseX As Integer = 0
        Dim Backup_EastDate As Date
        Dim DateStart As Date = work_arguments(6)
        Dim DateStop As Date = work_arguments(7)
        Dim DTFlag As Boolean = work_arguments(8)


        '-------------------------------------------------------------------------------------------------
        Dim PINo As Integer, PublicAttVerify As Integer, InOutMode As Integer

        ' These counters are reset for every device, so after the chain ends they hold only the
        ' last device's counts.
        AllAttCount = 0
        NewAttCount = 0

        AttMaxValue = 0

        Select Case Att_DeviceType
            Case "CB"
#Region "SB100PC"
                Dim axSB100 As AxSB100PCLib.AxSB100PC = Nothing
                Try
                    axSB100 = work_arguments(2)
                    ' EnableDevice with 0 here and -1 later passes VB's False and True values. The
                    ' device is disabled while its log is read, and both the normal and the error
                    ' path enable it again.
                    axSB100.EnableDevice(Att_DeviceSN, 0)

                    Dim MachineNumber As Integer = Att_DeviceSN
                    Dim ReadSN As Integer = Att_DeviceSN
                    Dim idwYear As Integer, idwMonth As Integer, idwDay As Integer
                    Dim idwHour As Integer, idwMinute As Integer, idwVerifyMode As Integer
                    Dim idwInOutMode As Integer, idwEnrollNumber As Integer
                    ' The log is walked twice. The first pass only counts records into AttMaxValue
                    ' so that the progress bar has a maximum, and the second ReadAllGLogData call
                    ' starts the listing again for the real pass.
                    If axSB100.ReadAllGLogData(Att_DeviceSN) = True Then
                        Do While True
                            ' All fields come back through ByRef arguments. No seconds are
                            ' returned, so every time from this series ends in :00.
                            If axSB100.GetAllGLogData(Att_DeviceSN, MachineNumber, idwEnrollNumber,
                                                      ReadSN, idwVerifyMode,
                                                      idwYear, idwMonth, idwDay,
                                                      idwHour, idwMinute) = False Then
                                Exit Do
                            Else

                                AttMaxValue += 1

                            End If
                        Loop

                    End If

                    Thread.Sleep(100)

                    If axSB100.ReadAllGLogData(Att_DeviceSN) = True Then
                        Do While True
                            If axSB100.GetAllGLogData(Att_DeviceSN, MachineNumber, idwEnrollNumber,
                                                      ReadSN, idwVerifyMode,
                                                      idwYear, idwMonth, idwDay,
                                                      idwHour, idwMinute) = False Then
                                Exit Do
                            Else
                                AllAttCount += 1
                                idwInOutMode = 0

                                ' The time is built as en-US short date and short time text and
                                ' parsed back with CDate. For example, hour 8 and minute 5 give a
                                ' time part of "8:05 AM", which parses to 08:05:00.
                                Att_Time = CDate(DateSerial(idwYear, idwMonth, idwDay).ToShortDateString + " " +
                                                 TimeSerial(idwHour, idwMinute, 0).ToShortTimeString)


                                Dim array_data(4) As Object

                                ' The verify mode also decides in/out. For example, 27 gives
                                ' "Password" with Check Out, 2 gives "Password" with Check In, and
                                ' an unlisted 40 gives the text "40" with Check In.
                                Select Case idwVerifyMode
                                    Case 1
                                        Att_VerifyText = "Finger Print"
                                        idwInOutMode = 0
                                    Case 2
                                        Att_VerifyText = "Password"
                                        idwInOutMode = 0
                                    Case 3
                                        Att_VerifyText = "Card"
                                        idwInOutMode = 0
                                    Case 23
                                        Att_VerifyText = "Finger Print"
                                        idwInOutMode = 0
                                    Case 24
                                        Att_VerifyText = "Password"
                                        idwInOutMode = 0
                                    Case 25
                                        Att_VerifyText = "Card"
                                        idwInOutMode = 0
                                    Case 26
                                        Att_VerifyText = "Finger Print"
                                        idwInOutMode = 1
                                    Case 27
                                        Att_VerifyText = "Password"
                                        idwInOutMode = 1
                                    Case 28
                                        Att_VerifyText = "Card"
                                        idwInOutMode = 1
                                    Case Else
                                        Att_VerifyText = idwVerifyMode
                                        idwInOutMode = 0
                                End Select

                                array_data(0) = idwEnrollNumber
                                ' This series formats its time text with seconds. The other series
                                ' use "dd/MM/yyyy HH:mm", so AttTime text differs in format
                                ' between device types.
                                array_data(1) = Att_Time.ToString("dd/MM/yyyy HH:mm:ss")

                                Dim setString As String = ""
                                Select Case idwInOutMode
                                    Case 0
                                        setString = "Check In"
                                    Case 1
                                        setString = "Check Out"
                                    Case 2
                                        setString = "Break Out"
                                    Case 3
                                        setString = "Break In"
                                    Case 4
                                        setString = "OT Check In"
                                    Case 5
                                        setString = "OT Check Out"
                                End Select

                                array_data(2) = Att_VerifyText
                                array_data(3) = setString


                                array_data(4) = Att_DeviceName

                                ' Both ends of the range are inclusive and compared as full
                                ' date-times. A stop value at 00:00 therefore excludes later times
                                ' on that same day. A record outside the range gets Nothing at
                                ' index 0 and is still reported, so progress advances while
                                ' ProgressChanged leaves it off the grid.
                                If Not DTFlag AndAlso (Att_Time < DateStart Or Att_Time > DateStop) Then
                                    array_data(0) = Nothing
                                Else
                                    ' The row is kept even when no employee matches. Only the
                                    ' database insert needs an employee.
                                    AttDataTable.Rows.Add(array_data)


                                    'Top of Counting Line Loop
                                    For Each DataRow As DataRow In EmpTable.Rows
                                        ' Late-bound comparison between the Emp_McId cell and the
                                        ' device user number. Only the first matching employee is
                                        ' used, because of the Exit For below.
                                        If DataRow("Emp_McId") = idwEnrollNumber Then
                                            Att_UserSN = DataRow("Emp_SN")

                                            'Top of Checking Line Loop with Same ID
                                            BackupINOUTFlag = False

                                            ' A duplicate needs the same Emp_ID and exactly the
                                            ' same time. The scan stops at the first row later
                                            ' than the record, whoever it belongs to. For example,
                                            ' with rows at 08:00, 09:00 and 10:00 and a record at
                                            ' 09:00, the scan checks the first two rows and stops
                                            ' at 10:00.
                                            For Each checkRow As DataRow In InOutTable.Rows
                                                If checkRow("Emp_ID") = Att_UserSN And checkRow("Emp_INOUT") = Att_Time Then
                                                    BackupINOUTFlag = True
                                                    Exit For

                                                ElseIf checkRow("Emp_INOUT") > Att_Time Then
                                                    Exit For
                                                End If
                                            Next
                                            'End Top of Checking Line Loop with Same ID

                                            If BackupINOUTFlag Then

                                            Else
                                                ' NewAttCount counts only the records sent to
                                                ' AddNew. The final argument records the connection
                                                ' kind, which is "Cable" here.
                                                NewAttCount += 1
                                                QueryATTInOut.AddNew(Att_UserSN, Att_Time,
                                                                     idwVerifyMode, idwInOutMode,
                                                                     Att_DeviceID, "Cable")
                                            End If

                                            Exit For
                                        End If
                                    Next

                                End If

                                IntParseX += 1

                                ' The same array is passed as UserState. ReportProgress raises
                                ' ProgressChanged asynchronously on the UI thread, where IntParseX
                                ' becomes the bar value.
                                bwReadAttLog.ReportProgress(IntParseX, array_data)

                                ' Cancellation is checked only between records. Leaving the loop
                                ' still runs the re-enable call after it.
                                If (bwReadAttLog.CancellationPending) Then
                                    Exit Do
                                End If
                            End If
                        Loop
                    End If
                    axSB100.EnableDevice(Att_DeviceSN, -1)
                Catch ex As Exception
                    ' The device is enabled again before the exception is rethrown to the worker,
                    ' which hands it to RunWorkerCompleted as e.Error.
                    axSB100.EnableDevice(Att_DeviceSN, -1)
                    Throw
                End Try
#End Region
            Case "CZ"

#Region "ZK Pro"
                Dim czkem As zkemkeeper.CZKEM = Nothing
                czkem = work_arguments(2)

                ' Reads a log file from disk instead of the device. The path is NowIPAddress
                ' joined directly to the SN and "_attlog.dat", so SN 3 gives
                ' "<prefix>3_attlog.dat".
                If Att_ConType = "USB Drive(5Code)" Or Att_ConType = "USB Drive(9Code)" Or Att_ConType = "USB Drive" Then
                    Try
                        Using FsAttLog As New FileStream(Var_Grobal.NowIPAddress & Att_DeviceSN & "_attlog.dat",
                                                       FileMode.Open, FileAccess.Read)
                        Dim SrAttLog As New StreamReader(FsAttLog)

                        SrAttLog.BaseStream.Seek(0, SeekOrigin.Begin)

                        ' Each line is tab-separated: card number, a 19-character time, then
                        ' finger number, event type and verify mode, each ending at a tab.
                        Do While SrAttLog.Peek() > -1
                            Dim ParseX As Integer
                            Dim StreamAttLog As String = SrAttLog.ReadLine()
                            ' The first field is taken up to the first tab, without surrounding
                            ' spaces.
                            Dim CardSN As String = Mid(StreamAttLog, 1, StreamAttLog.IndexOf(vbTab)).Trim()
                            ' IndexOf is 0-based and Mid is 1-based, so adding 2 gives the
                            ' position just after the tab. In "12<tab>…" the tab is at index 2, so
                            ' ParseX is 4 and Mid starts at the character after the tab.
                            ParseX = StreamAttLog.IndexOf(vbTab) + 2
                            StreamAttLog = Mid(StreamAttLog, ParseX)

                            ' The time is taken as exactly 19 characters, and the rest is then cut
                            ' after the next tab.
                            Dim AttTime As String = Mid(StreamAttLog, 1, 19)
                            ParseX = StreamAttLog.IndexOf(vbTab) + 2
                            StreamAttLog = Mid(StreamAttLog, ParseX)

                            ParseX = StreamAttLog.IndexOf(vbTab) + 2
                            ' Mid with length ParseX - 2 takes the text before the next tab. A
                            ' line with no further tab gives ParseX 1 and a negative length, so
                            ' Mid throws and reading ends for the rest of the file.
                            Dim FingerNo As String = Mid(StreamAttLog, 1, ParseX - 2)
                            StreamAttLog = Mid(StreamAttLog, ParseX)

                            ParseX = StreamAttLog.IndexOf(vbTab) + 2
                            Dim EventType As String = Mid(StreamAttLog, 1, ParseX - 2)
                            StreamAttLog = Mid(StreamAttLog, ParseX)

                            ParseX = StreamAttLog.IndexOf(vbTab) + 2
                            Dim VerifyMode As String = Mid(StreamAttLog, 1, ParseX - 2)
                            StreamAttLog = Mid(StreamAttLog, ParseX)

                            ParseX = StreamAttLog.IndexOf(vbTab) + 2
                            Dim InOutModeText As String = Mid(StreamAttLog, 1, 1)

                            ' AttMaxValue and IntParseX are never raised in this loop, so the bar
                            ' is reported as 0 of 0 throughout.
                            AllAttCount += 1


                            Dim array_data(4) As Object

                            ' Formatting to minutes and parsing again under en-US drops the
                            ' seconds. For example, 08:05:47 becomes 08:05.
                            Dim Backup_Date As Date = CDate(CDate(AttTime).ToString("yyyy/MM/dd HH:mm"))

                            array_data(0) = CardSN
                            array_data(1) = Backup_Date.ToString("dd/MM/yyyy HH:mm")

                            Dim VerifyString As String = ""
                            ' VerifyMode is text compared with a number through late binding. "0"
                            ' gives Password, "1" gives Finger Print, other numbers are shown as
                            ' they are, and non-numeric text throws and ends this device's read.
                            If VerifyMode = 0 Then
                                VerifyString = "Password"
                            ElseIf VerifyMode = 1 Then
                                VerifyString = "Finger Print"
                            Else
                                VerifyString = VerifyMode
                            End If


                            Dim setString As String = ""
                            ' EventType goes through the same late-bound numeric match and is also
                            ' passed to AddNew as the in/out mode, with VerifyMode as the verify
                            ' mode.
                            Select Case EventType
                                Case 0
                                    setString = "Check In"
                                Case 1
                                    setString = "Check Out"
                                Case 2
                                    setString = "Break Out"
                                Case 3
                                    setString = "Break In"
                                Case 4
                                    setString = "OT Check In"
                                Case 5
                                    setString = "OT Check Out"
                            End Select


                            array_data(2) = VerifyString
                            array_data(3) = setString
                            array_data(4) = Att_DeviceName

                            If Not DTFlag AndAlso (Backup_Date < DateStart Or Backup_Date > DateStop) Then
                                array_data(0) = Nothing
                            Else
                                AttDataTable.Rows.Add(array_data)


                                'Top of Counting Line Loop
                                For Each DataRow As DataRow In EmpTable.Rows
                                    ' The card number text from the first field is matched against
                                    ' Emp_McId.
                                    If DataRow("Emp_McId") = CardSN Then
                                        Att_UserSN = DataRow("Emp_SN")

                                        'Top of Checking Line Loop with Same ID
                                        BackupINOUTFlag = False

                                        For Each checkRow As DataRow In InOutTable.Rows
                                            If checkRow("Emp_ID") = Att_UserSN And checkRow("Emp_INOUT") = Backup_Date Then
                                                BackupINOUTFlag = True
                                                Exit For

                                            ElseIf checkRow("Emp_INOUT") > Backup_Date Then
                                                Exit For
                                            End If
                                        Next
                                        'End Top of Checking Line Loop with Same ID

                                        If BackupINOUTFlag Then

                                        Else
                                            NewAttCount += 1
                                            QueryATTInOut.AddNew(Att_UserSN, Backup_Date,
                                                                 VerifyMode, EventType,
                                                                 Att_DeviceID, "USB Drive")
                                        End If

                                        Exit For
                                    End If
                                Next

                            End If

                            ' Reports IntParseX, which stays 0 on this path.
                            bwReadAttLog.ReportProgress(IntParseX, array_data)

                            If (bwReadAttLog.CancellationPending) Then
                                Exit Do
                            End If
                        Loop

                        ' Closing the reader also closes the FileStream, before the Using block
                        ' disposes it.
                        SrAttLog.Close()
                        End Using

                    Catch ex As Exception
                        Throw
                    End Try

                ElseIf Att_ConType = "TCP/IP" Or Att_ConType = "RS232/RS485" Or Att_ConType = "USB Cable" Then
                    Try
                        Dim vpdwYear As Integer = 0, vpdwMonth As Integer = 0, vpdwDay As Integer = 0
                        Dim vpdwHour As Integer = 0, vpdwMinute As Integer = 0, vpdwSecond As Integer = 0
                        Dim vpwWord As Integer = 0

                        ' The device is disabled for the read, and GetDeviceStatus with index 6
                        ' writes the count into AttMaxValue, which becomes the progress maximum.
                        ' ReadGeneralLogData must succeed before the Get calls below return
                        ' records.
                        czkem.EnableDevice(Att_DeviceSN, False)
                        czkem.GetDeviceStatus(Att_DeviceSN, 6, AttMaxValue)
                        If czkem.ReadGeneralLogData(Att_DeviceSN) Then

                            If AttDeviceVer = "TFT" Then
                                ' Each successful call fills the ByRef arguments with the next
                                ' record, and the loop ends when the call returns False.
                                Do While czkem.SSR_GetGeneralLogData(Att_DeviceSN, PINo, PublicAttVerify, InOutMode,
                                                                     vpdwYear, vpdwMonth, vpdwDay, vpdwHour,
                                                                     vpdwMinute, vpdwSecond, vpwWord)
                                    AllAttCount += 1

                                    ' The text is built with the en-US CStr forms and converted to
                                    ' Date implicitly. The seconds are passed as 0, so they are
                                    ' dropped.
                                    Backup_EastDate = CStr(DateSerial(vpdwYear, vpdwMonth, vpdwDay)) & " " & CStr(TimeSerial(vpdwHour, vpdwMinute, 0))

                                    Dim array_data(4) As Object

                                    ' The output variables are cleared after use so that values
                                    ' from one record cannot be carried into the next.
                                    vpdwYear = 0 : vpdwMonth = 0 : vpdwDay = 0
                                    vpdwHour = 0 : vpdwMinute = 0 : vpdwSecond = 0
                                    vpwWord = 0

                                    array_data(0) = PINo
                                    array_data(1) = Backup_EastDate.ToString("dd/MM/yyyy HH:mm")


                                    Dim VerifyString As String = ""
                                    If PublicAttVerify = 0 Then
                                        VerifyString = "Password"
                                    ElseIf PublicAttVerify = 1 Then
                                        VerifyString = "Finger Print"
                                    Else
                                        VerifyString = PublicAttVerify
                                    End If


                                    Dim setString As String = ""
                                    Select Case InOutMode
                                        Case 0
                                            setString = "Check In"
                                        Case 1
                                            setString = "Check Out"
                                        Case 2
                                            setString = "Break Out"
                                        Case 3
                                            setString = "Break In"
                                        Case 4
                                            setString = "OT Check In"
                                        Case 5
                                            setString = "OT Check Out"
                                    End Select


                                    array_data(2) = VerifyString
                                    array_data(3) = setString
                                    array_data(4) = Att_DeviceName

                                    If Not DTFlag AndAlso (Backup_EastDate < DateStart Or Backup_EastDate > DateStop) Then
                                        array_data(0) = Nothing
                                    Else
                                        AttDataTable.Rows.Add(array_data)

                                        ' Only this TFT path exports in-range records to a file,
                                        ' and only when the global setting is exactly "Yes".
                                        If Var_Grobal.Var_AttTransactionExport = "Yes" Then
                                            Export.AutoExportToFile(PINo, Backup_EastDate, InOutMode)
                                        End If

                                        'Top of Counting Line Loop
                                        For Each DataRow As DataRow In EmpTable.Rows
                                            If DataRow("Emp_McId") = PINo Then
                                                Att_UserSN = DataRow("Emp_SN")

                                                'Top of Checking Line Loop with Same ID
                                                BackupINOUTFlag = False

                                                For Each checkRow As DataRow In InOutTable.Rows
                                                    If checkRow("Emp_ID") = Att_UserSN And checkRow("Emp_INOUT") = Backup_EastDate Then
                                                        BackupINOUTFlag = True
                                                        Exit For

                                                    ElseIf checkRow("Emp_INOUT") > Backup_EastDate Then
                                                        Exit For
                                                    End If
                                                Next
                                                'End Top of Checking Line Loop with Same ID

                                                If BackupINOUTFlag Then

                                                Else
                                                    NewAttCount += 1
                                                    QueryATTInOut.AddNew(Att_UserSN, Backup_EastDate,
                                                                         PublicAttVerify, InOutMode,
                                                                         Att_DeviceID, "Cable")
                                                End If

                                                Exit For
                                            End If
                                        Next

                                    End If

                                    IntParseX += 1

                                    bwReadAttLog.ReportProgress(IntParseX, array_data)

                                    If (bwReadAttLog.CancellationPending) Then
                                        Exit Do
                                    End If
                                Loop

                            Else
                                Do While czkem.GetGeneralLogDataStr(Att_DeviceSN, PINo, PublicAttVerify, InOutMode, SDK_Text)
                                    AllAttCount += 1
                                    ' The device text is parsed, formatted to minutes and
                                    ' converted back to Date, which drops any seconds before
                                    ' comparison and insert.
                                    Backup_EastDate = CDate(SDK_Text).ToString("yyyy/MM/dd HH:mm")

                                    Dim array_data(4) As Object

                                    array_data(0) = PINo
                                    array_data(1) = Backup_EastDate.ToString("dd/MM/yyyy HH:mm")


                                    Dim VerifyString As String = ""
                                    If PublicAttVerify = 0 Then
                                        VerifyString = "Password"
                                    ElseIf PublicAttVerify = 1 Then
                                        VerifyString = "Finger Print"
                                    Else
                                        VerifyString = PublicAttVerify
                                    End If


                                    Dim setString As String = ""
                                    Select Case InOutMode
                                        Case 0
                                            setString = "Check In"
                                        Case 1
                                            setString = "Check Out"
                                        Case 2
                                            setString = "Break Out"
                                        Case 3
                                            setString = "Break In"
                                        Case 4
                                            setString = "OT Check In"
                                        Case 5
                                            setString = "OT Check Out"
                                    End Select


                                    array_data(2) = VerifyString
                                    array_data(3) = setString
                                    array_data(4) = Att_DeviceName

                                    If Not DTFlag AndAlso (Backup_EastDate < DateStart Or Backup_EastDate > DateStop) Then
                                        array_data(0) = Nothing
                                    Else
                                        AttDataTable.Rows.Add(array_data)

                                        'Top of Counting Line Loop
                                        For Each DataRow As DataRow In EmpTable.Rows
                                            If DataRow("Emp_McId") = PINo Then
                                                Att_UserSN = DataRow("Emp_SN")

                                                'Top of Checking Line Loop with Same ID
                                                BackupINOUTFlag = False

                                                For Each checkRow As DataRow In InOutTable.Rows
                                                    If checkRow("Emp_ID") = Att_UserSN And checkRow("Emp_INOUT") = Backup_EastDate Then
                                                        BackupINOUTFlag = True
                                                        Exit For

                                                    ElseIf checkRow("Emp_INOUT") > Backup_EastDate Then
                                                        Exit For
                                                    End If
                                                Next
                                                'End Top of Checking Line Loop with Same ID

                                                If BackupINOUTFlag Then

                                                Else
                                                    NewAttCount += 1
                                                    QueryATTInOut.AddNew(Att_UserSN, Backup_EastDate,
                                                                         PublicAttVerify, InOutMode,
                                                                         Att_DeviceID, "Cable")
                                                End If

                                                Exit For
                                            End If
                                        Next

                                    End If

                                    IntParseX += 1

                                    bwReadAttLog.ReportProgress(IntParseX, array_data)

                                    If (bwReadAttLog.CancellationPending) Then
                                        Exit Do
                                    End If
                                Loop
                            End If
                        End If
                        ' The device is enabled again on both the normal and the error path, as in
                        ' the CB branch.
                        czkem.EnableDevice(Att_DeviceSN, True)
                    Catch ex As Exception
                        czkem.EnableDevice(Att_DeviceSN, True)
                        Throw
                    End Try

                End If
#End Region
            Case "FK"

#Region "FK Series"
                Dim axFK As AxFKAttendLib.AxFKAttend = Nothing
                axFK = work_arguments(2)

                Dim idwPIN2 As Integer, idwVerifyMode As Integer
                Dim idwInOutMode As Integer

                If Att_ConType = "USB Drive" Then
                    Try
                        ' The file name uses a three-digit SN, so SN 3 gives "AGL_003.txt" after
                        ' the NowIPAddress prefix.
                        Dim fileName As String = Var_Grobal.NowIPAddress & "AGL_" & Att_DeviceSN.ToString("000") & ".txt"

                        ' The file is loaded twice. The first pass only counts records into
                        ' AttMaxValue, and reloading starts the listing again for the real pass.
                        axFK.USBLoadGeneralLogDataFromFile(fileName)
                        Dim DTDate As Date
                        Do While axFK.GetGeneralLogData(idwPIN2, idwVerifyMode, idwInOutMode, DTDate) > 0
                            AttMaxValue += 1
                        Loop

                        axFK.USBLoadGeneralLogDataFromFile(fileName)
                        Do While axFK.GetGeneralLogData(idwPIN2, idwVerifyMode, idwInOutMode, DTDate) > 0
                            AllAttCount += 1
                            ' 32 is subtracted from the raw mode before mapping, so a raw 33
                            ' becomes 1, "Fp Verify". The reduced value is also what AddNew
                            ' stores.
                            idwVerifyMode -= 32

                            Dim vLogDate As Date = CDate(DTDate.ToString("yyyy/MM/dd HH:mm"))

                            Dim array_data(4) As Object

                            array_data(0) = idwPIN2
                            array_data(1) = vLogDate.ToString("dd/MM/yyyy HH:mm")

                            Dim VerifyString As String = ""
                            Select Case idwVerifyMode
                                Case 1
                                    VerifyString = "Fp Verify"
                                Case 2
                                    VerifyString = "Pass Verify"
                                Case 3
                                    VerifyString = "Card Verify"
                                Case 4
                                    VerifyString = "Pass+Fp Verify"
                                Case 5
                                    VerifyString = "Card+Fp Verify"
                                Case 6
                                    VerifyString = "Pass+Fp Verify"
                                Case 7
                                    VerifyString = "Card+Fp Verify"
                                Case 8
                                    VerifyString = "Job number Verify"
                                Case 9
                                    VerifyString = "Card+Pass Verify"
                                Case Else
                                    VerifyString = idwVerifyMode
                            End Select


                            Dim setString As String = ""
                            ' In this series codes 2 and 3 mean Break In and Break Out, the
                            ' reverse of the CB and CZ text, so the same code shows differently
                            ' depending on the device series.
                            Select Case idwInOutMode
                                Case 0
                                    setString = "Check In"
                                Case 1
                                    setString = "Check Out"
                                Case 2
                                    setString = "Break In"
                                Case 3
                                    setString = "Break Out"
                                Case 4
                                    setString = "OT Check In"
                                Case 5
                                    setString = "OT Check Out"
                            End Select

                            array_data(2) = VerifyString
                            array_data(3) = setString
                            array_data(4) = Att_DeviceName

                            If Not DTFlag AndAlso (vLogDate < DateStart Or vLogDate > DateStop) Then
                                array_data(0) = Nothing
                            Else
                                AttDataTable.Rows.Add(array_data)


                                'Top of Counting Line Loop
                                For Each DataRow As DataRow In EmpTable.Rows
                                    If DataRow("Emp_McId") = idwPIN2 Then
                                        Att_UserSN = DataRow("Emp_SN")


                                        'Top of Checking Line Loop with Same ID
                                        BackupINOUTFlag = False

                                        For Each checkRow As DataRow In InOutTable.Rows
                                            If checkRow("Emp_ID") = Att_UserSN And checkRow("Emp_INOUT") = vLogDate Then
                                                BackupINOUTFlag = True
                                                Exit For

                                            ElseIf checkRow("Emp_INOUT") > vLogDate Then
                                                Exit For
                                            End If
                                        Next
                                        'End Top of Checking Line Loop with Same ID

                                        If BackupINOUTFlag Then

                                        Else
                                            NewAttCount += 1
                                            QueryATTInOut.AddNew(Att_UserSN, vLogDate,
                                                                 idwVerifyMode, idwInOutMode,
                                                                 Att_DeviceID, "USB Drive")
                                        End If

                                        Exit For
                                    End If
                                Next

                            End If

                            IntParseX += 1

                            bwReadAttLog.ReportProgress(IntParseX, array_data)

                            If (bwReadAttLog.CancellationPending) Then
                                Exit Do
                            End If

                        Loop

                    Catch ex As Exception
                        Throw
                    End Try

                ElseIf Att_ConType = "TCP/IP" Or Att_ConType = "RS232/RS485" Or Att_ConType = "USB Cable" Then
                    Try

                        Dim DTDate As Date
                        ' The device is disabled for the read, GetDeviceStatus with index 8 fills
                        ' AttMaxValue, and LoadGeneralLogData fills the buffer that
                        ' GetGeneralLogData walks.
                        axFK.EnableDevice(0)
                        axFK.GetDeviceStatus(8, AttMaxValue)

                        axFK.LoadGeneralLogData(0)
                        ' This loop continues only while the call returns exactly 1, unlike the
                        ' USB path, which accepts any positive value.
                        Do While axFK.GetGeneralLogData(idwPIN2, idwVerifyMode, idwInOutMode, DTDate) = 1
                            AllAttCount += 1
                            ' The same 32 offset is applied as in the USB path, for example a raw
                            ' 35 becomes 3, "Card Verify".
                            idwVerifyMode -= 32

                            Dim vLogDate As Date = CDate(DTDate.ToString("yyyy/MM/dd HH:mm"))

                            Dim array_data(4) As Object

                            array_data(0) = idwPIN2
                            array_data(1) = vLogDate.ToString("dd/MM/yyyy HH:mm")

                            Dim VerifyString As String = ""
                            Select Case idwVerifyMode
                                Case 1
                                    VerifyString = "Fp Verify"
                                Case 2
                                    VerifyString = "Pass Verify"
                                Case 3
                                    VerifyString = "Card Verify"
                                Case 4
                                    VerifyString = "Pass+Fp Verify"
                                Case 5
                                    VerifyString = "Card+Fp Verify"
                                Case 6
                                    VerifyString = "Pass+Fp Verify"
                                Case 7
                                    VerifyString = "Card+Fp Verify"
                                Case 8
                                    VerifyString = "Job number Verify"
                                Case 9
                                    VerifyString = "Card+Pass Verify"
                                Case Else
                                    VerifyString = idwVerifyMode
                            End Select


                            Dim setString As String = ""
                            Select Case idwInOutMode
                                Case 0
                                    setString = "Check In"
                                Case 1
                                    setString = "Check Out"
                                Case 2
                                    setString = "Break In"
                                Case 3
                                    setString = "Break Out"
                                Case 4
                                    setString = "OT Check In"
                                Case 5
                                    setString = "OT Check Out"
                            End Select


                            array_data(2) = VerifyString
                            array_data(3) = setString
                            array_data(4) = Att_DeviceName

                            If Not DTFlag AndAlso (vLogDate < DateStart Or vLogDate > DateStop) Then
                                array_data(0) = Nothing
                            Else
                                AttDataTable.Rows.Add(array_data)


                                'Top of Counting Line Loop
                                For Each DataRow As DataRow In EmpTable.Rows
                                    If DataRow("Emp_McId") = idwPIN2 Then
                                        Att_UserSN = DataRow("Emp_SN")


                                        'Top of Checking Line Loop with Same ID
                                        BackupINOUTFlag = False

                                        For Each checkRow As DataRow In InOutTable.Rows
                                            If checkRow("Emp_ID") = Att_UserSN And checkRow("Emp_INOUT") = vLogDate Then
                                                BackupINOUTFlag = True
                                                Exit For

                                            ElseIf checkRow("Emp_INOUT") > vLogDate Then
                                                Exit For
                                            End If
                                        Next
                                        'End Top of Checking Line Loop with Same ID

                                        If BackupINOUTFlag Then

                                        Else
                                            NewAttCount += 1
                                            QueryATTInOut.AddNew(Att_UserSN, vLogDate,
                                                                 idwVerifyMode, idwInOutMode,
                                                                 Att_DeviceID, "Cable")
                                        End If

                                        Exit For
                                    End If
                                Next

                            End If

                            IntParseX += 1

                            bwReadAttLog.ReportProgress(IntParseX, array_data)

                            If (bwReadAttLog.CancellationPending) Then
                                Exit Do
                            End If


                        Loop

                        ' The device is enabled again whether the loop finished, was cancelled or
                        ' threw.
                        axFK.EnableDevice(1)
                    Catch ex As Exception
                        axFK.EnableDevice(1)
                        Throw
                    End Try
                End If
#End Region
        End Select

    End Sub

    ''' <summary>
    ''' Runs on the UI thread for every record reported. It appends in-range records to the form's
    ''' grid and updates the caption and progress bar.
    ''' </summary>
    Private Sub bwReadAttLog_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwReadAttLog.ProgressChanged
        Dim arrChange As Object() = e.UserState

        ' This is a late-bound comparison with Nothing, which treats 0 and empty text as equal to
        ' Nothing. Filtered records are skipped, and so are records whose user number is 0 or
        ' empty.
        If arrChange(0) <> Nothing Then
            FormReadAttLog.dgvAttLog.Rows.Add(arrChange)
        End If

        FormReadAttLog.CaptionLoadAtt.Text = LangText("Loading") & "( " & NowReadDevice & "/" & DgvConnectCount & " )"

        ' The maximum is set before the value because ProgressBar.Value must lie between 0 and
        ' Maximum. The reported count must therefore not exceed AttMaxValue.
        FormReadAttLog.PgLoadAtt.Maximum = AttMaxValue
        FormReadAttLog.PgLoadAtt.Value = e.ProgressPercentage
        FormReadAttLog.CaptionPercent.Text = e.ProgressPercentage & " / " & AttMaxValue


    End Sub

    ''' <summary>
    ''' Runs on the UI thread after each device. An error is recorded but does not stop the chain:
    ''' for example, with three devices where the second fails, the third is still read and the
    ''' final caption shows the second device's message.
    ''' </summary>
    Private Sub bwReadAttLog_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwReadAttLog.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            ReadErrorText = e.Error.Message
        End If
        ' CheckReadAtt starts the next device, or sets ResultFlag False when the index passes
        ' DgvConnectCount or a cancel was requested.
        NowReadDevice += 1
        CheckReadAtt(NowReadDevice, DGV2Read, ResultFlag)
        If ResultFlag = False Then
            ' A device's error, if any, takes the place of the success text.
            FormReadAttLog.CaptionLoadAtt.Text = If(ReadErrorText <> "", ReadErrorText, LangText("Download successfully")) & " (" & FormReadAttLog.dgvAttLog.RowCount & ")"

            ' Restores the bar and buttons for the next sync. The caption keeps the final result
            ' text and row count.
            FormReadAttLog.PgLoadAtt.Maximum = 100
            FormReadAttLog.PgLoadAtt.Value = 0
            FormReadAttLog.CaptionPercent.Text = "0"

            FormReadAttLog.PgLoadAtt.Visible = False
            FormReadAttLog.CaptionPercent.Visible = False
            FormReadAttLog.btnCancel.Enabled = False
            FormReadAttLog.btnRead.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the flag before CancelAsync, so CheckReadAtt refuses the next device even if the worker
    ''' completes at once. The running worker stops at its next check of CancellationPending.
    ''' </summary>
    Public Sub CancelSync()
        CancelRequested = True
        bwReadAttLog.CancelAsync()
    End Sub

#End Region

End Module
End Namespace
