' Reads the attendance logs of every connected fingerprint device one device at a time, shows each
' punch in a shared table and saves new punches to the database. ReadAttLog collects the connected
' device IDs and starts the first read through CheckReadAtt and RunReadAttLog, which hand a packed
' argument array to a BackgroundWorker. DoWork picks a reading path from the device series and
' connection type, filters punches by the date window, and stores any punch whose machine ID
' matches an employee and is not already in the in/out table. Each RunWorkerCompleted moves to the
' next device. When none are left, or the run is cancelled, it disconnects all devices, can export
' a period of ATT_INOUT to a file, restarts the main form's timer worker and closes
' FormAutoConnect. All state lives in module fields, and ReadAttLog must run before CancelSync
' because it creates the worker.
Imports System.IO
Imports System.Text
Imports System.ComponentModel
Imports ObnoLio.SytaToDatabase
Imports ObnoLio.SytaToIO

Namespace SytaToFpDevice
''' <summary>
''' Every call shares these module fields, so a second ReadAttLog started while a sequence is still
''' running resets the same fields and replaces the worker reference.
''' </summary>
Module ReadAttLogAuto
    ''' <summary>
    ''' Declared WithEvents, so each time ReadAttLog assigns a new instance, the Handles methods
    ''' below attach to that instance automatically.
    ''' </summary>
    Private WithEvents bwReadAttLog As BackgroundWorker
    ''' <summary>
    ''' Replaced by reference with the caller's table in ReadAttLog, so rows the caller changes are
    ''' seen here. Matched against the device enroll number through Emp_McId.
    ''' </summary>
    Private EmpTable As New DataTable
    ''' <summary>
    ''' Also the caller's table. The duplicate check stops scanning at the first row later than the
    ''' punch, so it only works if the rows are in ascending Emp_INOUT order.
    ''' </summary>
    Private InOutTable As New DataTable
    ''' <summary>
    ''' Kept so that RunWorkerCompleted can find the connection row of the next device without the
    ''' caller passing it again.
    ''' </summary>
    Private Table2Read As DataTable
    ''' <summary>
    ''' Collects the display rows of every device in one ReadAttLog run. It is cleared only at the
    ''' start of a run, not between devices.
    ''' </summary>
    Private AttDataTable As New DataTable
    ''' <summary>
    ''' Number of connected devices found, which is also the highest valid index into ArrDeviceID.
    ''' </summary>
    Private DgvConnectCount As Integer = 0
    ''' <summary>
    ''' One-based position of the device being read. CheckReadAtt treats any value outside 1 to
    ''' DgvConnectCount as the end of the run.
    ''' </summary>
    Private NowReadDevice As Integer = 0
    ''' <summary>
    ''' One-based list of connected device IDs. Index 0 is never filled.
    ''' </summary>
    Private ArrDeviceID(0) As Integer
    ''' <summary>
    ''' Number of log records on the current device, taken either from a counting pass or from the
    ''' device status. Above the auto-clear threshold, the device log is cleared after a complete
    ''' read.
    ''' </summary>
    Private AttMaxValue As Integer = 0
    ''' <summary>
    ''' Set through CheckReadAtt's ByRef flag. True means a device read was started; False means the
    ''' run must finish.
    ''' </summary>
    Private ResultFlag As Boolean
    ''' <summary>
    ''' Loaded from Device_Connection at the start of each run and used during export to turn a
    ''' stored device ID into its Device_SN.
    ''' </summary>
    Private DT_Device As New DataTable
    Private DT_DeviceFlag As Boolean
    ''' <summary>
    ''' Date window and all-dates flag. They are copied into the worker argument array because
    ''' DoWork uses its own same-named locals.
    ''' </summary>
    Private PublicDateStart As Date
    Private PublicDateStop As Date
    Private PublicDateFlag As Boolean

    ''' <summary>
    ''' Entry point of a run. For example, connection rows with Device_Connected True, False, True
    ''' and IDs 5, 7, 9 give ArrDeviceID = {0, 5, 9} and DgvConnectCount = 2, and device 5 is read
    ''' first. With no connected rows, no read starts, and the completion handler is called directly
    ''' so the disconnect, export and close steps still run.
    ''' </summary>
    Sub ReadAttLog(ByVal dtConnect As DataTable, ByVal psEmpTable As DataTable, ByVal psInOutTable As DataTable, ByVal psDateStart As Date, ByVal psDateStop As Date, ByVal psAllDateFlag As Boolean)
        ' The columns are cleared and added again on every call. Adding a column whose name
        ' already exists throws, so this step is needed for a second run to work.
        AttDataTable.Columns.Clear()
        AttDataTable.Columns.Add("AttUserSN", GetType(String))
        AttDataTable.Columns.Add("AttTime", GetType(String))
        AttDataTable.Columns.Add("AttVerify", GetType(String))
        AttDataTable.Columns.Add("AttInOut", GetType(String))
        AttDataTable.Columns.Add("AttDevice", GetType(String))
        ' DT_Device must be filled before any export, because the export's device lookup reads it.
        QuerySelectCommand.GetTable("*", "Device_Connection", "", DT_Device, DT_DeviceFlag)
        EmpTable = psEmpTable
        InOutTable = psInOutTable
        PublicDateStart = psDateStart
        PublicDateStop = psDateStop
        PublicDateFlag = psAllDateFlag
        ' Drops the IDs of the previous run. Slot 0 stays as the unused placeholder.
        ReDim ArrDeviceID(0)
        DgvConnectCount = 0
        NowReadDevice = 0
        For Each r As DataRow In dtConnect.Rows
            If r.Item("Device_Connected") = True Then
                DgvConnectCount = DgvConnectCount + 1
                ' The array grows by one for each connected device, so the index of each new ID
                ' equals the running count.
                ReDim Preserve ArrDeviceID(DgvConnectCount)
                ArrDeviceID(DgvConnectCount) = r.Item("Device_ID")
            End If
        Next
        ' A fresh worker is created for each run. Progress reporting and cancellation are enabled
        ' so that DoWork can call ReportProgress and CancelSync can stop it.
        bwReadAttLog = New BackgroundWorker
        bwReadAttLog.WorkerReportsProgress = True
        bwReadAttLog.WorkerSupportsCancellation = True
        AttDataTable.Rows.Clear()
        ' Moves to position 1, the first connected device.
        NowReadDevice = NowReadDevice + 1
        Table2Read = dtConnect
        CheckReadAtt(NowReadDevice, Table2Read, ResultFlag)
        ' If nothing could be started, the completion handler runs directly with Nothing as its
        ' arguments. The handler never reads e, and its own increment and CheckReadAtt call lead
        ' it straight to the finishing steps.
        If ResultFlag = False Then bwReadAttLog_RunWorkerCompleted(bwReadAttLog, Nothing)
    End Sub

    ''' <summary>
    ''' Finds the connection row whose Device_ID equals ArrDeviceID(ReadNo) and starts its read.
    ''' Bflag becomes False when ReadNo is out of range, when cancellation is pending, or when
    ''' starting throws. CancellationPending stays set after a cancelled worker finishes, so a
    ''' cancel stops the chain here. The worker is no longer busy inside its own RunWorkerCompleted,
    ''' which lets the next RunWorkerAsync start from there.
    ''' </summary>
    Private Sub CheckReadAtt(ByVal ReadNo As Integer, ByVal dtConnect As DataTable, ByRef Bflag As Boolean)
        Try
            ' `And` evaluates every operand. That is fine here only because ReadAttLog has already
            ' created bwReadAttLog.
            If ReadNo > 0 And ReadNo <= DgvConnectCount And Not bwReadAttLog.CancellationPending = True Then
                For Each r As DataRow In dtConnect.Rows
                    If r.Item("Device_ID") = ArrDeviceID(ReadNo) Then
                        Bflag = True
                        ' Bflag is set before the read starts. If RunWorkerAsync throws, the Catch
                        ' puts it back to False.
                        RunReadAttLog(True, r.Item("Device_Series"), r.Item("Device_ID"), r.Item("Device_SN"), r.Item("Device_Name"), r.Item("Device_ConType"))
                        Exit Sub
                    End If
                Next
            Else
                Bflag = False
                Exit Sub
            End If
        Catch ex As Exception
            Bflag = False
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Packs everything the worker needs into one nine-slot array. DoWork reads it by position: 0
    ''' series, 1 serial number, 2 device control, 3 ID, 4 name, 5 connection type, 6 and 7 window
    ''' start and stop, 8 all-dates flag. Both sides must keep this layout in step. Slot 2 stays
    ''' Nothing for any series other than CB, CZ or FK.
    ''' </summary>
    Private Sub RunReadAttLog(ByVal Flag As Boolean, ByVal Device_Series As String, ByVal Device_ID As Integer, ByVal Device_SN As Integer, ByVal Device_Name As String, ByVal Device_ConType As String)
        If Flag = True Then
            Dim AttLogArr(8) As Object
            AttLogArr(0) = Device_Series
            AttLogArr(1) = Device_SN
            ' The device control object is fetched here, on the calling thread, and passed to the
            ' worker inside the array.
            If Device_Series = "CB" Then
                AttLogArr(2) = Var_Device.GetFpControl_CB(Device_ID)
            ElseIf Device_Series = "CZ" Then
                AttLogArr(2) = Var_Device.GetFpControl_CZ(Device_ID)
            ElseIf Device_Series = "FK" Then
                AttLogArr(2) = Var_Device.GetFpControl_FK(Device_ID)
            End If
            AttLogArr(3) = Device_ID
            AttLogArr(4) = Device_Name
            AttLogArr(5) = Device_ConType
            AttLogArr(6) = PublicDateStart
            AttLogArr(7) = PublicDateStop
            AttLogArr(8) = PublicDateFlag
            ' Throws if the worker is still busy. CheckReadAtt catches that and reports False.
            bwReadAttLog.RunWorkerAsync(AttLogArr)
        End If
    End Sub

    ''' <summary>
    ''' Reads one device's log on the worker thread. Each branch turns a record into a five-column
    ''' display row, applies the date window, adds in-window rows to AttDataTable, saves punches
    ''' that are not already stored, and reports progress. Branches catch their own exceptions, so a
    ''' failing device normally ends quietly and the chain continues in RunWorkerCompleted.
    ''' </summary>
    Private Sub bwReadAttLog_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwReadAttLog.DoWork
        'Set CurrentCulture to en-US for read/save to attlog
        ' The caller's culture is put back at the end: the runtime carries the worker's culture on
        ' into RunWorkerCompleted, whose export reads dates in the caller's (FormMain's) culture.
        Dim CallerCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        ' Under en-US, the CDate parsing and date-string round trips below give the same result
        ' whatever the user's culture is.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Dim DataStr As String = ""
        Dim DeviceSeries As String = ""
        Dim DeviceVersion As String = ""
        Dim DeviceCon As String = ""
        Dim Cancel As Boolean
        Dim PassUserSN As String = ""
        Dim EnrollNumber As Integer
        Dim VerifyMode As Integer
        Dim InOutMode As Integer
        Dim CurrentPosition As Integer = 0
        Dim ObjArray As Object()
        ' The layout of this array is set by RunReadAttLog.
        ObjArray = e.Argument
        DeviceSeries = ObjArray(0)
        Dim DeviceSN As Integer = ObjArray(1)
        Dim DeviceID As Integer = ObjArray(3)
        Dim DeviceName As String = ObjArray(4)
        Dim DeviceConType As String = ObjArray(5)
        ' The returned text chooses between the two CZ cable read loops. Only "TFT" uses the loop
        ' that returns separate date parts.
        DeviceVersion = DeviceFunction.GetDiviceVer(DeviceID)
        ' These locals hide the module fields of the same name, so the worker uses the values
        ' copied into the array.
        Dim PublicDateStart As Date = ObjArray(6)
        Dim PublicDateStop As Date = ObjArray(7)
        Dim PublicDateFlag As Boolean = ObjArray(8)
        'Clear number att
        Var_Device.AllAttCount = 0
        ' The counters are reset for each device, so AllAttCount and NewAttCount describe only the
        ' device being read, not the whole run.
        Var_Device.NewAttCount = 0
        AttMaxValue = 0
        Select Case DeviceSeries
            Case "CB"
                Dim FpControlCB As AxSB100PCLib.AxSB100PC = Nothing
                Try
                    FpControlCB = ObjArray(2)
                    ' The device is called with 0 before reading and with -1 afterwards, on both
                    ' the normal and the exception path.
                    FpControlCB.EnableDevice(DeviceSN, 0)
                    Dim dwEnrollNumber As Integer
                    Dim dwEnrollNumberTemp As Integer
                    Dim dwMachineNumberTemp As Integer
                    Dim dwYearTemp As Integer
                    Dim dwMonthTemp As Integer
                    Dim dwDayTemp As Integer
                    Dim dwHourTemp As Integer
                    Dim dwMinuteTemp As Integer
                    Dim dwVerifyModeTemp As Integer
                    ' Both ByRef inputs are seeded with the device serial number before the first
                    ' GetAllGLogData call.
                    dwEnrollNumber = DeviceSN
                    dwMachineNumberTemp = dwEnrollNumber
                    ' This first pass only counts records into AttMaxValue. After a 100 ms pause
                    ' the log is loaded again from the start and processed.
                    If FpControlCB.ReadAllGLogData(DeviceSN) Then
                        Do While FpControlCB.GetAllGLogData(DeviceSN, dwEnrollNumber, dwEnrollNumberTemp, dwMachineNumberTemp, dwVerifyModeTemp, dwYearTemp, dwMonthTemp, dwDayTemp, dwHourTemp, dwMinuteTemp)
                            AttMaxValue += 1
                        Loop
                    End If
                    System.Threading.Thread.Sleep(100)
                    If FpControlCB.ReadAllGLogData(DeviceSN) Then
                        Do While FpControlCB.GetAllGLogData(DeviceSN, dwEnrollNumber, dwEnrollNumberTemp, dwMachineNumberTemp, dwVerifyModeTemp, dwYearTemp, dwMonthTemp, dwDayTemp, dwHourTemp, dwMinuteTemp)
                            Var_Device.AllAttCount += 1
                            Dim dwInOut As Integer = 0
                            Dim dwVerifyStr As String
                            ' Builds the punch time as text from the date and time parts and
                            ' parses it back under en-US. TimeSerial receives 0 seconds, so every
                            ' CB punch falls on a whole minute.
                            Dim AttTime As Date = CDate(DateSerial(dwYearTemp, dwMonthTemp, dwDayTemp).ToShortDateString & " " & TimeSerial(dwHourTemp, dwMinuteTemp, 0).ToShortTimeString)
                            Dim Arr(4) As Object
                            ' Codes 1, 23 and 26 show as Finger Print, 2, 24 and 27 as Password,
                            ' and 3, 25 and 28 as Card. Only 26 to 28 are marked as check-out. For
                            ' example, 27 gives "Password" and "Check Out". Any other code is
                            ' shown as its number and treated as check-in.
                            If dwVerifyModeTemp = 1 Then
                                dwVerifyStr = "Finger Print"
                                dwInOut = 0
                            ElseIf dwVerifyModeTemp = 2 Then
                                dwVerifyStr = "Password"
                                dwInOut = 0
                            ElseIf dwVerifyModeTemp = 3 Then
                                dwVerifyStr = "Card"
                                dwInOut = 0
                            ElseIf dwVerifyModeTemp = 23 Then
                                dwVerifyStr = "Finger Print"
                                dwInOut = 0
                            ElseIf dwVerifyModeTemp = 24 Then
                                dwVerifyStr = "Password"
                                dwInOut = 0
                            ElseIf dwVerifyModeTemp = 25 Then
                                dwVerifyStr = "Card"
                                dwInOut = 0
                            ElseIf dwVerifyModeTemp = 26 Then
                                dwVerifyStr = "Finger Print"
                                dwInOut = 1
                            ElseIf dwVerifyModeTemp = 27 Then
                                dwVerifyStr = "Password"
                                dwInOut = 1
                            ElseIf dwVerifyModeTemp = 28 Then
                                dwVerifyStr = "Card"
                                dwInOut = 1
                            Else
                                dwVerifyStr = dwVerifyModeTemp
                                dwInOut = 0
                            End If
                            Arr(0) = dwEnrollNumberTemp
                            ' The CB display format includes seconds, which are always :00 here.
                            ' The other branches show minutes only.
                            Arr(1) = AttTime.ToString("dd/MM/yyyy HH:mm:ss")
                            Dim InOutStr As String = ""
                            ' dwInOut can only be 0 or 1 in this branch, so the label is always
                            ' Check In or Check Out.
                            Select Case dwInOut
                                Case 0
                                    InOutStr = "Check In"
                                Case 1
                                    InOutStr = "Check Out"
                                Case 2
                                    InOutStr = "Break Out"
                                Case 3
                                    InOutStr = "Break In"
                                Case 4
                                    InOutStr = "OT Check In"
                                Case 5
                                    InOutStr = "OT Check Out"
                            End Select
                            Arr(2) = dwVerifyStr
                            Arr(3) = InOutStr
                            Arr(4) = DeviceName
                            ' The window check is inclusive and compares full date-time values. A
                            ' punch outside the window is neither added nor saved, but its row is
                            ' still passed to ReportProgress with Arr(0) cleared.
                            If PublicDateFlag = False AndAlso (AttTime < PublicDateStart Or AttTime > PublicDateStop) Then
                                Arr(0) = Nothing
                            Else
                                AttDataTable.Rows.Add(Arr)
                                ' Only the first employee whose Emp_McId equals the enroll number
                                ' is used. Its in/out rows are scanned for an exact time match,
                                ' and the scan stops at the first later row. A match means the
                                ' punch is already stored. Otherwise it is counted as new and
                                ' saved with connection label "Cable". A punch that matches no
                                ' employee is shown but never saved.
                                For Each r As DataRow In EmpTable.Rows
                                    If r.Item("Emp_McId") = dwEnrollNumberTemp Then
                                        PassUserSN = r.Item("Emp_SN")
                                        Dim ChkFlag As Boolean = False
                                        For Each rIO As DataRow In InOutTable.Rows
                                            If rIO.Item("Emp_ID") = PassUserSN And rIO.Item("Emp_INOUT") = AttTime Then
                                                ChkFlag = True
                                                Exit For
                                            End If
                                            If rIO.Item("Emp_INOUT") > AttTime Then
                                                Exit For
                                            End If
                                        Next
                                        If ChkFlag = True Then Exit For
                                        Var_Device.NewAttCount += 1
                                        QueryATTInOut.AddNew(PassUserSN, AttTime, dwVerifyModeTemp, dwInOut, DeviceID, "Cable")
                                        Exit For
                                    End If
                                Next
                            End If
                            ' ProgressChanged is empty, so the position and row sent here have no
                            ' effect in this module.
                            bwReadAttLog.ReportProgress(CurrentPosition, Arr)
                            ' Checked after every record. Leaving the loop still reaches the
                            ' EnableDevice(-1) call below.
                            If bwReadAttLog.CancellationPending = True Then
                                Exit Do
                            End If
                        Loop
                    End If
                    ' The CB path never clears the device log, whatever AttMaxValue is.
                    FpControlCB.EnableDevice(DeviceSN, -1)
                Catch ex As Exception
                    ' The exception is not reported. Re-enabling the device is the only recovery
                    ' step.
                    FpControlCB.EnableDevice(DeviceSN, -1)
                End Try
            Case "CZ"
                Dim FpControlCZ As zkemkeeper.CZKEM = Nothing
                FpControlCZ = ObjArray(2)
                ' All three USB drive connection types read the same tab-separated file format.
                If DeviceConType = "USB Drive(5Code)" Or DeviceConType = "USB Drive(9Code)" Or DeviceConType = "USB Drive" Then
                    '-----------------------USB DRIVE------------------------
                    Try
                        ' DeviceSN 3 opens NowIPAddress & "3_attlog.dat", with no padding. A
                        ' missing file or any line that fails to parse ends this device's read in
                        ' the Catch, which names the device and the error; punches saved before
                        ' that point stay saved.
                        Dim fs As FileStream = New FileStream(Var_Grobal.NowIPAddress & DeviceSN & "_attlog.dat", FileMode.Open, FileAccess.Read)
                        ' Disposing the reader at End Using also closes the FileStream it wraps.
                        Using reader As StreamReader = New StreamReader(fs)
                        reader.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
                        ' Peek returns -1 at the end of the file, so every line is read, including
                        ' the last one when it has no line break.
                        Do While reader.Peek > -1
                            'lem 2 so dau tien
                            Dim strTemp As String = reader.ReadLine : Dim iPos As Integer
                            'Lay machine number
                            Dim strDeviceSN As String = Mid(strTemp, 1, strTemp.IndexOf(vbTab))
                            'dua ve vi tri cua chu tiep theo la so
                            iPos = strTemp.IndexOf(vbTab) + 2 : strTemp = Mid(strTemp, iPos)
                            'Lay ngay trong attlog
                            Dim strAttTime As String = Mid(strTemp, 1, 19)
                            'ra dang chuoi
                            iPos = strTemp.IndexOf(vbTab) + 2 : strTemp = Mid(strTemp, iPos)
                            ' Mid is one-based and IndexOf is zero-based, so IndexOf + 2 is the
                            ' position just past the tab. For example, with strTemp = "12\t34",
                            ' IndexOf gives 2 and iPos is 4, so Mid(strTemp, 1, 2) is "12" and
                            ' Mid(strTemp, 4) is "34". The lines after this one take the third,
                            ' fourth and fifth fields the same way. A line needs a tab after its
                            ' fifth field; otherwise the length becomes negative, Mid throws, and
                            ' the read ends in the Catch.
                            iPos = strTemp.IndexOf(vbTab) + 2 : Dim strVerify As String = Mid(strTemp, 1, iPos - 2) : strTemp = Mid(strTemp, iPos)
                            iPos = strTemp.IndexOf(vbTab) + 2 : Dim strInOut As String = Mid(strTemp, 1, iPos - 2) : strTemp = Mid(strTemp, iPos)
                            iPos = strTemp.IndexOf(vbTab) + 2 : Dim strVerifyMode As String = Mid(strTemp, 1, iPos - 2) : strTemp = Mid(strTemp, iPos)
                            ' Only the first character of the sixth field is taken, and strVerify
                            ' and strWorkCode are not used afterwards.
                            iPos = strTemp.IndexOf(vbTab) + 2 : Dim strWorkCode As String = Mid(strTemp, 1, 1)
                            Var_Device.AllAttCount += 1
                            Dim arrString(4) As Object
                            ' strAttTime holds the first 19 characters of the second field. The
                            ' round trip through the "yyyy/MM/dd HH:mm" text drops the seconds, so
                            ' the stored punch time is always on a whole minute.
                            Dim AttTime As Date = CDate(CDate(strAttTime).ToString("yyyy/MM/dd HH:mm"))
                            arrString(0) = strDeviceSN
                            arrString(1) = AttTime.ToString("dd/MM/yyyy HH:mm")
                            ' CDbl throws on text that is not a number, which ends the file read
                            ' in the Catch. Codes other than 0 and 1 are shown as they appear in
                            ' the file.
                            If CDbl(strVerifyMode) = 0 Then
                                arrString(2) = "Password"
                            ElseIf CDbl(strVerifyMode) = 1 Then
                                arrString(2) = "Finger Print"
                            Else
                                arrString(2) = strVerifyMode
                            End If
                            Dim InOutStr As String = ""
                            ' strInOut is a string, and each Case compares it as a number, so "1"
                            ' selects Check Out. A value outside 0 to 5 leaves the label empty.
                            Select Case strInOut
                                Case 0
                                    InOutStr = "Check In"
                                Case 1
                                    InOutStr = "Check Out"
                                Case 2
                                    InOutStr = "Break Out"
                                Case 3
                                    InOutStr = "Break In"
                                Case 4
                                    InOutStr = "OT Check In"
                                Case 5
                                    InOutStr = "OT Check Out"
                            End Select
                            arrString(3) = InOutStr
                            arrString(4) = DeviceName
                            If PublicDateFlag = False AndAlso (AttTime < PublicDateStart Or AttTime > PublicDateStop) Then
                                arrString(0) = Nothing
                            Else
                                AttDataTable.Rows.Add(arrString)
                                For Each r As DataRow In EmpTable.Rows
                                    If r.Item("Emp_McId") = strDeviceSN Then
                                        PassUserSN = r.Item("Emp_SN")
                                        Dim ChkFlag As Boolean = False
                                        For Each rIO As DataRow In InOutTable.Rows
                                            If rIO.Item("Emp_ID") = PassUserSN And rIO.Item("Emp_INOUT") = AttTime Then
                                                ChkFlag = True
                                                Exit For
                                            End If
                                            If rIO.Item("Emp_INOUT") > AttTime Then
                                                Exit For
                                            End If
                                        Next
                                        If ChkFlag = True Then Exit For
                                        Var_Device.NewAttCount += 1
                                        ' Stored with the file's verify and in/out codes converted
                                        ' by CInt, under connection label "USB Drive".
                                        QueryATTInOut.AddNew(PassUserSN, AttTime, CInt(strVerifyMode), CInt(strInOut), DeviceID, "USB Drive")
                                        Exit For
                                    End If
                                Next
                            End If
                            ' This loop does not increment CurrentPosition and does not check
                            ' CancellationPending, so a cancel takes effect only after the whole
                            ' file has been read.
                            bwReadAttLog.ReportProgress(CurrentPosition, arrString)
                        Loop
                        reader.Close()
                        End Using
                    Catch ex As Exception
                        MsgBox(DeviceName & ": " & ex.Message)
                    End Try
                ElseIf DeviceConType = "TCP/IP" Or DeviceConType = "RS232/RS485" Or DeviceConType = "USB Cable" Then
                    '-------------------------TCP/IP, RS232/485, USB CALBE----------------
                    Try
                        Dim Year_T As Integer = 0
                        Dim Month_T As Integer = 0
                        Dim Day_T As Integer = 0
                        Dim Hour_T As Integer = 0
                        Dim Minute_T As Integer = 0
                        Dim Second_T As Integer = 0
                        Dim WorkCode_T As Integer = 0
                        ' The device is disabled before the read and re-enabled on both the normal
                        ' and the exception path. GetDeviceStatus with code 6 fills AttMaxValue,
                        ' which later decides whether the log is cleared.
                        FpControlCZ.EnableDevice(DeviceSN, False)
                        FpControlCZ.GetDeviceStatus(DeviceSN, 6, AttMaxValue)
                        ' Nothing is read if loading the general log fails, but the clear check
                        ' and re-enabling below still run.
                        If FpControlCZ.ReadGeneralLogData(DeviceSN) Then
                            If DeviceVersion = "TFT" Then
                                Do While FpControlCZ.SSR_GetGeneralLogData(DeviceSN, EnrollNumber, VerifyMode, InOutMode, Year_T, Month_T, Day_T, Hour_T, Minute_T, Second_T, WorkCode_T)
                                    Var_Device.AllAttCount += 1
                                    ' The date and time parts are joined as text and parsed back
                                    ' under en-US. Seconds are passed as 0, so the punch time is
                                    ' on a whole minute.
                                    Dim AttTime As Date = CDate(DateSerial(Year_T, Month_T, Day_T) & " " & TimeSerial(Hour_T, Minute_T, 0))
                                    Dim Arr(4) As Object
                                    ' The ByRef parts are reset to 0 before the next
                                    ' SSR_GetGeneralLogData call fills them again.
                                    Year_T = 0 : Month_T = 0 : Day_T = 0 : Hour_T = 0 : Minute_T = 0 : Second_T = 0 : WorkCode_T = 0
                                    Arr(0) = EnrollNumber
                                    Arr(1) = AttTime.ToString("dd/MM/yyyy HH:mm")
                                    Dim VerStr As String
                                    If VerifyMode = 0 Then
                                        VerStr = "Password"
                                    ElseIf VerifyMode = 1 Then
                                        VerStr = "Finger Print"
                                    Else
                                        VerStr = VerifyMode
                                    End If
                                    Dim InOutStr As String = ""
                                    Select Case InOutMode
                                        Case 0
                                            InOutStr = "Check In"
                                        Case 1
                                            InOutStr = "Check Out"
                                        Case 2
                                            InOutStr = "Break Out"
                                        Case 3
                                            InOutStr = "Break In"
                                        Case 4
                                            InOutStr = "OT Check In"
                                        Case 5
                                            InOutStr = "OT Check Out"
                                    End Select
                                    Arr(2) = VerStr
                                    Arr(3) = InOutStr
                                    Arr(4) = DeviceName
                                    If PublicDateFlag = False AndAlso (AttTime < PublicDateStart Or AttTime > PublicDateStop) Then
                                        Arr(0) = Nothing
                                    Else
                                        AttDataTable.Rows.Add(Arr)
                                        ' Only this TFT loop writes each in-window punch to the
                                        ' transaction export file. It does so before the employee
                                        ' match, so punches that match no employee are written
                                        ' too.
                                        If Var_Grobal.Var_AttTransactionExport = "Yes" Then
                                            Export.AutoExportToFile(EnrollNumber, AttTime, InOutMode)
                                        End If
                                        For Each r As DataRow In EmpTable.Rows
                                            If r.Item("Emp_McId") = EnrollNumber Then
                                                PassUserSN = r.Item("Emp_SN")
                                                Dim ChkFlag As Boolean = False
                                                For Each rIO As DataRow In InOutTable.Rows
                                                    If rIO.Item("Emp_ID") = PassUserSN And rIO.Item("Emp_INOUT") = AttTime Then
                                                        ChkFlag = True
                                                        Exit For
                                                    End If
                                                    If rIO.Item("Emp_INOUT") > AttTime Then
                                                        Exit For
                                                    End If
                                                Next
                                                If ChkFlag = True Then Exit For
                                                Var_Device.NewAttCount += 1
                                                QueryATTInOut.AddNew(PassUserSN, AttTime, VerifyMode, InOutMode, DeviceID, "Cable")
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    CurrentPosition += 1
                                    bwReadAttLog.ReportProgress(CurrentPosition, Arr)
                                    If bwReadAttLog.CancellationPending = True Then
                                        Cancel = True
                                        Exit Do
                                    End If
                                Loop
                            Else
                                ' DataStr returns the punch time as text. It is parsed under en-US
                                ' and truncated to the minute by the same string round trip used
                                ' in the USB file path.
                                Do While FpControlCZ.GetGeneralLogDataStr(DeviceSN, EnrollNumber, VerifyMode, InOutMode, DataStr)
                                    Var_Device.AllAttCount += 1
                                    'change date
                                    Dim AttTime As Date = CDate(CDate(DataStr).ToString("yyyy/MM/dd HH:mm"))
                                    Dim Arr(4) As Object
                                    Arr(0) = EnrollNumber
                                    Arr(1) = AttTime.ToString("dd/MM/yyyy HH:mm")
                                    Dim VerStr As String
                                    If VerifyMode = 0 Then
                                        VerStr = "Password"
                                    ElseIf VerifyMode = 1 Then
                                        VerStr = "Finger Print"
                                    Else
                                        VerStr = VerifyMode
                                    End If
                                    Dim InOutStr As String = ""
                                    Select Case InOutMode
                                        Case 0
                                            InOutStr = "Check In"
                                        Case 1
                                            InOutStr = "Check Out"
                                        Case 2
                                            InOutStr = "Break Out"
                                        Case 3
                                            InOutStr = "Break In"
                                        Case 4
                                            InOutStr = "OT Check In"
                                        Case 5
                                            InOutStr = "OT Check Out"
                                    End Select
                                    Arr(2) = VerStr
                                    Arr(3) = InOutStr
                                    Arr(4) = DeviceName
                                    If PublicDateFlag = False AndAlso (AttTime < PublicDateStart Or AttTime > PublicDateStop) Then
                                        Arr(0) = Nothing
                                    Else
                                        AttDataTable.Rows.Add(Arr)
                                        For Each r As DataRow In EmpTable.Rows
                                            If r.Item("Emp_McId") = EnrollNumber Then
                                                PassUserSN = r.Item("Emp_SN")
                                                Dim ChkFlag As Boolean = False
                                                For Each rIO As DataRow In InOutTable.Rows
                                                    If rIO.Item("Emp_ID") = PassUserSN And rIO.Item("Emp_INOUT") = AttTime Then
                                                        ChkFlag = True
                                                        Exit For
                                                    End If
                                                    If rIO.Item("Emp_INOUT") > AttTime Then
                                                        Exit For
                                                    End If
                                                Next
                                                If ChkFlag = True Then Exit For
                                                Var_Device.NewAttCount += 1
                                                QueryATTInOut.AddNew(PassUserSN, AttTime, VerifyMode, InOutMode, DeviceID, "Cable")
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    CurrentPosition += 1
                                    bwReadAttLog.ReportProgress(CurrentPosition, Arr)
                                    If bwReadAttLog.CancellationPending = True Then
                                        Cancel = True
                                        Exit Do
                                    End If
                                Loop
                            End If
                        End If
                        ' Clearing happens only after a read that was not cancelled and only when
                        ' the record count is above the threshold. For example, with
                        ' Var_AutoConnectClearAtt at 1000, a count of 1200 clears the log and a
                        ' count of exactly 1000 keeps it. Clearing removes every record, including
                        ' ones skipped for falling outside the date window or matching no
                        ' employee.
                        If AttMaxValue > 0 And Cancel = False Then
                            If AttMaxValue > Var_Grobal.Var_AutoConnectClearAtt Then
                                FpControlCZ.ClearGLog(DeviceSN)
                            End If
                        End If
                        ' Re-enabling is repeated in the Catch so the device is not left disabled
                        ' after a failure.
                        FpControlCZ.EnableDevice(DeviceSN, True)
                    Catch ex As Exception
                        FpControlCZ.EnableDevice(DeviceSN, True)
                    End Try
                End If
            Case "FK"
                Dim FpControlFK As AxFKAttendLib.AxFKAttend = Nothing
                FpControlFK = ObjArray(2)
                ' Only the plain "USB Drive" type is accepted for FK, unlike the three USB drive
                ' types accepted for CZ.
                If DeviceConType = "USB Drive" Then
                    '========================= USBDRIVE ===================
                    Try
                        ' This path makes no EnableDevice call and never clears a log. Any
                        ' exception ends it silently in the empty Catch.
                        Dim vtime As Date
                        ' The serial number is padded to three digits, so DeviceSN 7 opens
                        ' "AGL_007.txt", while the CZ file name is not padded.
                        Dim sFilename As String = Var_Grobal.NowIPAddress & "AGL_" & DeviceSN.ToString("000") & ".txt"
                        ' Loaded once to count records into AttMaxValue, then loaded again at 505
                        ' so the processing loop starts from the first record.
                        FpControlFK.USBLoadGeneralLogDataFromFile(sFilename)
                        Do While FpControlFK.GetGeneralLogData(EnrollNumber, VerifyMode, InOutMode, vtime) > 0
                            AttMaxValue += 1
                        Loop
                        FpControlFK.USBLoadGeneralLogDataFromFile(sFilename)
                        Do While FpControlFK.GetGeneralLogData(EnrollNumber, VerifyMode, InOutMode, vtime) > 0
                            Var_Device.AllAttCount += 1
                            ' The verify code is shifted down by 32 before it is labelled and
                            ' saved, so a raw 33 becomes 1, shows as "Fp Verify", and is stored as
                            ' 1.
                            VerifyMode = VerifyMode - 32
                            Dim AttTime As Date = CDate(vtime.ToString("yyyy/MM/dd HH:mm"))
                            Dim Arr(4) As Object
                            Arr(0) = EnrollNumber
                            Arr(1) = AttTime.ToString("dd/MM/yyyy HH:mm")
                            Dim VerStr As String
                            ' Codes 4 and 6 share the label "Pass+Fp Verify", and 5 and 7 share
                            ' "Card+Fp Verify". Codes outside 1 to 9 are shown as the shifted
                            ' number.
                            If VerifyMode = 1 Then
                                VerStr = "Fp Verify"
                            ElseIf VerifyMode = 2 Then
                                VerStr = "Pass Verify"
                            ElseIf VerifyMode = 3 Then
                                VerStr = "Card Verify"
                            ElseIf VerifyMode = 4 Then
                                VerStr = "Pass+Fp Verify"
                            ElseIf VerifyMode = 5 Then
                                VerStr = "Card+Fp Verify"
                            ElseIf VerifyMode = 6 Then
                                VerStr = "Pass+Fp Verify"
                            ElseIf VerifyMode = 7 Then
                                VerStr = "Card+Fp Verify"
                            ElseIf VerifyMode = 8 Then
                                VerStr = "Job number Verify"
                            ElseIf VerifyMode = 9 Then
                                VerStr = "Card+Pass Verify"
                            Else
                                VerStr = VerifyMode
                            End If
                            Dim InOutStr As String = ""
                            ' FK maps 2 to Break In and 3 to Break Out, the reverse of the CB and
                            ' CZ branches, and the raw InOutMode is what gets saved.
                            Select Case InOutMode
                                Case 0
                                    InOutStr = "Check In"
                                Case 1
                                    InOutStr = "Check Out"
                                Case 2
                                    InOutStr = "Break In"
                                Case 3
                                    InOutStr = "Break Out"
                                Case 4
                                    InOutStr = "OT Check In"
                                Case 5
                                    InOutStr = "OT Check Out"
                            End Select
                            Arr(2) = VerStr
                            Arr(3) = InOutStr
                            Arr(4) = DeviceName
                            If PublicDateFlag = False AndAlso (AttTime < PublicDateStart Or AttTime > PublicDateStop) Then
                                Arr(0) = Nothing
                            Else
                                AttDataTable.Rows.Add(Arr)
                                For Each r As DataRow In EmpTable.Rows
                                    If r.Item("Emp_McId") = EnrollNumber Then
                                        PassUserSN = r.Item("Emp_SN")
                                        Dim ChkFlag As Boolean = False
                                        For Each rIO As DataRow In InOutTable.Rows
                                            If rIO.Item("Emp_ID") = PassUserSN And rIO.Item("Emp_INOUT") = AttTime Then
                                                ChkFlag = True
                                                Exit For
                                            End If
                                            If rIO.Item("Emp_INOUT") > AttTime Then
                                                Exit For
                                            End If
                                        Next
                                        If ChkFlag = True Then Exit For
                                        Var_Device.NewAttCount += 1
                                        ' Saved with the shifted verify code, the raw in/out code
                                        ' and connection label "USB Drive".
                                        QueryATTInOut.AddNew(PassUserSN, AttTime, VerifyMode, InOutMode, DeviceID, "USB Drive")
                                        Exit For
                                    End If
                                Next
                            End If
                            CurrentPosition += 1
                            bwReadAttLog.ReportProgress(CurrentPosition, Arr)
                            If bwReadAttLog.CancellationPending = True Then
                                Cancel = True
                                Exit Do
                            End If
                        Loop
                    Catch ex As Exception
                    End Try
                ElseIf DeviceConType = "TCP/IP" Or DeviceConType = "RS232/RS485" Or DeviceConType = "USB Cable" Then
                    '--------------TCP/IP - Device Slave_FK ---------
                    Try
                        Dim vtime As Date
                        ' The device is disabled before the read and enabled with 1 on both exit
                        ' paths. GetDeviceStatus with code 8 fills AttMaxValue for the clear
                        ' check.
                        FpControlFK.EnableDevice(0)
                        FpControlFK.GetDeviceStatus(8, AttMaxValue)
                        FpControlFK.LoadGeneralLogData(0)
                        ' The loop continues only while the call returns exactly 1, whereas the
                        ' USB file loop accepts any positive result.
                        Do While FpControlFK.GetGeneralLogData(EnrollNumber, VerifyMode, InOutMode, vtime) = 1
                            'incease value alllllllllll
                            Var_Device.AllAttCount += 1
                            ' The same shift by 32 as in the USB file path, applied before
                            ' labelling and saving.
                            VerifyMode = VerifyMode - 32
                            Dim AttTime As Date = CDate(vtime.ToString("yyyy/MM/dd HH:mm"))
                            Dim Arr(4) As Object
                            Arr(0) = EnrollNumber
                            Arr(1) = AttTime.ToString("dd/MM/yyyy HH:mm")
                            Dim VerStr As String
                            If VerifyMode = 1 Then
                                VerStr = "Fp Verify"
                            ElseIf VerifyMode = 2 Then
                                VerStr = "Pass Verify"
                            ElseIf VerifyMode = 3 Then
                                VerStr = "Card Verify"
                            ElseIf VerifyMode = 4 Then
                                VerStr = "Pass+Fp Verify"
                            ElseIf VerifyMode = 5 Then
                                VerStr = "Card+Fp Verify"
                            ElseIf VerifyMode = 6 Then
                                VerStr = "Pass+Fp Verify"
                            ElseIf VerifyMode = 7 Then
                                VerStr = "Card+Fp Verify"
                            ElseIf VerifyMode = 8 Then
                                VerStr = "Job number Verify"
                            ElseIf VerifyMode = 9 Then
                                VerStr = "Card+Pass Verify"
                            Else
                                VerStr = VerifyMode
                            End If
                            Dim InOutStr As String = ""
                            Select Case InOutMode
                                Case 0
                                    InOutStr = "Check In"
                                Case 1
                                    InOutStr = "Check Out"
                                Case 2
                                    InOutStr = "Break In"
                                Case 3
                                    InOutStr = "Break Out"
                                Case 4
                                    InOutStr = "OT Check In"
                                Case 5
                                    InOutStr = "OT Check Out"
                            End Select
                            Arr(2) = VerStr
                            Arr(3) = InOutStr
                            Arr(4) = DeviceName
                            If PublicDateFlag = False AndAlso (AttTime < PublicDateStart Or AttTime > PublicDateStop) Then
                                Arr(0) = Nothing
                            Else
                                AttDataTable.Rows.Add(Arr)
                                For Each r As DataRow In EmpTable.Rows
                                    If r.Item("Emp_McId") = EnrollNumber Then
                                        PassUserSN = r.Item("Emp_SN")
                                        Dim ChkFlag As Boolean = False
                                        For Each rIO As DataRow In InOutTable.Rows
                                            If rIO.Item("Emp_ID") = PassUserSN And rIO.Item("Emp_INOUT") = AttTime Then
                                                ChkFlag = True
                                                Exit For
                                            End If
                                            If rIO.Item("Emp_INOUT") > AttTime Then
                                                Exit For
                                            End If
                                        Next
                                        If ChkFlag = True Then Exit For
                                        Var_Device.NewAttCount += 1
                                        ' Unlike the FK USB path, this path saves under connection
                                        ' label "Cable".
                                        QueryATTInOut.AddNew(PassUserSN, AttTime, VerifyMode, InOutMode, DeviceID, "Cable")
                                        Exit For
                                    End If
                                Next
                            End If
                            CurrentPosition += 1
                            bwReadAttLog.ReportProgress(CurrentPosition, Arr)
                            If bwReadAttLog.CancellationPending = True Then
                                Cancel = True
                                Exit Do
                            End If
                        Loop
                        ' The same cancellation and threshold rule as the CZ cable path, here
                        ' emptying the FK device log.
                        If AttMaxValue > 0 And Cancel = False Then
                            If AttMaxValue > Var_Grobal.Var_AutoConnectClearAtt Then
                                FpControlFK.EmptyGeneralLogData()
                            End If
                        End If
                        FpControlFK.EnableDevice(1)
                    Catch ex As Exception
                        FpControlFK.EnableDevice(1)
                    End Try
                End If
        End Select
        System.Threading.Thread.CurrentThread.CurrentCulture = CallerCulture
    End Sub

    ''' <summary>
    ''' Left empty, so none of the ReportProgress calls in DoWork change anything here.
    ''' </summary>
    Private Sub bwReadAttLog_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwReadAttLog.ProgressChanged

    End Sub

    ''' <summary>
    ''' Runs after each device's read, and also once directly from ReadAttLog when nothing started.
    ''' It reads neither sender nor e, so errors thrown out of DoWork are not looked at here.
    ''' </summary>
    Private Sub bwReadAttLog_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwReadAttLog.RunWorkerCompleted
        ' An exception is shown; the timer worker is restarted and FormAutoConnect closed after it
        ' too.
        Try
            ' Advances to the next one-based position and tries to start that device. The chain
            ' continues until CheckReadAtt returns False.
            NowReadDevice = NowReadDevice + 1
            CheckReadAtt(NowReadDevice, Table2Read, ResultFlag)
            ' False means the last device is done, the run was cancelled, or the next start
            ' failed. All three cases lead to the same finishing steps.
            If ResultFlag = False Then
                '=================Start Disconnection================
                Dim dtDevice As DataTable = Nothing
                Dim sbDevice As New StringBuilder
                sbDevice.Append("Device_Connection inner join Device_Series ")
                sbDevice.Append("on Device_Connection.Device_Series=Device_Series.Device_id")

                ' The join gives each device row its series name. There is no filter, so every
                ' device in Device_Connection is disconnected, not only those read in this run.
                QuerySelectCommand.ReadTable("*", sbDevice.ToString, "ORDER By Device_Connection.Device_SN ASC", dtDevice)
                For Each r As DataRow In dtDevice.Rows
                    Connection.DisConnectionAuto(r.Item("Device_Series.Device_Series"), r.Item("Device_Connection.Device_ID"))
                Next

                '===========START EXPORT=========
                Try
                    ' Every export step depends on this setting. When it is off, the finishing
                    ' steps only disconnect, restart the timer and close the form.
                    If Var_Grobal.Var_AutoConnectExport = True Then
                        Dim dt As DataTable = Nothing
                        Dim dtDataNowExport As DataTable = Nothing
                        Dim dt_Emp As DataTable = Nothing
                        Dim dt_ExportOption As DataTable = Nothing
                        Dim dtExport As DataTable = Nothing
                        Dim sb As New StringBuilder
                        Dim NewAppend As Boolean = False
                        Dim p As Integer
                        Dim dotP As Integer
                        Dim f1 As String
                        Dim f2 As String
                        Dim f3 As String
                        Dim NewExportFileName As String
                        ' Splits the configured export name into folder, middle part and
                        ' extension. For "out\MMdd.csv", p is 3 and dotP is 8, giving f1 "out\",
                        ' f2 "MMdd" and f3 "csv". The middle part is later used as a date format
                        ' pattern. A name with no dot makes the length negative and fails into the
                        ' Catch.
                        dotP = Var_Grobal.Var_AutoConnectExportNameF.LastIndexOf(".")
                        p = Var_Grobal.Var_AutoConnectExportNameF.LastIndexOf("\")
                        f1 = Mid(Var_Grobal.Var_AutoConnectExportNameF, 1, p + 1)
                        f2 = Mid(Var_Grobal.Var_AutoConnectExportNameF, p + 2, dotP - (p + 1))
                        f3 = Mid(Var_Grobal.Var_AutoConnectExportNameF, dotP + 2)
                        dtDataNowExport = New DataTable
                        dtDataNowExport.Columns.Add("IO_ID", GetType(Integer))
                        dtDataNowExport.Columns.Add("IO_Name", GetType(String))
                        dtDataNowExport.Columns.Add("IO_SN", GetType(String))
                        dtDataNowExport.Columns.Add("IO_Log", GetType(Date))
                        dtDataNowExport.Columns.Add("IO_Verify", GetType(String))
                        dtDataNowExport.Columns.Add("IO_Type", GetType(String))
                        dtDataNowExport.Columns.Add("IO_Device", GetType(String))
                        dtDataNowExport.Columns.Add("IO_Admin", GetType(String))
                        dtDataNowExport.Columns.Add("IO_AdminEvent", GetType(String))
                        Dim PubliDT_Start As Date
                        Dim PubliDT_Stop As Date
                        'get Export type and period
                        If Var_Grobal.Var_AutoConnectExportFileNameID = 2 Then
                            ' ID 2 exports today and ID 3 exports yesterday, each into a file
                            ' whose middle part is that date formatted with f2. Any other ID
                            ' exports the whole current month to the configured name unchanged.
                            PubliDT_Start = Date.Today
                            PubliDT_Stop = Date.Today
                            NewExportFileName = f1 & PubliDT_Start.ToString(f2, Var_Grobal.Var_enCultureInfo) & "." & f3
                        ElseIf Var_Grobal.Var_AutoConnectExportFileNameID = 3 Then
                            PubliDT_Start = DateAdd(DateInterval.Day, -1, Date.Today)
                            PubliDT_Stop = DateAdd(DateInterval.Day, -1, Date.Today)
                            NewExportFileName = f1 & PubliDT_Start.ToString(f2, Var_Grobal.Var_enCultureInfo) & "." & f3
                        Else
                            NewExportFileName = Var_Grobal.Var_AutoConnectExportNameF
                            PubliDT_Start = DateSerial(Date.Today.Year, Date.Today.Month, 1)
                            PubliDT_Stop = DateSerial(Date.Today.Year, Date.Today.Month, Date.DaysInMonth(Date.Today.Year, Date.Today.Month))
                        End If
                        'Export Append
                        If Var_Grobal.Var_AutoConnectExportAppendID = 1 Then
                            ' ID 1 overwrites and ID 2 appends. Any other value leaves NewAppend
                            ' False.
                            NewAppend = False
                        ElseIf Var_Grobal.Var_AutoConnectExportAppendID = 2 Then
                            NewAppend = True
                        End If
                        'Create Data select question
                        sb.Append("WHERE Emp_InOut BETWEEN Cdate('")
                        ' The stop day is extended to 23:59:59 so that all of its punches fall
                        ' inside BETWEEN. For ID 3, both ends are yesterday, from 00:00:00 to
                        ' 23:59:59. The dates are written with the configured culture inside the
                        ' query text.
                        sb.Append(PubliDT_Start.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo) & " 00:00:00')")
                        sb.Append(" AND Cdate('")
                        sb.Append(PubliDT_Stop.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo) & " 23:59:59')")
                        sb.Append(" ORDER By Emp_InOut ASC")
                        QuerySelectCommand.ReadTable("*", "ALL_Employee", "", dt_Emp)
                        ' Export happens only if the ATT_INOUT query returns true. Rows come in
                        ' ascending punch time.
                        If QuerySelectCommand.ReadTable("*", "ATT_INOUT", sb.ToString, dt) Then
                            Dim EmpLog As Date
                            Dim EmpType As Integer
                            Dim EmpVerify As Integer
                            Dim EmpDevice As Integer
                            Dim SDeviceSN As String
                            Dim NewRow As DataRow
                            For Each r As DataRow In dt.Rows
                                EmpLog = r.Item("Emp_InOut")
                                EmpVerify = r.Item("Emp_dwVerifyMode")
                                EmpType = r.Item("Emp_dwInOutMode")
                                EmpDevice = r.Item("Emp_Device")
                                NewRow = dtDataNowExport.NewRow
                                NewRow("IO_ID") = r.Item("AttID")
                                NewRow("IO_Name") = r.Item("Emp_ID")
                                NewRow("IO_SN") = r.Item("Emp_ID")
                                ' The punch time is written as text in a fixed day-month-year
                                ' layout using the app culture, into a column typed as Date.
                                NewRow("IO_Log") = EmpLog.ToString("dd/MM/yyyy HH:mm:ss", Var_Grobal.Var_AppCultureInfo)
                                NewRow("IO_Verify") = EmpVerify
                                NewRow("IO_Type") = EmpType
                                SDeviceSN = ""
                                ' Maps the stored device ID to its Device_SN using DT_Device,
                                ' loaded when the run started. An unknown ID leaves the device
                                ' column empty.
                                For Each rDevice As DataRow In DT_Device.Rows
                                    If EmpDevice = rDevice.Item("Device_id") Then
                                        SDeviceSN = rDevice.Item("Device_SN")
                                        Exit For
                                    End If
                                Next
                                NewRow("IO_Device") = SDeviceSN
                                NewRow("IO_Admin") = ""
                                NewRow("IO_AdminEvent") = ""
                                dtDataNowExport.Rows.Add(NewRow)
                                NewRow = Nothing
                            Next
                            QuerySelectCommand.ReadTable("*", "ALL_ExportOption", "ORDER BY Export_ID ASC", dt_ExportOption)
                            For Each r As DataRow In dt_ExportOption.Rows
                                ' Only the first option whose Export_id equals the configured ID
                                ' is used. If none matches, nothing is written.
                                If CInt(r.Item("Export_id")) = Var_Grobal.Var_AutoConnectExportID Then
                                    Var_Grobal.Var_ExportNewType = r.Item("Export_Type")
                                    ' The export type and table are placed in shared globals
                                    ' before either export call reads them.
                                    Var_Grobal.Var_DTNowExport = dtDataNowExport
                                    ' A DBF option writes to Export_Destination and ignores the
                                    ' computed file name and the append setting.
                                    If r.Item("Export_ExtFunction") = "001_IT(*.dbf)" Then
                                        'Export dbf file
                                        Export.ExportToDBF(Var_Grobal.Var_DTNowExport, r.Item("Export_Destination"))
                                        Exit For
                                    End If
                                    'get data export option
                                    Dim exEncoding As String
                                    ' An empty Export_Encoding falls back to "Unicode/Unicode".
                                    If r.Item("Export_Encoding") = "" Then
                                        exEncoding = "Unicode/Unicode"
                                    Else
                                        exEncoding = r.Item("Export_Encoding")
                                    End If
                                    ' The column layout for the file comes from the ALL_Export
                                    ' rows of this option, in caption order.
                                    QuerySelectCommand.ReadTable("*", "ALL_Export", "WHERE Export_SN=" & r.Item("Export_id") & " ORDER BY Export_CaptionOrder ASC", dtExport)
                                    Export.AutoExportToFile2(Var_Grobal.Var_DTNowExport, dtExport, Var_Grobal.Var_ExportNewType, NewExportFileName, r.Item("Export_Culture"), r.Item("Export_OpenAfterExport"), r.Item("Export_CaptionShow"), r.Item("Export_DosType"), exEncoding, NewAppend)

                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Catch ex As Exception
                    ' An export failure is shown, and the timer restart and form close below still
                    ' run.
                    MsgBox(ex.Message)
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        '================================ END EXPORT =================
        If ResultFlag = False Then
            ' Runs even when disconnecting or exporting failed. The IsBusy check is needed because
            ' calling RunWorkerAsync on a worker that is already running throws.
            If Not My.Forms.FormMain.bgWTimer.IsBusy = True Then
                My.Forms.FormMain.bgWTimer.RunWorkerAsync()
            End If
            My.Forms.FormAutoConnect.Close()
        End If
    End Sub

    ''' <summary>
    ''' Requests a stop. Most read loops check it between records. The flag stays set after the
    ''' worker ends, so CheckReadAtt refuses the next device and the finishing steps run. ReadAttLog
    ''' must have run first, or bwReadAttLog is Nothing.
    ''' </summary>
    Sub CancelSync()
        bwReadAttLog.CancelAsync()
    End Sub

End Module
End Namespace
