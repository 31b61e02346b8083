' Sends access settings (time zones, group time zones, unlock group combinations and per-user
' group and time-zone assignments) from database tables to ticked fingerprint devices, reads them
' back from one device, and opens a device's door. Uploads run one device after another on a
' single BackgroundWorker: SetUserGroupAndTimeZone collects the ticked IDs, NextDevice starts the
' worker for the current one, and each RunWorkerCompleted advances NowDeviceRun and calls
' NextDevice again until no worker starts. Downloads run one worker that refills the caller's
' DataTables and passes them to the download form. Workers and ProgressChanged handlers share
' progress counters through module fields.
Option Strict Off
Option Explicit On
Namespace SytaToFpDevice
''' <summary>
''' All state is held in module fields. A second call to SetUserGroupAndTimeZone during an upload
''' replaces its tables, device list and worker, and the same holds for downloads and bwGetGTZ.
''' </summary>
Module DeviceGroupTimeZone
    'Upload UserTimeZone UserGroup
    Private WithEvents bwSetGTZ As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Number of ticked devices, which is also the highest used index of ArrDeviceID.
    ''' </summary>
    Private DeviceSetCount As Integer 'Tick device count
    ''' <summary>
    ''' Used 1-based: slot 0 stays unused and slots 1 to DeviceSetCount hold the ticked IDs in grid
    ''' order. Ticking two rows gives DeviceSetCount 2 and an array of length 3.
    ''' </summary>
    Private ArrDeviceID(0) As Integer 'Tick device ID array
    ''' <summary>
    ''' 1-based index into ArrDeviceID of the device being uploaded. RunWorkerCompleted increments
    ''' it, and NextDevice starts nothing once it passes DeviceSetCount.
    ''' </summary>
    Private NowDeviceRun As Integer 'Thread be running device ID
    ''' <summary>
    ''' Connection grid captured at the start of an upload and reused for every later device, so all
    ''' devices of one run are looked up in the same grid.
    ''' </summary>
    Private dgvcheck1 As DataGridView
    ''' <summary>
    ''' Written by the worker thread before its first progress report and read by
    ''' bwSetGTZ_ProgressChanged as the bar maximum. Both counters are reset for each device.
    ''' </summary>
    Private SetUtzMaxValue As Integer = 0 'Progress Bar Max value
    Private SetUtzNowValue As Integer = 0 'Progress Bar Now value
    ''' <summary>
    ''' The code reads group columns (Gz_ID, Gz_Name, Gz_Tzstr) from dtgz and time-zone columns
    ''' (Tz_ID, Tz_Name and the TZ_ weekday columns) from dttz.
    ''' </summary>
    Private dtgz As DataTable 'Database Timezone Information
    Private dttz As DataTable 'Database Group TimeZone Information
    ''' <summary>
    ''' Rows with Combine_ID and Combine_Group, turned into the device's unlock group combinations.
    ''' Only rows with IDs 1 to 10 contribute.
    ''' </summary>
    Private dtcombine As DataTable 'Datebase Combine TimeZone Information
    ''' <summary>
    ''' ByRef target of NextDevice. It is True while a worker runs for the current device, and False
    ''' once the list is exhausted or a device could not be started. RunWorkerCompleted checks it to
    ''' decide whether the upload is finished.
    ''' </summary>
    Private SetFlag As Boolean
    ''' <summary>
    ''' Set when a device's upload fails; the last completion then reports the failure.
    ''' </summary>
    Private SetFailed As Boolean
    ''' <summary>
    ''' Name of the device being uploaded, shown in the progress label by the ProgressChanged
    ''' handler.
    ''' </summary>
    Private SetUtzDeviceName As String = ""
    'Download UserTimeZone UserGroup
    Private WithEvents bwGetGTZ As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Maximum and current step for the download progress bar, written by bwGetGTZ_DoWork and read
    ''' by bwGetGTZ_ProgressChanged.
    ''' </summary>
    Private GetUtzMaxValue As Integer = 0
    Private GetUtzNowValue As Integer = 0

    ''' <summary>
    ''' Get timezoneID by timezoneName
    ''' </summary>
    Private Function GetTZID(ByVal TzName As String) As Integer
        ' Linear scan of dttz: the first row whose Tz_Name equals TzName wins. 0 is returned when
        ' nothing matches or the table is empty, so a missing name and an ID of 0 look the same to
        ' callers.
        Dim ItZID As Integer = 0
        For Each Drtz As DataRow In dttz.Rows
            If Drtz("Tz_Name") = TzName Then
                ItZID = CInt(Drtz("Tz_ID"))
                Exit For
            End If
        Next
        Return ItZID
    End Function

    ''' <summary>
    ''' Get groupID by groupName
    ''' </summary>
    Private Function GetGZID(ByVal GzName As String) As Integer
        ' Same scan over dtgz by Gz_Name. The first match wins, and 0 comes back when there is no
        ' match.
        Dim Gz As Integer = 0
        For Each Drgz As DataRow In dtgz.Rows
            If Drgz("Gz_Name") = GzName Then
                Gz = CInt(Drgz("Gz_ID"))
                Exit For
            End If
        Next
        Return Gz
    End Function

    ''' <summary>
    ''' Main functions for Setting Users Group Or Timezone
    ''' </summary>
    ''' <param name="dgvTickDevice">DataGridView Connect Name</param>
    ''' <param name="DT_Tz">Need to set TimeZone DataTable</param>
    ''' <param name="DT_Gz">Need to set Group DataTable</param>
    ''' <param name="DT_Combine">Need to set Combine TimeZone DataTable</param>
    Public Function SetUserGroupAndTimeZone(ByVal dgvTickDevice As DataGridView, ByVal DT_Tz As DataTable, ByVal DT_Gz As DataTable _
                               , ByVal DT_Combine As DataTable) As Boolean
        ' Kept in module fields because the worker reads them for every device. They are shared by
        ' the whole run, so each ticked device receives the same time zones, groups and
        ' combinations.
        dtgz = DT_Gz
        dttz = DT_Tz
        dtcombine = DT_Combine
        Dim BRunSet As Boolean
        ' Resetting to a one-slot array drops the previous run's IDs. Slot 0 is never filled.
        DeviceSetCount = 0
        ReDim ArrDeviceID(DeviceSetCount)
        ' Only rows whose Tick cell text is "true" in any case are collected, so unticked and
        ' never-touched (Nothing) cells are skipped. Ticking rows with IDs 3 and 7 gives
        ' ArrDeviceID = {0, 3, 7}.
        For Each DgrTickDevice As DataGridViewRow In dgvTickDevice.Rows
            Dim dgvTickDeviceCell As DataGridViewCheckBoxCell = CType(DgrTickDevice.Cells("Tick"), DataGridViewCheckBoxCell)
            If Not dgvTickDeviceCell.Value Is Nothing AndAlso dgvTickDeviceCell.Value.ToString.ToLower = "true" Then
                DeviceSetCount = DeviceSetCount + 1
                ' ReDim Preserve grows the array by one slot per ticked row and keeps the earlier
                ' IDs.
                ReDim Preserve ArrDeviceID(DeviceSetCount)
                ArrDeviceID(DeviceSetCount) = DgrTickDevice.Cells("deviceId").Value
            End If
        Next
        ' A fresh worker is created per call. Assigning it to the WithEvents field attaches the
        ' DoWork, ProgressChanged and RunWorkerCompleted handlers.
        bwSetGTZ = New System.ComponentModel.BackgroundWorker()
        bwSetGTZ.WorkerReportsProgress = True
        bwSetGTZ.WorkerSupportsCancellation = True
        ' Cleared before the first device, so a failure from an earlier upload is not reported for
        ' this one.
        SetFailed = False
        ' With nothing ticked, no worker starts and the function returns False, the default value
        ' of BRunSet.
        If DeviceSetCount > 0 Then
            NowDeviceRun = 1
            ' Each device's connection details are looked up in Var_Grobal.Var_DGVConnection, not
            ' in dgvTickDevice.
            dgvcheck1 = Var_Grobal.Var_DGVConnection
            ' Only the first device is started here. SetFlag is True once its worker started.
            NextDevice(NowDeviceRun, dgvcheck1, ArrDeviceID, SetFlag)
            ' True only means the first device's worker has started. The outcome arrives later
            ' through RunWorkerCompleted and SetFailed.
            Return SetFlag
        Else
            Return BRunSet
        End If
    End Function
    ''' <summary>
    ''' Connect Device one by one
    ''' </summary>
    ''' <param name="ReadNo">Order no for run</param>
    ''' <param name="dgvConnect">Connect DataGridView</param>
    ''' <param name="ArrTickDevice">Tick device array</param>
    ''' <param name="Bflag">Flag for whether have error</param>
    Private Sub NextDevice(ByVal ReadNo As Integer, ByVal dgvConnect As DataGridView, ByVal ArrTickDevice() As Integer, ByRef Bflag As Boolean)
        ' Resets the bar to 0%. Then, when ReadNo lies in 1..DeviceSetCount and no cancellation is
        ' pending, it finds the connection row for ArrTickDevice(ReadNo), packs its details with
        ' the device's user assignments and starts bwSetGTZ. Bflag comes back True only when a
        ' worker was started. Every other path, including an exception, leaves it False so the
        ' caller ends the upload.
        Try
            ' Called from SetUserGroupAndTimeZone and from RunWorkerCompleted, both on the UI
            ' thread, so form controls can be set here.
            FormSetUserTzGz.PgStatus.Maximum = 100
            FormSetUserTzGz.PgStatus.Value = 0
            FormSetUserTzGz.LblStatusSuffix.Text = "0%"
            ' ReadNo past DeviceSetCount is how the device chain ends. With two ticked devices,
            ' the third call gets ReadNo 3 and starts nothing.
            If ReadNo > 0 And ReadNo <= DeviceSetCount And Not bwSetGTZ.CancellationPending Then
                ' Stays False, so the upload ends, unless a worker starts.
                Bflag = False
                For Each DgrNowTick As DataGridViewRow In dgvConnect.Rows
                    ' Compared loosely under Option Strict Off, so a grid value and an integer ID
                    ' holding the same number match.
                    If DgrNowTick.Cells("DeviceID").Value = ArrTickDevice(ReadNo) Then
                        Bflag = True
                        'Prepare connect value
                        Dim ConnectValue(7) As Object
                        ConnectValue(1) = DgrNowTick.Cells("DeviceID").Value 'Connect ID
                        ConnectValue(2) = DgrNowTick.Cells("DeviceSN").Value 'Connect SN
                        ConnectValue(3) = DgrNowTick.Cells("DeviceName").Value 'Connect Name
                        ConnectValue(4) = DgrNowTick.Cells("DeviceFpType").Value 'Connect Fp type
                        ConnectValue(5) = DgrNowTick.Cells("DeviceType").Value 'Connect connect type
                        ConnectValue(7) = DgrNowTick.Cells("DeviceIP").Value 'Connect IP

                        ' A fp type other than CB, CZ or FK leaves slot 0 Nothing. The worker's
                        ' Select then matches no branch, and that device completes without sending
                        ' anything.
                        If ConnectValue(4) = "CB" Then
                            ConnectValue(0) = GetFpControl_CB(ConnectValue(1))
                        ElseIf ConnectValue(4) = "CZ" Then
                            ConnectValue(0) = GetFpControl_CZ(ConnectValue(1))
                        ElseIf ConnectValue(4) = "FK" Then
                            ConnectValue(0) = GetFpControl_FK(ConnectValue(1))
                        End If
                        SetUtzDeviceName = CStr(DgrNowTick.Cells("DeviceName").Value)
                        'Select the user timezonegroup
                        Dim DtSelectUserGZ As DataTable = Nothing
                        Dim BTableFlag As Boolean
                        Dim StrBld As New System.Text.StringBuilder
                        ' Joins each employee time-zone row to its employee. The worker then has
                        ' EmpTz_Group and EmpTz_TZstr plus the Emp_ columns (McId, name, password,
                        ' card, group and others) for this device.
                        StrBld.Append("ALL_EmployeeTimezone inner join ALL_Employee ")
                        StrBld.Append("on ALL_EmployeeTimezone.EmpTz_Emp=ALL_Employee.Emp_ID")
                        ' CInt makes the value appended to the WHERE clause an integer literal. If
                        ' the query fails, the sub exits without starting a worker and the upload
                        ' ends as failed.
                        If SytaToDatabase.QuerySelectCommand.GetTable("*", StrBld.ToString, "WHERE EmpTz_DeviceID =" & CInt(ConnectValue(1)), DtSelectUserGZ, BTableFlag) = False Then
                            Bflag = False
                            SetFailed = True
                            Exit Sub
                        Else
                            ConnectValue(6) = DtSelectUserGZ
                            ' RunWorkerAsync returns at once. The upload runs on a pool thread,
                            ' and RunWorkerCompleted later calls this sub again for the following
                            ' device.
                            bwSetGTZ.RunWorkerAsync(ConnectValue)
                            Exit Sub
                        End If
                    End If
                Next
                ' The ticked device has no connection row.
                SetFailed = True
            Else
                ' Out of range or cancelled: no worker starts, so the completion handler finishes
                ' the upload.
                Bflag = False
            End If
        Catch ex As Exception
            ' An exception here ends the upload chain. SetFailed is left as it is on this path.
            Bflag = False
        End Try
    End Sub

    ''' <summary>
    ''' Background work function,used for seting user 's groups or user's timezone and group's timezone into fp
    ''' </summary>
    Private Sub bwSetGTZ_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwSetGTZ.DoWork
        ' Runs on a pool thread. It unpacks the array built by NextDevice and branches on fp type
        ' and connection type. CZ and FK cable connections write time zones, group time zones, the
        ' unlock combinations and per-user settings to the device, one progress step per item. CZ
        ' USB-drive connections instead build user.dat and template.dat in the work folder.
        ' Exceptions caught in the CZ and FK branches set SetFailed, which the last
        ' RunWorkerCompleted reports.
        Dim ConArr As Object()
        ' e.Argument is the ConnectValue array from NextDevice. ConID is taken from slot 2 and
        ' WorkFolder from slot 7.
        ConArr = CType(e.Argument, Object())
        Dim ConFpType As String = CStr(ConArr(4))
        Dim ConType As String = CStr(ConArr(5))
        Dim ConID As Integer = CInt(ConArr(2))
        Dim DtWgUserGZTZ As DataTable = CType(ConArr(6), DataTable)
        Dim WorkFolder As String = CStr(ConArr(7))
        Dim BwIsOK As Boolean = True
        Try
            Select Case ConFpType
                Case "CB"
                    Dim CbAxControl As AxSB100PCLib.AxSB100PC = Nothing
                    Try
                        CbAxControl = CType(ConArr(0), AxSB100PCLib.AxSB100PC)
                        'Begin upload userGZTZ
                        For Each empdr As DataRow In DtWgUserGZTZ.Rows
                            If ConType = "TCP/IP" Or ConType = "RS232/RS485" Then

                            End If
                        Next
                    Catch ex As Exception
                    End Try
                Case "CZ"
                    Try
                        ' Cable connections go through the CZ control directly, and ConID is
                        ' passed as the machine number on every call.
                        If ConType = "TCP/IP" Or ConType = "RS232/RS485" Or ConType = "USB Cable" Then
                            Dim CzAxControl As New zkemkeeper.CZKEM
                            CzAxControl = CType(ConArr(0), zkemkeeper.CZKEM)
                            ' The maximum is one step per time zone, one per group, one for the
                            ' whole combination string and one per user. With 3 time zones, 2
                            ' groups and 10 users it is 3 + 2 + 1 + 10 = 16, which the loops below
                            ' reach exactly.
                            SetUtzMaxValue = 0
                            SetUtzNowValue = 0
                            SetUtzMaxValue = SetUtzMaxValue + dttz.Rows.Count
                            SetUtzMaxValue = SetUtzMaxValue + dtgz.Rows.Count + 1
                            SetUtzMaxValue = SetUtzMaxValue + DtWgUserGZTZ.Rows.Count
                            For Each drtz As DataRow In dttz.Rows
                                ' The seven day columns are concatenated Sunday first with no
                                ' separators, then sent under the row's Tz_ID.
                                Dim StrTzEnabled As New System.Text.StringBuilder
                                StrTzEnabled.Append(drtz("TZ_Sunday"))
                                StrTzEnabled.Append(drtz("TZ_Monday"))
                                StrTzEnabled.Append(drtz("TZ_Tuesday"))
                                StrTzEnabled.Append(drtz("TZ_Wendesday"))
                                StrTzEnabled.Append(drtz("TZ_Thursday"))
                                StrTzEnabled.Append(drtz("TZ_Friday"))
                                StrTzEnabled.Append(drtz("TZ_Saturday"))
                                CzAxControl.SetTZInfo(ConID, drtz("Tz_ID"), StrTzEnabled.ToString)
                                SetUtzNowValue = SetUtzNowValue + 1
                                ' ReportProgress is given the running count, not a percentage.
                                ' bwSetGTZ_ProgressChanged turns it into a bar value and a percent
                                ' against SetUtzMaxValue.
                                bwSetGTZ.ReportProgress(SetUtzNowValue)
                            Next
                            For Each drgz As DataRow In dtgz.Rows
                                Dim StrGzTzTest As String
                                StrGzTzTest = drgz("Gz_Tzstr")
                                ' Entries that are "0" (no zone) are sent empty, e.g. "1:0:3" as
                                ' "1::3" and "1:10:0" as "1:10:".
                                CzAxControl.SetGroupTZStr(ConID, drgz("Gz_ID"), String.Join(":", StrGzTzTest.Split(":"c).Select(Function(Tz) If(Tz = "0", "", Tz))))
                                SetUtzNowValue = SetUtzNowValue + 1
                                bwSetGTZ.ReportProgress(SetUtzNowValue)
                            Next
                            Dim StrBld As New System.Text.StringBuilder
                            Dim strFirstGroup As String
                            Dim strFirstGroupEdit As String
                            Dim strFirstGroupRepTen As String
                            ' Each Combine_Group loses its 0 characters and colons, leaving only
                            ' the nonzero digits. "1:2:0:0:0" becomes "12", and an all-zero row
                            ' becomes empty. Rows with IDs 1 to 9 are followed by ":" and row 10
                            ' is not, so rows "1:2:0:0:0" then "3:0:0:0:0" begin the string
                            ' "12:3:". Other IDs add nothing, and the order follows the table's
                            ' rows.
                            For Each drCombine As DataRow In dtcombine.Rows
                                strFirstGroup = CStr(drCombine("Combine_Group"))
                                strFirstGroupEdit = strFirstGroup.Replace("0", "")
                                strFirstGroupRepTen = strFirstGroupEdit.Replace(":", "")
                                If CInt(drCombine("Combine_ID")) > 0 And CInt(drCombine("Combine_ID")) < 10 Then
                                    StrBld.Append(strFirstGroupRepTen + ":")
                                ElseIf CInt(drCombine("Combine_ID")) = 10 Then
                                    StrBld.Append(strFirstGroupRepTen)
                                End If
                            Next
                            ' Sent once after all rows. This is the single extra step counted in
                            ' SetUtzMaxValue.
                            CzAxControl.SetUnlockGroups(ConID, StrBld.ToString)
                            SetUtzNowValue = SetUtzNowValue + 1
                            bwSetGTZ.ReportProgress(SetUtzNowValue)
                            ' For each assigned user, the time-zone string and the group are sent
                            ' under the device user number Emp_McId. A DBNull in these columns
                            ' makes CInt or CStr throw, which the surrounding Catch turns into
                            ' SetFailed.
                            For Each DrGzTzUser As DataRow In DtWgUserGZTZ.Rows
                                Dim setUserid As Integer = CInt(DrGzTzUser("Emp_McId"))
                                Dim setUserGroup As Integer = CInt(DrGzTzUser("EmpTz_Group"))
                                Dim setUserTimeZone As String = CStr(DrGzTzUser("EmpTz_TZstr"))
                                CzAxControl.SetUserTZStr(ConID, setUserid, setUserTimeZone)
                                CzAxControl.SetUserGroup(ConID, setUserid, setUserGroup)
                                SetUtzNowValue = SetUtzNowValue + 1
                                bwSetGTZ.ReportProgress(SetUtzNowValue)
                            Next
                        ElseIf ConType = "USB Drive(5Code)" Or ConType = "USB Drive(9Code)" Then
                            'Begin user TZGZ
                            Dim DtWgTemplate As DataTable = Nothing
                            Dim DtWgTemplateFlag As Boolean
                            ' Loads every stored template once. Rows are matched to users below by
                            ' ObjEmp_Emp_ID and ObjEmp_Type.
                            SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeTemp", "", DtWgTemplate, DtWgTemplateFlag)
                            Dim BIsUser As Boolean = False
                            Dim bBeWrite As Boolean = False
                            Dim iTemplateTotalLengthTxt As Long = 0
                            Dim ArrTemplate(1770) As Byte
                            Dim bwUser As Object = Nothing
                            Dim byUser(354) As Long
                            Dim bwTempTemp As Object = Nothing
                            Dim byIdx(1024) As Long
                            Dim arrtid(1024) As Integer
                            Dim bwTemplateTemp() As Byte = Nothing
                            Dim IdxTmp As Integer = 0
                            Dim bIdxTmp As Integer = 0
                            Dim Tmpindex As Integer = 0
                            Dim bwUserTemp() As Byte = Nothing
                            Dim byIdxTemp As Integer = 0
                            Dim indexUser As Integer = 0
                            Dim index As Integer = 0
                            Dim bUserNo(1) As Byte
                            Dim NameChars(7) As Char
                            Dim PwdChars(4) As Char
                            Dim bwUser1(4) As Byte
                            Dim straTimeGroup(1) As Byte
                            Dim bEnrollNumber(3) As Byte
                            Dim ienght As Integer = 0
                            Dim Imod As Integer = 0
                            Dim ida As Integer = 0
                            Dim id1 As Integer = 0
                            Dim id2 As Integer = 0
                            Dim iTemp As Integer = 0
                            Dim ITotalCount As Integer = 0
                            Dim temLen As Integer = 0
                            Dim iMachineNo As Integer = ConID

                            Dim ConName As String
                            ' ConName is the template type string compared with ObjEmp_Type, so
                            ' only templates of this device family are written.
                            ConName = ReadFpType(ConFpType)
                            ' A DBNull in any Emp_ column read here makes CInt or CStr throw. That
                            ' ends the loop and sets SetFailed, and files already written keep the
                            ' users processed before it.
                            For Each DrUser As DataRow In DtWgUserGZTZ.Rows
                                Dim ebackupno As Integer = CInt(DrUser("Emp_McId"))
                                Dim euserGZN As Integer = CInt(DrUser("EmpTz_Group"))
                                Dim euserTZ As String = CStr(DrUser("EmpTz_TZstr"))
                                BIsUser = True
                                Dim SUserID As String = CStr(DrUser("Emp_McId"))
                                Dim SName As String = CStr(DrUser("Emp_ShowName"))
                                Dim euserId As Integer = DrUser("Emp_McId")
                                Dim iprivilege As Integer = CInt(DrUser("Emp_privilege"))
                                ' The stored password is decrypted with RDeCrypt before its
                                ' characters are written to the record.
                                Dim EPassword As String = SytaToCrypt.StringCrypt.RDeCrypt(CStr(DrUser("Emp_Password")))
                                Dim iCardNo As Integer = CInt(DrUser("Emp_CardID"))
                                Dim igroup As Integer = CInt(DrUser("Emp_Group"))
                                Dim iTimeZone As String = CStr(DrUser("Emp_TimeZone"))
                                Dim iDuress As Integer = CInt(DrUser("Emp_Pin2"))
                                ' Each user takes a 28-byte record appended to bwUserTemp:
                                ' indexUser is its start offset, and the array is grown to end at
                                ' byIdxTemp - 1. The third user occupies bytes 56 to 83.
                                indexUser = byIdxTemp
                                byIdxTemp = byIdxTemp + 28
                                index = byIdxTemp - 1
                                ReDim Preserve bwUserTemp(index)

                                ' Cut to the 8 name bytes and 5 password bytes that the record
                                ' holds.
                                Dim strShortName As String = Mid(SName, 1, 8)
                                Dim strPassWord As String = Mid(EPassword, 1, 5)
                                ' The user's time-zone string loses its colons and is read as a
                                ' number, so "1:2:3" gives 123. A part that is not a digit makes
                                ' CInt throw and fails the upload.
                                Dim iTimeGroup_ As Integer = CInt(iTimeZone.Replace(":", ""))

                                Dim iDuress_ As Integer = iDuress
                                Dim iEnrollNumber As Integer
                                ' USB Drive(9Code) swaps the two numbers: the record's leading
                                ' number is Emp_Pin2 and its last four bytes hold Emp_McId. Other
                                ' connection types keep Emp_McId first and Emp_Pin2 last.
                                If NowConnectionType = "USB Drive(9Code)" Then
                                    iEnrollNumber = iDuress_
                                    iDuress_ = euserId
                                Else
                                    iEnrollNumber = euserId
                                    iDuress_ = iDuress_
                                End If
                                ' BitConverter orders bytes by machine endianness; on
                                ' little-endian hardware, resizing to two bytes keeps the low 16
                                ' bits low byte first. 300 is written as 0x2C 0x01.
                                bUserNo = BitConverter.GetBytes(iEnrollNumber)
                                ReDim Preserve bUserNo(1)
                                bwUserTemp(indexUser + 0) = bUserNo(0)
                                bwUserTemp(indexUser + 1) = bUserNo(1)
                                ' Record layout: bytes 0-1 the leading number, 2 privilege, 3-7
                                ' password, 8-15 name, 16-20 card number, 21 group, 22-23 time
                                ' group, 24-27 the second number. A privilege above 255 makes
                                ' Convert.ToByte throw.
                                bwUserTemp(indexUser + 2) = Convert.ToByte(iprivilege)
                                ' Positions past a shorter password get an empty string from Mid,
                                ' which converts to ChrW(0) and is written as 0. "12" gives 0x31
                                ' 0x32 0 0 0. A character above code 255 makes Convert.ToByte
                                ' throw.
                                For i = 0 To 4
                                    PwdChars(i) = Mid(strPassWord, i + 1, 1)
                                    If PwdChars(i) = ChrW(0) Then
                                        bwUserTemp(indexUser + i + 3) = Convert.ToByte(0, 10) '3 for header length,0 for name start index
                                    Else
                                        bwUserTemp(indexUser + i + 3) = Convert.ToByte(PwdChars(i))
                                    End If
                                Next
                                ' Bytes 8–15 take the first eight characters of Emp_ShowName held
                                ' in strShortName, zero-padded the same way as the password.
                                For i1 = 0 To 7
                                    NameChars(i1) = Mid(strShortName, i1 + 1, 1)
                                    If NameChars(i1) = ChrW(0) Then
                                        bwUserTemp(indexUser + i1 + 8) = Convert.ToByte(0, 10) '8 for header length+name length ,0 for name start index
                                    Else
                                        bwUserTemp(indexUser + i1 + 8) = Convert.ToByte(NameChars(i1)) '8 for header length+name length ,0 for name start index
                                    End If
                                Next
                                ' The card number's four bytes are grown to five, so byte 20 is
                                ' always 0 and the number fills bytes 16 to 19.
                                bwUser1 = BitConverter.GetBytes(iCardNo)
                                ReDim Preserve bwUser1(4)
                                bwUserTemp(indexUser + 16) = bwUser1(0)
                                bwUserTemp(indexUser + 17) = bwUser1(1)
                                bwUserTemp(indexUser + 18) = bwUser1(2)
                                bwUserTemp(indexUser + 19) = bwUser1(3)
                                bwUserTemp(indexUser + 20) = bwUser1(4)
                                ' Byte 21 is Emp_Group, not the EmpTz_Group sent by the cable
                                ' branches.
                                bwUserTemp(indexUser + 21) = Convert.ToByte(igroup)

                                ' Only the low 16 bits of the time-group number are kept, so 123
                                ' becomes 0x7B 0x00 and values above 65535 are cut.
                                straTimeGroup = BitConverter.GetBytes(iTimeGroup_)
                                ReDim Preserve straTimeGroup(1)
                                bwUserTemp(indexUser + 22) = straTimeGroup(0)
                                bwUserTemp(indexUser + 23) = straTimeGroup(1)
                                ' Bytes 24 to 27 hold the second number in full.
                                bEnrollNumber = BitConverter.GetBytes(iDuress_)
                                ReDim Preserve bEnrollNumber(3)
                                bwUserTemp(indexUser + 24) = bEnrollNumber(0)
                                bwUserTemp(indexUser + 25) = bEnrollNumber(1)
                                bwUserTemp(indexUser + 26) = bEnrollNumber(2)
                                bwUserTemp(indexUser + 27) = bEnrollNumber(3)
                                'set template into file
                                If BwIsOK Then
                                    ' Every template row of this employee and device family is
                                    ' appended as its own 608-byte slot in bwTemplateTemp, so one
                                    ' user can add several slots.
                                    For Each Drtemp As DataRow In DtWgTemplate.Rows
                                        If Drtemp("ObjEmp_Emp_ID") = DrUser("Emp_ID") And _
                                                                Drtemp("ObjEmp_Type") = ConName Then
                                            Dim iBackupNo As Integer = Drtemp("ObjEmp_BackupNo")
                                            Dim arrByte() As Byte = CType(Drtemp("ObjEmp_Data"), Byte())
                                            Dim BtmpByte1(354) As Long
                                            bIdxTmp = IdxTmp
                                            IdxTmp = IdxTmp + 608
                                            Tmpindex = IdxTmp - 1
                                            ReDim Preserve bwTemplateTemp(Tmpindex)
                                            ' ienght is one less than the template length. It is
                                            ' both the length written in the header and the count
                                            ' of data bytes copied, arrByte(0) to arrByte(ienght -
                                            ' 1). A 501-byte template gives ienght 500, header
                                            ' bytes 244 and 1 (500 = 1 × 256 + 244), 500 data
                                            ' bytes and 608 - 500 - 6 = 102 zero bytes.
                                            ienght = arrByte.Length - 1
                                            Imod = ienght Mod 256
                                            ida = ienght \ 256
                                            ' Header bytes 2-3 carry the same number as the user
                                            ' record's leading field: Emp_Pin2 for USB
                                            ' Drive(9Code), Emp_McId otherwise, low byte first.
                                            If NowConnectionType = "USB Drive(9Code)" Then
                                                id1 = iDuress 'Pin2
                                            Else
                                                id1 = euserId 'EnrollNumber
                                            End If
                                            id2 = id1 Mod 256
                                            iTemp = id1 \ 256
                                            ITotalCount = 1
                                            bwTemplateTemp(bIdxTmp) = Convert.ToByte(Imod)
                                            bwTemplateTemp(bIdxTmp + 1) = Convert.ToByte(ida)
                                            bwTemplateTemp(bIdxTmp + 2) = Convert.ToByte(id2)
                                            bwTemplateTemp(bIdxTmp + 3) = Convert.ToByte(iTemp)
                                            ' Convert.ToByte throws for a backup number above 255,
                                            ' which fails the upload.
                                            bwTemplateTemp(bIdxTmp + 4) = Convert.ToByte(iBackupNo)
                                            bwTemplateTemp(bIdxTmp + 5) = Convert.ToByte(ITotalCount)
                                            For j = 0 To ienght - 1
                                                bwTemplateTemp(bIdxTmp + j + 6) = arrByte(j)
                                            Next
                                            ' Zero-pads the rest of the slot. When ienght exceeds
                                            ' 602 the copy runs past the 608-byte slot and throws,
                                            ' failing the upload.
                                            temLen = 608 - ienght - 6
                                            For k = 0 To temLen - 1
                                                bwTemplateTemp(bIdxTmp + ienght + 6 + k) = 0 'set null char
                                            Next
                                        End If

                                    Next
                                End If
                                Try
                                    ' WorkFolder is joined without a separator, so it must end
                                    ' with a path separator for the file to land inside it.
                                    Dim userPath As String = WorkFolder + "user.dat"
                                    ' The buffer holds every user so far, so each write replaces
                                    ' user.dat. A write error fails the upload.
                                    My.Computer.FileSystem.WriteAllBytes(userPath, bwUserTemp, False)
                                Catch ex As Exception
                                    SetFailed = True
                                End Try
                                If BwIsOK Then
                                    Try
                                        'set template file
                                        Dim templatePath As String = WorkFolder + "template.dat"
                                        ' The same for template.dat, which is written once a user
                                        ' has a template.
                                        If bwTemplateTemp IsNot Nothing Then My.Computer.FileSystem.WriteAllBytes(templatePath, bwTemplateTemp, False)
                                    Catch ex As Exception
                                        SetFailed = True
                                    End Try
                                End If
                            Next
                        End If
                    Catch ex As Exception
                        SetFailed = True
                    End Try
                Case "FK"
                    Dim FkAxControl As AxFKAttendLib.AxFKAttend = Nothing
                    FkAxControl = CType(ConArr(0), AxFKAttendLib.AxFKAttend)
                    If ConType = "TCP/IP" Or ConType = "RS232/RS485" Or ConType = "USB Cable" Then
                        Try
                            ' EnableDevice(0) comes before the writes. EnableDevice(1) is called
                            ' on both the normal and the exception path, so the device is
                            ' re-enabled either way.
                            FkAxControl.EnableDevice(0)
                            'Get data max count
                            SetUtzMaxValue = 0
                            SetUtzNowValue = 0
                            ' Same step count as the CZ branch: time zones + groups + 1 + users.
                            SetUtzMaxValue = SetUtzMaxValue + dttz.Rows.Count
                            SetUtzMaxValue = SetUtzMaxValue + dtgz.Rows.Count + 1
                            SetUtzMaxValue = SetUtzMaxValue + DtWgUserGZTZ.Rows.Count
                            'Set timezone per row
                            For Each DrTz As DataRow In dttz.Rows
                                ' Each day column goes through FK_Int2Hex_4Byte, and the seven
                                ' results are joined with single spaces, Sunday first, then sent
                                ' under Tz_ID.
                                Dim StrTzEnabled As New System.Text.StringBuilder
                                StrTzEnabled.Append(FK_Int2Hex_4Byte(DrTz("TZ_Sunday")))
                                StrTzEnabled.Append(" ")
                                StrTzEnabled.Append(FK_Int2Hex_4Byte(DrTz("TZ_Monday")))
                                StrTzEnabled.Append(" ")
                                StrTzEnabled.Append(FK_Int2Hex_4Byte(DrTz("TZ_Tuesday")))
                                StrTzEnabled.Append(" ")
                                StrTzEnabled.Append(FK_Int2Hex_4Byte(DrTz("TZ_Wendesday")))
                                StrTzEnabled.Append(" ")
                                StrTzEnabled.Append(FK_Int2Hex_4Byte(DrTz("TZ_Thursday")))
                                StrTzEnabled.Append(" ")
                                StrTzEnabled.Append(FK_Int2Hex_4Byte(DrTz("TZ_Friday")))
                                StrTzEnabled.Append(" ")
                                StrTzEnabled.Append(FK_Int2Hex_4Byte(DrTz("TZ_Saturday")))
                                FkAxControl.SetPassTimeWithString(CInt(DrTz("Tz_ID")), StrTzEnabled.ToString)
                                SetUtzNowValue = SetUtzNowValue + 1
                                bwSetGTZ.ReportProgress(SetUtzNowValue)
                            Next
                            'Set groupTimezone per row
                            For Each DrGz As DataRow In dtgz.Rows
                                ' Gz_Tzstr must split into at least three ":" parts. Each of the
                                ' first three goes through FK_Int2Hex_1Byte, and the results are
                                ' joined with spaces. Fewer parts throw IndexOutOfRangeException,
                                ' which re-enables the device and sets SetFailed.
                                Dim StrGzTzTest As String = CStr(DrGz("Gz_Tzstr"))
                                Dim DtArry() As String = StrGzTzTest.Split(":")
                                Dim strGroupTimeZone As String = ""
                                strGroupTimeZone = strGroupTimeZone + FK_Int2Hex_1Byte(DtArry(0))
                                strGroupTimeZone = strGroupTimeZone + " "
                                strGroupTimeZone = strGroupTimeZone + FK_Int2Hex_1Byte(DtArry(1))
                                strGroupTimeZone = strGroupTimeZone + " "
                                strGroupTimeZone = strGroupTimeZone + FK_Int2Hex_1Byte(DtArry(2))
                                FkAxControl.SetGroupPassTimeWithString(CInt(DrGz("Gz_ID")), strGroupTimeZone)
                                SetUtzNowValue = SetUtzNowValue + 1
                                bwSetGTZ.ReportProgress(SetUtzNowValue)
                            Next
                            'Set CombineTimeZone
                            Dim StrBld As New System.Text.StringBuilder
                            Dim strFirstGroup As String
                            Dim strFirstGroupEdit As String
                            ' Unlike the CZ branch, colons are kept and only 0 characters are
                            ' removed. An all-zero value becomes "0" so FK_Int2Hex_2Byte always
                            ' gets text. Rows 1 to 9 are followed by a space and row 10 is not.
                            For Each drCombine As DataRow In dtcombine.Rows
                                strFirstGroup = CStr(drCombine("Combine_Group"))
                                strFirstGroupEdit = strFirstGroup.Replace("0", "")
                                If strFirstGroupEdit = "" Then
                                    strFirstGroupEdit = "0"
                                End If
                                If CInt(drCombine("Combine_ID")) > 0 And CInt(drCombine("Combine_ID")) < 10 Then
                                    StrBld.Append(FK_Int2Hex_2Byte(strFirstGroupEdit) + " ")
                                ElseIf CInt(drCombine("Combine_ID")) = 10 Then
                                    StrBld.Append(FK_Int2Hex_2Byte(strFirstGroupEdit))
                                End If
                            Next
                            Dim s As String = StrBld.ToString
                            Dim GroupMatchResult As Integer = FkAxControl.SetGroupMatchWithString(StrBld.ToString)
                            If GroupMatchResult > 0 Then
                                s = ""
                            Else
                                s = ""
                            End If
                            ' Counted as the single combination step, whatever
                            ' SetGroupMatchWithString returned.
                            SetUtzNowValue = SetUtzNowValue + 1
                            bwSetGTZ.ReportProgress(SetUtzNowValue)
                            ' The first three parts of EmpTz_TZstr are each converted with
                            ' FK_Int2Hex_1Byte and joined with spaces, then sent with Emp_McId and
                            ' EmpTz_Group.
                            For Each DrGzTzUser As DataRow In DtWgUserGZTZ.Rows
                                Dim setUserid As Integer = CInt(DrGzTzUser("Emp_McId"))
                                Dim setUserGroup As Integer = CInt(DrGzTzUser("EmpTz_Group"))
                                Dim setUserTimeZone As String = CStr(DrGzTzUser("EmpTz_TZstr"))
                                Dim StrBld1 As New System.Text.StringBuilder
                                Dim setUserTimeZoneArr() As String = setUserTimeZone.Split(":")
                                StrBld1.Append(FK_Int2Hex_1Byte(setUserTimeZoneArr(0)) + " ")
                                StrBld1.Append(FK_Int2Hex_1Byte(setUserTimeZoneArr(1)) + " ")
                                StrBld1.Append(FK_Int2Hex_1Byte(setUserTimeZoneArr(2)))
                                s = StrBld1.ToString
                                FkAxControl.SetUserPassTimeWithString(setUserid, setUserGroup, StrBld1.ToString)
                                SetUtzNowValue = SetUtzNowValue + 1
                                bwSetGTZ.ReportProgress(SetUtzNowValue)
                            Next
                            FkAxControl.EnableDevice(1)
                        Catch ex As Exception
                            SetFailed = True
                            FkAxControl.EnableDevice(1)
                        End Try
                    End If
            End Select
        Catch ex As Exception
            ' Catches exceptions outside the branch Try blocks, such as a failed cast of the FK
            ' control before its own Try.
            SetFailed = True
        End Try
    End Sub

    ''' <summary>
    ''' Work progress changed function,used for reporting the set progress
    ''' </summary>
    Private Sub bwSetGTZ_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwSetGTZ.ProgressChanged
        ' Runs on the UI thread. Maximum is set before Value because a ProgressBar throws when
        ' Value exceeds Maximum. Counts above SetUtzMaxValue are clamped and shown as 100%. Step 8
        ' of 16 shows "50%", and step 5 of 16 shows "31.25%".
        FormSetUserTzGz.LblStatusPrefix.Text = LangText("Uploading") + " " + SetUtzDeviceName
        FormSetUserTzGz.PgStatus.Maximum = SetUtzMaxValue
        If e.ProgressPercentage > SetUtzMaxValue Then
            FormSetUserTzGz.PgStatus.Value = SetUtzMaxValue
            FormSetUserTzGz.LblStatusSuffix.Text = (100).ToString("##0.##") + "%"
        Else
            FormSetUserTzGz.PgStatus.Value = e.ProgressPercentage
            FormSetUserTzGz.LblStatusSuffix.Text = ((e.ProgressPercentage / SetUtzMaxValue) * 100).ToString("##0.##") + "%"
        End If
    End Sub

    ''' <summary>
    ''' Work completed function,run next device when first completed
    ''' </summary>
    Private Sub bwSetGTZ_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSetGTZ.RunWorkerCompleted
        ' Runs on the UI thread after each device. The worker is no longer busy when this is
        ' raised, so NextDevice can restart the same instance for the next ticked device. When
        ' NextDevice starts nothing, the run is over and the form's controls are restored, with
        ' failure reported if any device set SetFailed.
        NowDeviceRun = NowDeviceRun + 1
        NextDevice(NowDeviceRun, dgvcheck1, ArrDeviceID, SetFlag)
        If SetFlag = False Then
            FormSetUserTzGz.LblStatusPrefix.Text = LangText(If(SetFailed, "Operation failed, please try again.", "Upload successfully"))
            FormSetUserTzGz.PgStatus.Visible = False
            FormSetUserTzGz.LblStatusSuffix.Visible = False
            FormSetUserTzGz.btn_SetUserGzTz.Enabled = True
            FormSetUserTzGz.Button_Door.Enabled = True
            FormSetUserTzGz.btn_Tz.Enabled = True
            FormSetUserTzGz.btn_Gz.Enabled = True
            FormSetUserTzGz.btn_Cbtz.Enabled = True
            FormSetUserTzGz.dgvDbUser.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Download UserTimeZone or UserGroup information action
    ''' </summary>
    Public Function GetUserGroupAndTimeZone(ByVal getdeviceid As Integer, ByVal WgDtTz As DataTable _
                                    , ByVal WgDtGz As DataTable, ByVal WgDtCmTz As DataTable, _
                                     ByVal DtEmp As DataTable, ByVal WgDtUserTzGz As DataTable) As Boolean

        ' Looks up getdeviceid in the connection grid, packs its details and the five tables, and
        ' starts bwGetGTZ. Only the first matching row is used. When no row matches, no worker
        ' starts and the download form gets no completion.
        bwGetGTZ = New System.ComponentModel.BackgroundWorker()
        bwGetGTZ.WorkerReportsProgress = True
        bwGetGTZ.WorkerSupportsCancellation = True
        Dim BFlag As Boolean
        For Each DR As DataGridViewRow In Var_Grobal.Var_DGVConnection.Rows
            If DR.Cells("DeviceID").Value = getdeviceid Then
                ' bwGetGTZ_DoWork reads these slots: 0 control, 1 ID, 2 SN, 3 name, 4 fp type, 5
                ' connection type, 6 IP, 7 time zones, 8 groups, 9 user assignments, 10 employees,
                ' 11 combinations. The IP sits in slot 6 here but in slot 7 in the upload array.
                Dim ConnectValue(11) As Object
                ConnectValue(1) = DR.Cells("DeviceID").Value
                ConnectValue(2) = DR.Cells("DeviceSN").Value
                ConnectValue(3) = DR.Cells("DeviceName").Value
                ConnectValue(4) = DR.Cells("DeviceFpType").Value
                ConnectValue(5) = DR.Cells("DeviceType").Value
                ConnectValue(6) = DR.Cells("DeviceIP").Value
                ConnectValue(7) = WgDtTz
                ConnectValue(8) = WgDtGz
                ConnectValue(9) = WgDtUserTzGz
                ConnectValue(10) = DtEmp
                ConnectValue(11) = WgDtCmTz
                If ConnectValue(4) = "CB" Then
                    ConnectValue(0) = GetFpControl_CB(ConnectValue(1))
                ElseIf ConnectValue(4) = "CZ" Then
                    ConnectValue(0) = GetFpControl_CZ(ConnectValue(1))
                ElseIf ConnectValue(4) = "FK" Then
                    ConnectValue(0) = GetFpControl_FK(ConnectValue(1))
                End If
                bwGetGTZ.RunWorkerAsync(ConnectValue)
                Exit For
            End If
        Next
        Return BFlag
    End Function

    ''' <summary>
    ''' Background work function,used for getting user 's groups or user's timezone and group's timezone from fp
    ''' </summary>
    Private Sub bwGetGTZ_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwGetGTZ.DoWork
        ' Fills the caller's own DataTable objects in place, then returns all four through
        ' e.Result. Exceptions outside the branch blocks are swallowed, and e.Result then stays
        ' unset.
        Try
            Dim ConArr As Object()
            ConArr = CType(e.Argument, Object())
            Dim ConFpType As String = CStr(ConArr(4))
            Dim ConType As String = CStr(ConArr(5))
            Dim ConID As Integer = CInt(ConArr(2))
            Dim WorkFolder As String = CStr(ConArr(6))
            Dim WgDtTimeZone As DataTable = CType(ConArr(7), DataTable)
            Dim WgDtGroup As DataTable = CType(ConArr(8), DataTable)
            Dim WgDtCombine As DataTable = CType(ConArr(11), DataTable)
            Dim WgDtUserGZTZ As DataTable = CType(ConArr(9), DataTable)
            Dim DdEmp As DataTable = CType(ConArr(10), DataTable)

            ' Clearing comes before any device call, so a read that fails midway leaves the tables
            ' empty or partly filled rather than holding their previous rows.
            WgDtTimeZone.Rows.Clear()
            WgDtGroup.Rows.Clear()
            WgDtCombine.Rows.Clear()
            WgDtUserGZTZ.Rows.Clear()
            Select Case ConFpType
                'Read data from CB compatiable devices 
                Case "CB"
                    If ConType = "TCP/IP" Or ConType = "RS232/RS485" Then
                        Dim CbAxControl As AxSB100PCLib.AxSB100PC = Nothing
                        Try
                            CbAxControl = CType(ConArr(0), AxSB100PCLib.AxSB100PC)
                        Catch ex As Exception
                        End Try
                    End If
                Case "CZ"
                    Try
                        If ConType = "TCP/IP" Or ConType = "RS232/RS485" Or ConType = "USB Cable" Then
                            Try
                                Dim CzAxControl As New zkemkeeper.CZKEM
                                CzAxControl = CType(ConArr(0), zkemkeeper.CZKEM)
                                Dim iCZGroupCount As Integer
                                Dim iCZTimeZoneCount As Integer
                                ' The device's time-zone and group counts feed the maximum. The
                                ' fixed 65 equals the 50 time-zone, 5 group and 10 combination
                                ' steps below. User steps past the maximum are clamped by the
                                ' progress handler.
                                CzAxControl.GetDeviceStatus(ConID, 1, iCZTimeZoneCount)
                                CzAxControl.GetDeviceStatus(ConID, 2, iCZGroupCount)
                                GetUtzMaxValue = iCZTimeZoneCount + iCZGroupCount + 65
                                GetUtzNowValue = 0
                                'get timezone array
                                Dim strTimeZone As String = Nothing
                                Dim iTimeZoneId As Integer
                                ' IDs 1 to 50 are probed one by one. An ID the device does not
                                ' return is skipped but still counts a step. Each added row is
                                ' (ID, string), so the table needs those two columns first.
                                For iTimeZoneId = 1 To 50
                                    If CzAxControl.GetTZInfo(ConID, iTimeZoneId, strTimeZone) Then
                                        Dim TimeZoneRow(1) As Object
                                        TimeZoneRow(0) = iTimeZoneId
                                        TimeZoneRow(1) = strTimeZone
                                        WgDtTimeZone.Rows.Add(TimeZoneRow)
                                    End If
                                    GetUtzNowValue = GetUtzNowValue + 1
                                    bwGetGTZ.ReportProgress(GetUtzNowValue)
                                Next
                                Dim strGroupTimeZone As String = Nothing
                                Dim iGroupId As Integer
                                For iGroupId = 1 To 5
                                    If CzAxControl.GetGroupTZStr(ConID, iGroupId, strGroupTimeZone) Then
                                        Dim GroupRow(1) As Object
                                        GroupRow(0) = iGroupId
                                        GroupRow(1) = strGroupTimeZone
                                        WgDtGroup.Rows.Add(GroupRow)
                                    End If
                                    GetUtzNowValue = GetUtzNowValue + 1
                                    bwGetGTZ.ReportProgress(GetUtzNowValue)
                                Next
                                Dim stUnlockGroups As String = Nothing
                                Dim stUnlockGroupsArr() As String
                                ' The combination string is split on ":" and forced to exactly ten
                                ' entries, since ReDim Preserve pads with Nothing or drops extras.
                                ' Empty entries become "00000", and shorter ones are right-padded
                                ' with "0", so "12" becomes "12000". If no string comes back,
                                ' Split throws and the inner Catch ends the CZ read.
                                CzAxControl.GetUnlockGroups(ConID, stUnlockGroups)
                                stUnlockGroupsArr = stUnlockGroups.Split(":")
                                ReDim Preserve stUnlockGroupsArr(9)
                                For ga = 0 To stUnlockGroupsArr.Length - 1
                                    If stUnlockGroupsArr(ga) = "" Or stUnlockGroupsArr(ga) = Nothing Then
                                        stUnlockGroupsArr(ga) = "00000"
                                    Else
                                        Dim NullCharLength As Integer = 5 - stUnlockGroupsArr(ga).Length
                                        For charIndex = 1 To NullCharLength
                                            stUnlockGroupsArr(ga) = stUnlockGroupsArr(ga) + "0"
                                        Next
                                    End If
                                    GetUtzNowValue = GetUtzNowValue + 1
                                    bwGetGTZ.ReportProgress(GetUtzNowValue)
                                Next
                                For ga = 0 To stUnlockGroupsArr.Length - 1
                                    Dim CombineRow(1) As Object
                                    CombineRow(0) = ga + 1
                                    CombineRow(1) = stUnlockGroupsArr(ga)
                                    WgDtCombine.Rows.Add(CombineRow)
                                Next
                                Dim StrUserTz As String = Nothing
                                Dim strName As String = Nothing
                                Dim strPassword As String = Nothing
                                Dim iUserId As Integer
                                Dim iPrivilage As Integer
                                Dim bEnabled As Boolean
                                Dim iUserGroup As Integer
                                ' Every user listed after ReadAllUserID gives one row (user ID,
                                ' group, time-zone string) and one progress step.
                                If CzAxControl.ReadAllUserID(ConID) = True Then
                                    While CzAxControl.GetAllUserInfo(ConID, iUserId, strName, strPassword, iPrivilage, bEnabled)
                                        CzAxControl.GetUserInfo(ConID, iUserId, strName, strPassword, iPrivilage, bEnabled)
                                        CzAxControl.GetUserGroup(ConID, iUserId, iUserGroup)
                                        CzAxControl.GetUserTZStr(ConID, iUserId, StrUserTz)
                                        ' Empty parts become "0" and only the first three parts
                                        ' are rebuilt, so "1::3" reads back as "1:0:3", the
                                        ' reverse of the blanking done on upload. Fewer than three
                                        ' parts throw, and the inner Catch ends the read.
                                        Dim StrUserTzArr() As String = StrUserTz.Split(":")
                                        For ua = 0 To StrUserTzArr.Length - 1
                                            If StrUserTzArr(ua) = "" Or StrUserTzArr(ua) = Nothing Then
                                                StrUserTzArr(ua) = "0"
                                            End If
                                        Next
                                        Dim GZTZUserr(2) As Object
                                        GZTZUserr(0) = iUserId
                                        GZTZUserr(1) = iUserGroup
                                        GZTZUserr(2) = StrUserTzArr(0) + ":" + StrUserTzArr(1) + ":" + StrUserTzArr(2)
                                        WgDtUserGZTZ.Rows.Add(GZTZUserr)
                                        GetUtzNowValue = GetUtzNowValue + 1
                                        bwGetGTZ.ReportProgress(GetUtzNowValue)
                                    End While
                                End If


                            Catch ex As Exception
                            End Try
                        ElseIf ConType = "USB Drive(5Code)" Or ConType = "USB Drive(9Code)" Then
                            Try
                                ' Reads ConID_user.dat from WorkFolder only when USB_Template is
                                ' True. The file is parsed only when its length is a whole number
                                ' of 28-byte records; otherwise nothing is added. A missing file
                                ' throws and the Catch leaves the table empty.
                                If USB_Template = True Then 'Begin user tz
                                    Dim iMemMax As Integer 'Memory data most bytes
                                    Dim iUserID As Integer = 0
                                    Dim iNowPosition As Integer
                                    Dim fileName As String = WorkFolder + Convert.ToString(ConID) + "_user.dat"
                                    Dim fi As System.IO.FileInfo = New System.IO.FileInfo(fileName)
                                    Dim fiLen As Long = fi.Length
                                    Dim fs As System.IO.FileStream = New System.IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
                                    Dim binreader As System.IO.BinaryReader = New System.IO.BinaryReader(fs)
                                    Dim ibyteFile() As Byte = binreader.ReadBytes(fiLen)
                                    binreader.Close()
                                    fs.Close()
                                    Dim FileReadLength As Integer = ibyteFile.Length
                                    Dim RecordRemainder As Integer = FileReadLength Mod 28
                                    If RecordRemainder = 0 Then
                                        iMemMax = FileReadLength / 28
                                        GetUtzMaxValue = iMemMax
                                        GetUtzNowValue = 0
                                        For i = 1 To iMemMax
                                            ' Read here: bytes 0-1 user number low byte first,
                                            ' 16-20 card number, 21 group, 22-23 time group low
                                            ' byte first, 24-27 pin.
                                            Dim iUserID1 As Integer = Convert.ToInt32(ibyteFile(iNowPosition)) + 256 * Convert.ToInt32(ibyteFile(iNowPosition + 1))
                                            Dim iGroupIdCheck As Integer = Convert.ToInt32(ibyteFile(iNowPosition + 2))
                                            Dim UserNameHexBuilder As New System.Text.StringBuilder
                                            UserNameHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 3)))
                                            UserNameHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 4)))
                                            UserNameHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 5)))
                                            UserNameHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 6)))
                                            UserNameHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 7)))
                                            Dim UserPwdHexBuilder As New System.Text.StringBuilder
                                            UserPwdHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 8)))
                                            UserPwdHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 9)))
                                            UserPwdHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 10)))
                                            UserPwdHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 11)))
                                            UserPwdHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 12)))
                                            UserPwdHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 13)))
                                            UserPwdHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 14)))
                                            UserPwdHexBuilder.Append(Convert.ToChar(ibyteFile(iNowPosition + 15)))
                                            Dim CardNumHexBuilder As New System.Text.StringBuilder
                                            ' The five card bytes become hex digits in file order,
                                            ' so byte 16 is the most significant: 01 02 00 00 00
                                            ' gives 0x0102000000.
                                            CardNumHexBuilder.Append(ibyteFile(iNowPosition + 16).ToString("X2"))
                                            CardNumHexBuilder.Append(ibyteFile(iNowPosition + 17).ToString("X2"))
                                            CardNumHexBuilder.Append(ibyteFile(iNowPosition + 18).ToString("X2"))
                                            CardNumHexBuilder.Append(ibyteFile(iNowPosition + 19).ToString("X2"))
                                            CardNumHexBuilder.Append(ibyteFile(iNowPosition + 20).ToString("X2"))
                                            Dim iCardNum As Long = Convert.ToInt64(CardNumHexBuilder.ToString, 16)
                                            Dim iGroupId As Integer = Convert.ToInt32(ibyteFile(iNowPosition + 21))
                                            ' The time-group number's first three decimal digits
                                            ' become an "a:b:c" string, so bytes 0x7B 0x00 give
                                            ' 123 and "1:2:3". A two-digit value such as 12 gives
                                            ' "1:2:" because Mid past the end returns an empty
                                            ' string.
                                            Dim iTimeGroup As Integer = Convert.ToInt32(ibyteFile(iNowPosition + 22)) + 256 * Convert.ToInt32(ibyteFile(iNowPosition + 23))
                                            Dim iTimeGroupStr As String = Mid(iTimeGroup, 1, 1) + ":" + Mid(iTimeGroup, 2, 1) + ":" + _
                                                            Mid(iTimeGroup, 3, 1)
                                            Dim UserPinHexBuilder As New System.Text.StringBuilder
                                            ' Bytes are appended in reverse, so the four-byte
                                            ' value is read low byte first: 44 33 22 11 gives
                                            ' 0x11223344.
                                            UserPinHexBuilder.Append(ibyteFile(iNowPosition + 27).ToString("X2"))
                                            UserPinHexBuilder.Append(ibyteFile(iNowPosition + 26).ToString("X2"))
                                            UserPinHexBuilder.Append(ibyteFile(iNowPosition + 25).ToString("X2"))
                                            UserPinHexBuilder.Append(ibyteFile(iNowPosition + 24).ToString("X2"))
                                            Dim iUserPin1 As Integer = Convert.ToInt32(UserPinHexBuilder.ToString, 16)
                                            ' For USB Drive(9Code) the leading number and the pin
                                            ' trade places, matching the upload layout, so the
                                            ' row's ID is the four-byte value.
                                            If NowConnectionType = "USB Drive(9Code)" Then
                                                iUserID = iUserID1
                                                iUserID1 = iUserPin1
                                                iUserPin1 = iUserID
                                            End If

                                            Dim GZTZUserr(2) As Object
                                            GZTZUserr(0) = iUserID1
                                            GZTZUserr(1) = iGroupId
                                            GZTZUserr(2) = iTimeGroupStr
                                            WgDtUserGZTZ.Rows.Add(GZTZUserr)
                                            GetUtzNowValue = GetUtzNowValue + 1
                                            bwGetGTZ.ReportProgress(GetUtzNowValue)
                                            iNowPosition = iNowPosition + 28
                                        Next
                                    End If
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    Catch ex As Exception
                    End Try
                Case "FK"
                    Dim FkAxControl As AxFKAttendLib.AxFKAttend = Nothing
                    FkAxControl = CType(ConArr(0), AxFKAttendLib.AxFKAttend)
                    If ConType = "TCP/IP" Or ConType = "RS232/RS485" Or ConType = "USB Cable" Then
                        Try
                            ' The device is disabled while reading. EnableDevice(1) runs on both
                            ' the normal and the exception path.
                            FkAxControl.EnableDevice(0)
                            'read all information
                            Dim TimeZoneCount As Integer
                            Dim GroupCount As Integer
                            FkAxControl.GetDeviceStatus(1, TimeZoneCount)
                            FkAxControl.GetDeviceStatus(2, GroupCount)
                            ' Same maximum as the CZ branch: device counts plus the 65 fixed
                            ' steps.
                            GetUtzMaxValue = TimeZoneCount + GroupCount + 65
                            GetUtzNowValue = 0
                            Dim strTimeZone As String = Nothing
                            Dim WStrTimeZone1 As String = Nothing
                            For iTimeZoneId = 1 To 50
                                ' A 256-space buffer is handed to the control to fill, and a
                                ' positive return means the entry exists. The first 28
                                ' space-separated tokens go through FK_Hex2Int and are
                                ' concatenated without separators. Fewer tokens throw, and the
                                ' Catch ends the FK read.
                                WStrTimeZone1 = Space(256)
                                If FkAxControl.GetPassTimeWithString(iTimeZoneId, WStrTimeZone1) > 0 Then
                                    Dim TimeZoneRow(1) As Object
                                    strTimeZone = ""
                                    Dim OutputArryTzStr() As String = WStrTimeZone1.Split(" ")
                                    For Inputdata = 0 To 27
                                        strTimeZone = strTimeZone + FK_Hex2Int(OutputArryTzStr(Inputdata))
                                    Next
                                    TimeZoneRow(0) = iTimeZoneId
                                    TimeZoneRow(1) = strTimeZone
                                    WgDtTimeZone.Rows.Add(TimeZoneRow)
                                End If
                                GetUtzNowValue = GetUtzNowValue + 1
                                bwGetGTZ.ReportProgress(GetUtzNowValue)
                            Next
                            Dim strGroupTimeZone As String = Nothing
                            Dim WstrGroupTimeZone As String = Nothing
                            For iGroupId = 1 To 5
                                WstrGroupTimeZone = Space(256)
                                If FkAxControl.GetGroupPassTimeWithString(iGroupId, WstrGroupTimeZone) > 0 Then
                                    Dim GroupRow(1) As Object
                                    ' The first three tokens become an "a:b:c" string through
                                    ' FK_Hex2Int.
                                    Dim OutputArryTzStr() As String = WstrGroupTimeZone.Split(" ")
                                    strGroupTimeZone = ""
                                    For c = 0 To 2
                                        strGroupTimeZone = strGroupTimeZone + FK_Hex2Int(OutputArryTzStr(c))
                                        If c = 0 Or c = 1 Then
                                            strGroupTimeZone = strGroupTimeZone + ":"
                                        End If
                                    Next
                                    GroupRow(0) = iGroupId
                                    GroupRow(1) = strGroupTimeZone
                                    WgDtGroup.Rows.Add(GroupRow)
                                End If
                                GetUtzNowValue = GetUtzNowValue + 1
                                bwGetGTZ.ReportProgress(GetUtzNowValue)
                            Next

                            Dim StrUserID As String = Nothing
                            Dim WStrGroupMatch As String = Nothing
                            Dim StrCombineArr(9) As String
                            WStrGroupMatch = Space(256)
                            ' The reply is read as 20 hex tokens forming ten low-byte-first 16-bit
                            ' values, so "0C 00" gives 12. Each is kept as text and right-padded
                            ' with "0" to five characters ("12" becomes "12000", 0 becomes
                            ' "00000"), then stored with IDs 1 to 10.
                            FkAxControl.GetGroupMatchWithString(WStrGroupMatch)
                            Dim arrGroupMatch() As String = WStrGroupMatch.Split(" ")
                            StrCombineArr(0) = Convert.ToInt32(arrGroupMatch(0), 16) + 256 * Convert.ToInt32(arrGroupMatch(1), 16)
                            StrCombineArr(1) = Convert.ToInt32(arrGroupMatch(2), 16) + 256 * Convert.ToInt32(arrGroupMatch(3), 16)
                            StrCombineArr(2) = Convert.ToInt32(arrGroupMatch(4), 16) + 256 * Convert.ToInt32(arrGroupMatch(5), 16)
                            StrCombineArr(3) = Convert.ToInt32(arrGroupMatch(6), 16) + 256 * Convert.ToInt32(arrGroupMatch(7), 16)
                            StrCombineArr(4) = Convert.ToInt32(arrGroupMatch(8), 16) + 256 * Convert.ToInt32(arrGroupMatch(9), 16)
                            StrCombineArr(5) = Convert.ToInt32(arrGroupMatch(10), 16) + 256 * Convert.ToInt32(arrGroupMatch(11), 16)
                            StrCombineArr(6) = Convert.ToInt32(arrGroupMatch(12), 16) + 256 * Convert.ToInt32(arrGroupMatch(13), 16)
                            StrCombineArr(7) = Convert.ToInt32(arrGroupMatch(14), 16) + 256 * Convert.ToInt32(arrGroupMatch(15), 16)
                            StrCombineArr(8) = Convert.ToInt32(arrGroupMatch(16), 16) + 256 * Convert.ToInt32(arrGroupMatch(17), 16)
                            StrCombineArr(9) = Convert.ToInt32(arrGroupMatch(18), 16) + 256 * Convert.ToInt32(arrGroupMatch(19), 16)
                            For ga = 0 To StrCombineArr.Length - 1
                                If StrCombineArr(ga) = "" Or StrCombineArr(ga) = Nothing Then
                                    StrCombineArr(ga) = "00000"
                                Else
                                    Dim NullCharLength As Integer = 5 - StrCombineArr(ga).Length
                                    For charIndex = 1 To NullCharLength
                                        StrCombineArr(ga) = StrCombineArr(ga) + "0"
                                    Next
                                End If
                                GetUtzNowValue = GetUtzNowValue + 1
                                bwGetGTZ.ReportProgress(GetUtzNowValue)
                            Next
                            For Inputdata = 0 To StrCombineArr.Length - 1
                                Dim CombineRow(1) As Object
                                CombineRow(0) = Inputdata + 1
                                CombineRow(1) = StrCombineArr(Inputdata)
                                WgDtCombine.Rows.Add(CombineRow)
                            Next

                            Dim strName As String = Nothing
                            Dim strPassword As String = Nothing
                            Dim iPrivilage As Integer
                            Dim iUserGroup As Integer
                            Dim userGroup As Integer
                            Dim userid As Integer
                            Dim userTZstr As String = Nothing
                            Dim userPin As Integer
                            Dim USerTempstr As String = Nothing
                            Dim Flag As Boolean
                            ' GetUsers records IDs already added, so each user ID gives one row
                            ' even if GetAllUserID returns it more than once. It starts with 0, so
                            ' an ID of 0 is also skipped. The search is linear for each user.
                            Dim GetUsers(0) As Integer
                            GetUsers(0) = 0
                            Flag = False
                            Dim p As Integer
                            p = 0
                            If FkAxControl.ReadAllUserID > 0 Then
                                While FkAxControl.GetAllUserID(userid, iPrivilage, iUserGroup, userPin) > 0
                                    Flag = False
                                    For j = 0 To GetUsers.Length - 1
                                        If GetUsers(j) = userid Then
                                            Flag = True
                                            Exit For
                                        End If
                                    Next
                                    If Flag = False Then
                                        p = GetUsers.Length
                                        ReDim Preserve GetUsers(p)
                                        GetUsers(p) = userid

                                        strName = ""
                                        FkAxControl.GetUserName(userid, strName)
                                        USerTempstr = Space(256)
                                        ' userGroup is filled here, not by GetAllUserID. The first
                                        ' three tokens become "a:b:c" through FK_Hex2Int, and
                                        ' empty tokens from an unfilled buffer are treated as
                                        ' "00".
                                        FkAxControl.GetUserPassTimeWithString(userid, userGroup, USerTempstr)

                                        Dim SplitArray() As String = USerTempstr.Split(" ")
                                        userTZstr = ""
                                        For j = 0 To 2
                                            If SplitArray(j) = "" Or SplitArray(j) = Nothing Then
                                                SplitArray(j) = "00"
                                            End If
                                            userTZstr = userTZstr + FK_Hex2Int(SplitArray(j))
                                            If j = 0 Or j = 1 Then
                                                userTZstr = userTZstr + ":"
                                            End If
                                        Next
                                        Dim GZTZUserr(2) As Object
                                        GZTZUserr(0) = userid
                                        GZTZUserr(1) = userGroup
                                        GZTZUserr(2) = userTZstr
                                        WgDtUserGZTZ.Rows.Add(GZTZUserr)
                                        GetUtzNowValue = GetUtzNowValue + 1
                                        bwGetGTZ.ReportProgress(GetUtzNowValue)
                                    End If
                                End While
                            End If
                            FkAxControl.EnableDevice(1)
                        Catch ex As Exception
                            FkAxControl.EnableDevice(1)
                        End Try
                    End If
            End Select
            ' Order 0 time zones, 1 groups, 2 combinations, 3 user assignments must match
            ' bwGetGTZ_RunWorkerCompleted.
            Dim DtBack(3) As Object
            DtBack(0) = WgDtTimeZone
            DtBack(1) = WgDtGroup
            DtBack(2) = WgDtCombine
            DtBack(3) = WgDtUserGZTZ
            e.Result = DtBack
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Work progress changed function,used for reporting the set progress
    ''' </summary>
    Private Sub bwGetGTZ_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwGetGTZ.ProgressChanged
        ' Same scaling as the upload handler, against GetUtzMaxValue. In the CZ branch with 4 time
        ' zones and 2 groups the maximum is 71, so step 50 shows "70.42%".
        FormGetUserTzGz.LblStatusPrefix.Text = LangText("Downloading")
        FormGetUserTzGz.PgStatus.Maximum = GetUtzMaxValue
        If e.ProgressPercentage > GetUtzMaxValue Then
            FormGetUserTzGz.PgStatus.Value = GetUtzMaxValue
            FormGetUserTzGz.LblStatusSuffix.Text = (100).ToString("##0.##") + "%"
        Else
            FormGetUserTzGz.PgStatus.Value = e.ProgressPercentage
            FormGetUserTzGz.LblStatusSuffix.Text = ((e.ProgressPercentage / GetUtzMaxValue) * 100).ToString("##0.##") + "%"
        End If
    End Sub

    ''' <summary>
    ''' Work completed function,used for receive work get results
    ''' </summary>
    Private Sub bwGetGTZ_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwGetGTZ.RunWorkerCompleted
        ' Runs on the UI thread. It unpacks the tables in the order DoWork packed them, hands them
        ' to the download form, and re-enables its buttons and grid before refreshing it.
        Dim DtGet As Object() = e.Result
        FormGetUserTzGz.GetDtTz = CType(DtGet(0), DataTable)
        FormGetUserTzGz.GetDtGz = CType(DtGet(1), DataTable)
        FormGetUserTzGz.GetDtCmTz = CType(DtGet(2), DataTable)
        FormGetUserTzGz.GetDtUserTzGz = CType(DtGet(3), DataTable)
        FormGetUserTzGz.LblStatusPrefix.Text = LangText("Download successfully")
        FormGetUserTzGz.PgStatus.Visible = False
        FormGetUserTzGz.PgStatus.Value = 0
        FormGetUserTzGz.LblStatusSuffix.Visible = False
        FormGetUserTzGz.Button_GetTz.Enabled = True
        FormGetUserTzGz.Button_getGz.Enabled = True
        FormGetUserTzGz.Button_GetCmTz.Enabled = True
        FormGetUserTzGz.btn_GetUserGzTz.Enabled = True
        FormGetUserTzGz.dgvConnected.ReadOnly = False
        FormGetUserTzGz.RefreshFormGetUserTzGz()
    End Sub
    ''' <summary>
    ''' For Open The Door
    ''' </summary>
    Public Sub OpenDoor(ByVal DiviceID As Integer, ByVal Delay As Integer)
        ' Uses the first connection row for DiviceID and acts through the matching control. The CZ
        ' path calls ACUnlock with DiviceID and Delay, and the FK path calls SetDoorStatus(3).
        ' Delay is used only by the CZ path.
        For Each DgrNowTick As DataGridViewRow In Var_Grobal.Var_DGVConnection.Rows
            If DgrNowTick.Cells("DeviceID").Value = DiviceID Then
                Dim ConnectValue(6) As Object
                ConnectValue(1) = DgrNowTick.Cells("DeviceID").Value 'Connect ID
                ConnectValue(2) = DgrNowTick.Cells("DeviceSN").Value 'Connect SN
                ConnectValue(3) = DgrNowTick.Cells("DeviceName").Value 'Connect Name
                ConnectValue(4) = DgrNowTick.Cells("DeviceFpType").Value 'Connect Fp type
                ConnectValue(5) = DgrNowTick.Cells("DeviceType").Value 'Connect connect type
                ConnectValue(6) = DgrNowTick.Cells("DeviceIP").Value 'Connect IP
                If ConnectValue(4) = "CB" Then
                    Dim CbAxControl As New AxSB100PCLib.AxSB100PC
                    CbAxControl = GetFpControl_CB(ConnectValue(1))
                ElseIf ConnectValue(4) = "CZ" Then
                    Dim CzAxControl As New zkemkeeper.CZKEM
                    CzAxControl = GetFpControl_CZ(ConnectValue(1))
                    CzAxControl.ACUnlock(DiviceID, Delay)
                ElseIf ConnectValue(4) = "FK" Then
                    Dim FkAxControl As New AxFKAttendLib.AxFKAttend
                    FkAxControl = GetFpControl_FK(ConnectValue(1))
                    FkAxControl.SetDoorStatus(3)
                End If
                Exit For
            End If
        Next
    End Sub
End Module
End Namespace
