Imports ObnoLio.DeviceFunction
Imports ObnoLio.ConvertDataType

Namespace SytaToFpDevice
Partial Module DeviceUser

    '檢視人員資料_DoWork
    Private Sub bwViewUser_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwViewUser.DoWork
        ' This runs on the BackgroundWorker thread and fills DT_ViewUser. bwViewUser must have
        ' WorkerReportsProgress set, or ReportProgress throws. Errors in the CZ "USB Drive", 5Code
        ' and 9Code branches (drive files) are passed on to the caller; other errors are swallowed by
        ' the Catch blocks. Either way the table keeps whatever rows were added before a failure.
        Dim vCount As Integer
        ' Each device loop hands this to its enumeration call and gets the current user's ID back
        ' in it. The CB and FK paths then compare it with CInt(ViewUserSN), so row IDs and this
        ' value are matched as numbers.
        Dim vUserID As Integer        '讀出機台內的使用者SN
        Dim vEMachineNumber As Integer
        ' On the CB and FK paths this receives the slot number of the current record, which
        ' decides the column it counts toward. On the non-TFT CZ path it is reused as the For
        ' counter over slots 0 to 11.
        Dim vTempNO As Integer
        Dim IsUse As Boolean          '是否使用
        ' Nothing on the CB path assigns this, so CB rows carry the empty string in the name
        ' column. The CZ and FK device paths fill it before each row is added.
        Dim vUserName As String = ""
        Dim vPassword As String = ""
        ' Filled by each device call and stored as the last value of every device-path row.
        ' RunWorkerCompleted shades that row's fingerprint, password and card cells when the value
        ' is nonzero.
        Dim Privilege As Integer

        ' Passed to the CZ user-info calls along with the other per-user values. The rows built
        ' here do not store it.
        Dim vEnabled As Boolean = True
        Dim vEnrollData(1770) As Byte
        ' The counters are reset before each run so the bar starts from zero.
        ViewMaxValue = 0     '檢視人員最大值歸零
        ' ViewNowValue is the running count reported on the CB, CZ cable and FK paths. The CZ
        ' drive-file paths report their loop index instead and leave this at zero.
        ViewNowValue = 0     '檢視人員目前值歸零

        ' Receives the first capacity reading on the device paths and is only summed into
        ' ViewMaxValue.
        Dim ViewMaxCount As Integer = 0
        ' Shared cursor for the linear duplicate search in the CZ drive-file paths. Each record
        ' sets it back to zero before scanning.
        Dim CompareIndex As Integer
        ' Receives the second capacity reading on the device paths and is added to ViewMaxCount to
        ' size the progress bar.
        Dim vMaxUserCount As Integer = 0
        ' Receives the backup number from the CB, CZ and FK enrolment calls. The counts here are
        ' sorted by vTempNO, not by this value.
        Dim BackupNum As Integer
        ' Output buffer for CB GetEnrollData. It is set back to Nothing before every call, so one
        ' record's data is not handed into the next call.
        Dim PassWordStr As Object = Nothing
        ' Receives template text on the CZ paths and serves as a space-filled buffer on the FK
        ' paths. The CZ loops reset it to Nothing for each user.
        Dim enrollment As String
        ' Holds e.Argument as an object array. The indexes read below are the contract with
        ' whatever starts bwViewUser.
        Dim structuser As Object()
        ' Keys already shown by the drive-file paths, stored as decimal text. The scan compares
        ' them with CStr of the integer key, so key 42 matches the stored "42".
        Dim CompareIDList(0) As String
        ' Number of filled slots in CompareIDList. The duplicate scan runs from 0 to idcount - 1,
        ' so while idcount is 0 the scan body does not run and the first record is new.
        Dim idcount As Integer = 0
        Dim Successful As Boolean = False
        ' The argument array holds the device object at 0, the value passed to GetDiviceVer at 1,
        ' the machine address at 2, the connection method at 4, the connection type at 5 and the
        ' isPWD flag at 6.
        structuser = e.Argument

        ' Read as a string and matched by Select Case against exact literals. Under the default
        ' binary comparison, "cb" in lower case would match no branch.
        Dim s_connect_method As String = structuser(4)
        ' Compared against literal strings in each branch. A type that no branch lists adds no
        ' rows, and the worker completes without an error.
        Dim s_connect_type As String = structuser(5)
        ' Converted to Integer on assignment. These assignments sit outside every Try, so a value
        ' that does not convert raises an error that reaches RunWorkerCompleted through e.Error,
        ' clears the grid and is shown in a message box.
        Dim s_Address As Integer = structuser(2)
        ' Only the CZ "USB Drive" branch reads this, to choose between the 72-byte and 28-byte
        ' file layouts.
        Dim s_DeviceVer As String = DeviceFunction.GetDiviceVer(structuser(1))
        ' When True, the CB, CZ and FK device paths skip enrolled data, so their fingerprint and
        ' card counts stay zero. The CZ password test on the user record still runs.
        Dim isPWD As Boolean = structuser(6)

        ' Only "CB", "CZ" and "FK" are handled. Any other method adds no rows.
        Select Case s_connect_method
            ' CB handles only the network and serial types. "USB Cable" and the drive types add
            ' nothing on this path.
            Case "CB"
                If s_connect_type = "TCP/IP" Or s_connect_type = "RS232/RS485" Then
                    ' Declared before the Try so that the Catch reaches the same instance to
                    ' re-enable it.
                    Dim CB_SB As AxSB100PCLib.AxSB100PC = Nothing
                    Try
                        ' Slot 0 must hold the CB control for this device. The status, read and
                        ' enable calls below all go through this one object.
                        CB_SB = structuser(0)
                        ' The terminal is disabled while its user list is read. It is enabled
                        ' again both after the loop and in the Catch, so an exception does not
                        ' leave it locked.
                        CB_SB.EnableDevice(s_Address, 0)
                        CB_SB.GetDeviceStatus(s_Address, 3, ViewMaxCount) '取得指紋容量
                        CB_SB.GetDeviceStatus(s_Address, 4, vMaxUserCount) '取得機台容量

                        ' The progress maximum is fingerprint capacity plus user capacity, an
                        ' upper bound rather than an exact count; for example, 3000 + 1000 gives
                        ' 4000.
                        ViewMaxValue = ViewMaxCount + vMaxUserCount

                        ' Loads the terminal's user list so that GetAllUserID can walk it. When
                        ' this returns False, no rows are added and the device is still re-enabled
                        ' after the If.
                        If CB_SB.ReadAllUserID(s_Address) Then
                            ' Each call returns one enrolled record, so a person with several
                            ' fingerprints, a password or a card comes back once per record. The
                            ' loop below folds these into a single row.
                            While CB_SB.GetAllUserID(s_Address, vUserID, vEMachineNumber, vTempNO, Privilege, IsUse)
                                ' Declared inside the loop, so every record starts its own counts
                                ' at zero before the merge below.
                                Dim EnrollUserCount As Integer = 0
                                Dim EnrollPWCount As Integer = 0
                                Dim EnrollCRCount As Integer = 0
                                If isPWD = False Then
                                    PassWordStr = Nothing
                                    ' When isPWD is True, enrolled data is not read at all, and
                                    ' every count stays zero.
                                    If CB_SB.GetEnrollData(s_Address, vUserID, s_Address, vTempNO, Privilege, PassWordStr, BackupNum) Then
                                        ' Backup number 10 counts in the Pw column, 11 in the Cr
                                        ' column, and 0 to 9 as fingerprints.
                                        If vTempNO = 10 Then
                                            EnrollPWCount = EnrollPWCount + 1
                                        ElseIf vTempNO = 11 Then
                                            EnrollCRCount = EnrollCRCount + 1
                                        ElseIf vTempNO < 10 Then
                                            EnrollUserCount = EnrollUserCount + 1
                                        End If
                                    End If
                                End If
                                ' The new record's counts are added to any row already present for
                                ' this ID. For example, a row with Fp 2 plus a new fingerprint
                                ' record becomes Fp 3.
                                Dim CBUserBoolean As Boolean = False
                                ' The scan is linear in the rows already loaded, so n records cost
                                ' about n squared over two row checks. Each ID has at most one
                                ' row, because a row is added only when this scan finds none, and
                                ' that is what makes the Exit For correct.
                                For Each CBdr As DataRow In DT_ViewUser.Rows
                                    If CInt(CBdr("ViewUserSN")) = vUserID Then
                                        CBUserBoolean = True
                                        Dim UserFpCount As Integer = CBdr("ViewUserFp")
                                        Dim UserPwCount As Integer = CBdr("ViewUserPw")
                                        Dim UserCrCount As Integer = CBdr("ViewUserCr")
                                        EnrollUserCount = EnrollUserCount + UserFpCount
                                        EnrollPWCount = EnrollPWCount + UserPwCount
                                        EnrollCRCount = EnrollCRCount + UserCrCount
                                        CBdr("ViewUserFp") = EnrollUserCount
                                        CBdr("ViewUserPw") = EnrollPWCount
                                        CBdr("ViewUserCr") = EnrollCRCount
                                        Exit For
                                    End If
                                Next
                                ' Rows.Add assigns by position: tick, ID, name, fingerprint,
                                ' password and card counts, then privilege. The values must
                                ' therefore stay in DT_ViewUser's column order, which
                                ' RunWorkerCompleted reads back by column name.
                                If CBUserBoolean = False Then
                                    DT_ViewUser.Rows.Add(False, vUserID, vUserName, EnrollUserCount, EnrollPWCount, EnrollCRCount, Privilege)
                                End If
                                ' Progress counts records rather than people, and the maximum is a
                                ' capacity sum, so the bar can stop short of full.
                                ViewNowValue = ViewNowValue + 1
                                ' The BackgroundWorker raises ProgressChanged on the UI thread.
                                ' There this running total is shown as a share of ViewMaxValue and
                                ' clamped once it passes it.
                                bwViewUser.ReportProgress(ViewNowValue)
                            End While
                        End If
                        CB_SB.EnableDevice(s_Address, -1)
                    Catch ex As Exception
                        ' Nothing is rethrown, so RunWorkerCompleted takes its success path and
                        ' prints "Download successfully" over the rows merged before the failure.
                        CB_SB.EnableDevice(s_Address, -1)
                    End Try
                End If
            ' CZ is the only method with three drive-file variants, each parsing raw files under
            ' NowIPAddress. Its cable types talk to the terminal through the control in slot 0.
            Case "CZ"
                If s_connect_type = "TCP/IP" Or s_connect_type = "RS232/RS485" Or s_connect_type = "USB Cable" Then
                    Dim axCZKEM1 As zkemkeeper.CZKEM = New zkemkeeper.CZKEM()
                    axCZKEM1 = New zkemkeeper.CZKEM
                    ' These counters live outside both user loops and are reset at the top of each
                    ' user. Without that reset, one user's counts would carry into the next row.
                    Dim FpCount As Integer = 0
                    Dim PicCount As Integer = 0
                    Dim PasswordCount As Integer = 0
                    Dim CardCount As Integer = 0
                    Dim CardFlag As Integer = 0

                    ' Errors in the cable branch stay inside this Try and never reach
                    ' RunWorkerCompleted.
                    Try
                        ' Slot 0 must hold the CZ control. The instances created above are
                        ' replaced by it before any device call.
                        axCZKEM1 = structuser(0)
                        ' The terminal is disabled during the read and enabled again on both the
                        ' normal and the exception path.
                        axCZKEM1.EnableDevice(s_Address, False)
                        axCZKEM1.GetDeviceStatus(s_Address, 1, ViewMaxCount) '取得指紋容量
                        axCZKEM1.GetDeviceStatus(s_Address, 2, vMaxUserCount) '取得機台容量
                        ' RunWorkerCompleted prints ViewMaxValue in its success message, so on
                        ' device paths the number shown is this capacity sum, not the count of
                        ' rows loaded. For example, capacities 3000 and 1000 show "( 4000 )".
                        ViewMaxValue = ViewMaxCount + vMaxUserCount  '計算進度條總數
                        ' When the user list cannot be loaded, the If is skipped, no rows are
                        ' added, and the device is still re-enabled.
                        If axCZKEM1.ReadAllUserID(s_Address) Then
                            ' TFT terminals are read through the SSR_ calls, which use string user
                            ' IDs. Other terminals use the integer-ID calls.
                            If axCZKEM1.IsTFTMachine(s_Address) Then

                                ' vUserID is an Integer, so every ID returned here must convert to
                                ' a number. If the conversion throws, the Catch stops loading.
                                While axCZKEM1.SSR_GetAllUserInfo(s_Address, vUserID, vUserName, vPassword, Privilege, vEnabled)

                                    FpCount = 0
                                    PicCount = 0
                                    PasswordCount = 0
                                    CardCount = 0
                                    CardFlag = 0
                                    ' enrollment is cleared before each user's template reads.
                                    ' Each read is tested only for success, and the text it
                                    ' returns is not stored.
                                    enrollment = Nothing
                                    ' Any non-empty password other than "-1" counts as one password.
                                    If vPassword <> "" And Not vPassword = "-1" Then
                                        PasswordCount = 1
                                    End If
                                    ' Template probing is skipped when isPWD is True. PicCount and
                                    ' CardFlag then stay at zero, while the password count from
                                    ' the user record remains.
                                    If isPWD = False Then
                                        Dim nCount As Integer
                                        nCount = 0
                                        ' Finger indexes 0 to 9 are each tried, so gaps do not
                                        ' stop the count.
                                        For nCount = 0 To 9
                                            ' The user ID goes to the TFT call as text through
                                            ' CStr. Each finger index that returns True counts
                                            ' once, so a user with fingers 0, 3 and 7 enrolled
                                            ' gets PicCount 3.
                                            If axCZKEM1.SSR_GetUserTmpStr(s_Address, CStr(vUserID), nCount, enrollment, vTempNO) Then
                                                PicCount = PicCount + 1
                                            End If
                                        Next
                                        ' Index 11 is probed separately, and a hit sets the 0/1
                                        ' flag that fills the Cr column.
                                        If axCZKEM1.SSR_GetUserTmpStr(s_Address, CStr(vUserID), 11, enrollment, vTempNO) Then
                                            CardFlag = 1
                                        End If
                                    End If
                                    ' Each user gets exactly one row here, with no merge, because
                                    ' this call returns one entry per user.
                                    DT_ViewUser.Rows.Add(False, vUserID, ANSIEncoding.getUnicode(vUserName, 30), PicCount, PasswordCount, CardFlag, Privilege)
                                    ' This path adds one row per user, so ViewNowValue here equals
                                    ' the number of rows loaded.
                                    ViewNowValue = ViewNowValue + 1
                                    bwViewUser.ReportProgress(ViewNowValue)

                                End While
                            Else
                                ' Non-TFT terminals return integer IDs directly, so no text
                                ' conversion of the ID is involved on this loop.
                                While axCZKEM1.GetAllUserInfo(s_Address, vUserID, vUserName, vPassword, Privilege, vEnabled)

                                    FpCount = 0
                                    PicCount = 0
                                    PasswordCount = 0
                                    CardCount = 0
                                    CardFlag = 0
                                    enrollment = Nothing
                                    ' The user-record field sets the password count, and slot 10
                                    ' below can set it too. Both assign 1 rather than add, so this
                                    ' column never goes above 1 on this path.
                                    If vPassword <> "" And Not vPassword = "-1" Then
                                        PasswordCount = 1
                                    End If
                                    If isPWD = False Then
                                        ' Every slot from 0 to 11 is tried,
                                        ' so gaps do not stop the count. Slots 10 and 11 set flags
                                        ' to 1 rather than adding to a count.
                                        For vTempNO = 0 To 11
                                            ' For example, if slots 0, 1, 10 and 11 all succeed,
                                            ' the user ends with PicCount 2, PasswordCount 1 and
                                            ' CardFlag 1.
                                            If axCZKEM1.GetEnrollDataStr(s_Address, vUserID, s_Address, vTempNO, Privilege, enrollment, BackupNum) Then
                                                If vTempNO <= 9 Then
                                                    PicCount = PicCount + 1
                                                ElseIf vTempNO = 10 Then
                                                    PasswordCount = 1
                                                ElseIf vTempNO = 11 Then
                                                    CardFlag = 1
                                                End If
                                            End If
                                        Next
                                    End If
                                    ' getUnicode receives the raw name with a length of 8 here,
                                    ' where the TFT path passes 30.
                                    DT_ViewUser.Rows.Add(False, vUserID, ANSIEncoding.getUnicode(vUserName, 8), PicCount, PasswordCount, CardFlag, Privilege)
                                    ViewNowValue = ViewNowValue + 1
                                    bwViewUser.ReportProgress(ViewNowValue)
                                End While
                            End If
                        End If
                        axCZKEM1.EnableDevice(s_Address, True)
                    Catch ex As Exception
                        ' As on the CB path, the exception is consumed after re-enabling, so
                        ' RunWorkerCompleted reports success with the rows loaded so far.
                        axCZKEM1.EnableDevice(s_Address, True)
                    End Try
                ElseIf s_connect_type = "USB Drive" Then
                    ' The three drive-file variants rethrow their errors. A missing or malformed
                    ' file therefore reaches RunWorkerCompleted through e.Error, which clears the
                    ' grid, hides the bar and shows the message.
                    Try
                        '讀取db檔
                        Dim UserFilePath As String = NowIPAddress & "user.dat"
                        ' The file name is appended to NowIPAddress with no separator added, so
                        ' NowIPAddress must already end with one. FileInfo.Length throws
                        ' FileNotFoundException when the file is absent.
                        Dim oFileInfo As New IO.FileInfo(UserFilePath)
                        Dim NewLength As Long = oFileInfo.Length
                        Dim oFileStream As New IO.FileStream(UserFilePath, IO.FileMode.Open, IO.FileAccess.Read)
                        Dim oBinaryReader As New IO.BinaryReader(oFileStream)
                        ' ReadBytes takes an Integer count, so the Long length is narrowed here.
                        ' The whole file is held in memory for parsing.
                        Dim bytUserByte As Byte() = oBinaryReader.ReadBytes(NewLength)
                        ' The user file is closed before parsing, so only the byte array is used
                        ' from here on.
                        oBinaryReader.Close()
                        oFileStream.Close()

                        ' Every offset below indexes this array directly. Record n starts at
                        ' vCount = (n - 1) times the record size.
                        Dim datalength As Integer = bytUserByte.Length

                        ' vCount is the byte offset of the current record and must start at zero
                        ' for the first record.
                        vCount = 0

                        ' s_DeviceVer picks the file layout: "TFT" means 72-byte user records,
                        ' and any other value means 28-byte records.
                        If s_DeviceVer = "TFT" Then  '880
                            ' This inner Try only rethrows, so its errors take the same route as
                            ' the outer Try's.
                            Try
                                ' The file length must be an exact multiple of the 72-byte record
                                ' size. Otherwise nothing is parsed, ViewMaxValue stays at the
                                ' zero set at the start, and no users are shown.
                                If datalength Mod 72 = 0 Then
                                    ' The division is exact because of the Mod test above; for
                                    ' example, a 720-byte file holds 10 records.
                                    Dim Recordlength As Integer = datalength / 72
                                    ' Here the progress maximum is the exact record count, for
                                    ' example 10 for a 720-byte file, so the bar fills as the
                                    ' records are read.
                                    ViewMaxValue = Recordlength
                                    ' j counts records from 1 while vCount moves 72 bytes per
                                    ' pass, so record j starts at byte (j - 1) * 72.
                                    For j = 1 To Recordlength
                                        ' The first two bytes form a little-endian number that
                                        ' keys this record for duplicate checks and template
                                        ' matching; for example, bytes 39 30 give 57 + 256 * 48 =
                                        ' 12345.
                                        Dim uRecordKey As Integer = Convert.ToInt32(bytUserByte(vCount)) + 256 * Convert.ToInt32(bytUserByte(vCount + 1))
                                        ' Byte 2 is stored as the privilege, so any nonzero value
                                        ' there shades the row in RunWorkerCompleted.
                                        Dim uPrivilege As Integer = Convert.ToInt32(bytUserByte(vCount + 2))
                                        ' strbuilder3 collects only the digit characters of bytes
                                        ' 3 to 10, which later decide the password count.
                                        Dim strbuilder3 As New System.Text.StringBuilder
                                        ' Bytes 3 to 10 keep only their digit characters, so zero
                                        ' padding and other non-digit bytes are dropped. A field
                                        ' with no digits leaves an empty string, which is not
                                        ' numeric and so counts no password.
                                        If IsNumeric(Convert.ToChar(bytUserByte(vCount + 3))) Then
                                            strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 3)))
                                        End If
                                        If IsNumeric(Convert.ToChar(bytUserByte(vCount + 4))) Then
                                            strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 4)))
                                        End If
                                        If IsNumeric(Convert.ToChar(bytUserByte(vCount + 5))) Then
                                            strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 5)))
                                        End If
                                        If IsNumeric(Convert.ToChar(bytUserByte(vCount + 6))) Then
                                            strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 6)))
                                        End If
                                        If IsNumeric(Convert.ToChar(bytUserByte(vCount + 7))) Then
                                            strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 7)))
                                        End If
                                        If IsNumeric(Convert.ToChar(bytUserByte(vCount + 8))) Then
                                            strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 8)))
                                        End If
                                        If IsNumeric(Convert.ToChar(bytUserByte(vCount + 9))) Then
                                            strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 9)))
                                        End If
                                        If IsNumeric(Convert.ToChar(bytUserByte(vCount + 10))) Then
                                            strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 10)))
                                        End If
                                        ' Bytes 11 to 34 give 24 characters, one per byte, and
                                        ' getUnicode later receives them with length 24.
                                        Dim strbuilder As New System.Text.StringBuilder
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 11)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 12)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 13)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 14)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 15)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 16)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 17)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 18)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 19)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 20)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 21)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 22)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 23)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 24)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 25)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 26)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 27)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 28)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 29)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 30)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 31)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 32)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 33)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 34)))
                                        Dim strbuilder2 As New System.Text.StringBuilder
                                        ' Bytes 35 to 38 are read as one big-endian hex number;
                                        ' for example, 00 01 E2 40 gives "0001E240", which is
                                        ' 123456. Any value above zero sets the card flag.
                                        strbuilder2.Append(bytUserByte(vCount + 35).ToString("X2"))
                                        strbuilder2.Append(bytUserByte(vCount + 36).ToString("X2"))
                                        strbuilder2.Append(bytUserByte(vCount + 37).ToString("X2"))
                                        strbuilder2.Append(bytUserByte(vCount + 38).ToString("X2"))
                                        ' Eight hex digits fit an Int64 with no sign issue, so the
                                        ' value runs from 0 to FFFFFFFF and is above zero whenever
                                        ' any of the four bytes is nonzero.
                                        Dim uCardNo As Int64 = Convert.ToInt64(strbuilder2.ToString, 16)
                                        Dim uPassword As Integer = Convert.ToInt32(bytUserByte(vCount + 39))
                                        Dim uTimezone As Integer = 0
                                        Dim strbuilder5 As New System.Text.StringBuilder
                                        ' Bytes 48 to 71 are taken as 24 characters, and CInt
                                        ' needs them to form a number. If CInt throws, the Catch
                                        ' below ends the whole file, and later records are not
                                        ' shown.
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 48)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 49)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 50)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 51)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 52)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 53)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 54)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 55)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 56)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 57)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 58)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 59)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 60)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 61)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 62)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 63)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 64)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 65)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 66)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 67)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 68)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 69)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 70)))
                                        strbuilder5.Append(Convert.ToChar(bytUserByte(vCount + 71)))

                                        ' On this layout the ID shown in the table comes from
                                        ' bytes 48 to 71, while duplicates and template matches
                                        ' use the two-byte key.
                                        Dim uCardSN As Integer = CInt(strbuilder5.ToString())
                                        Dim isDuplicateEnrollNumber As Boolean = False
                                        ' Reset for each record so every search starts at the
                                        ' first stored key.
                                        CompareIndex = 0
                                        ' This is a linear search of keys already added. The first
                                        ' record with a given key wins, and later records with
                                        ' that key are skipped but still move the offset and the
                                        ' progress bar on.
                                        While CompareIndex <= (idcount - 1)
                                            ' CStr gives the decimal text of the key, and
                                            ' CompareIDList holds keys as that same text, so equal
                                            ' keys match.
                                            If CompareIDList(CompareIndex) = CStr(uRecordKey) Then
                                                isDuplicateEnrollNumber = True
                                                Exit While
                                            End If
                                            CompareIndex = CompareIndex + 1
                                        End While
                                        ' Only the first record with a key opens the template file
                                        ' and adds a row.
                                        If isDuplicateEnrollNumber = False Then

                                            '讀取Template資料
                                            Dim TemplateFilePath As String = NowIPAddress & "template.dat"
                                            ' template.dat sits beside user.dat under NowIPAddress
                                            ' and is reopened and read whole for each new user, so
                                            ' the work grows with the user count times the
                                            ' template size. A missing file throws and ends the
                                            ' whole load.
                                            Dim oFileInfo2 As New IO.FileInfo(TemplateFilePath)
                                            Dim NewLength2 As Long = oFileInfo2.Length
                                            Dim oFileStream2 As New IO.FileStream(TemplateFilePath, IO.FileMode.Open, IO.FileAccess.Read)
                                            Dim oBinaryReader2 As New IO.BinaryReader(oFileStream2)
                                            Dim bytTemplateByte As Byte() = oBinaryReader2.ReadBytes(NewLength2)

                                            Dim enrollment2 As Byte() = Nothing
                                            Dim enrollment3 As Integer = 0
                                            Dim vTempNO2 As Integer = 0
                                            Dim uCardFlag As Integer = 0

                                            ' datalength2 is inferred as Integer from the array
                                            ' length.
                                            Dim datalength2 = bytTemplateByte.Length
                                            Dim vcount2 As Integer = 0
                                            Dim vFpCount As Integer = 0
                                            Dim vPCount As Integer = 0

                                            Dim UtempNO As Integer = 0

                                            ' When no digit bytes were found, the builder is
                                            ' empty, IsNumeric returns False and vPCount stays 0.
                                            If IsNumeric(strbuilder3.ToString()) Then
                                                vPCount = 1
                                            End If
                                            If uCardNo > 0 Then
                                                uCardFlag = 1
                                            End If
                                            '讀Template
                                            If datalength2 Mod 608 = 0 Then
                                                ' The division is exact because of the Mod test. For
                                                ' example, a 6080-byte file holds 10 template
                                                ' records.
                                                Dim Recordlength2 As Integer = datalength2 / 608
                                                Dim i2 As Integer = 1
                                                While i2 <= Recordlength2
                                                    Dim fgTUserID = Convert.ToInt32(bytTemplateByte(vcount2)) + 256 * Convert.ToInt32(bytTemplateByte(vcount2 + 1))
                                                    ' Bytes 2 and 3 of a template record are read
                                                    ' little-endian like the user key. For example,
                                                    ' bytes 05 00 give 5, which matches a user whose key
                                                    ' is 5.
                                                    Dim fgTTempID = Convert.ToInt32(bytTemplateByte(vcount2 + 2)) + 256 * Convert.ToInt32(bytTemplateByte(vcount2 + 3))
                                                    Dim fgTMode = Convert.ToInt32(bytTemplateByte(vcount2 + 4))
                                                    Dim fgTValid = Convert.ToInt32(bytTemplateByte(vcount2 + 5))
                                                    ' Every template record whose bytes 2 and 3 equal
                                                    ' this user's key counts as one fingerprint.
                                                    If uRecordKey = fgTTempID Then
                                                        vFpCount = vFpCount + 1
                                                    End If
                                                    ' vcount2 steps one template record at a time. It is
                                                    ' declared inside this block, so it starts at zero
                                                    ' for each user.
                                                    vcount2 = vcount2 + 608
                                                    i2 = i2 + 1
                                                End While
                                            End If
                                            ' The template streams are closed once the scan ends,
                                            ' and the count gathered stays in vFpCount.
                                            oBinaryReader2.Close()
                                            oFileStream2.Close()
                                            ' The array grows by one slot per new key. idcount,
                                            ' not the array length, marks how many slots are
                                            ' filled, because the array starts with one empty
                                            ' slot.
                                            ReDim Preserve CompareIDList(idcount)
                                            ' Storing an Integer in this String array turns it
                                            ' into its decimal text, which is the form the scan
                                            ' compares against.
                                            CompareIDList(idcount) = uRecordKey
                                            idcount = idcount + 1
                                            ' The ID column gets the number from bytes 48 to 71 as
                                            ' text, and the name column the 24-character field.
                                            ' The two-byte key is not shown.
                                            DT_ViewUser.Rows.Add(False, CStr(uCardSN), ANSIEncoding.getUnicode(strbuilder.ToString(), 24), vFpCount, vPCount, uCardFlag, uPrivilege)
                                        End If
                                        ' The offset advances after every record, duplicates
                                        ' included, so the next record is read from the right
                                        ' position.
                                        vCount = vCount + 72
                                        ' Progress reports the record index, so it reaches
                                        ' ViewMaxValue even when records are skipped as
                                        ' duplicates.
                                        bwViewUser.ReportProgress(j)
                                    Next
                                End If
                            Catch ex As Exception
                                ' Throw with no operand rethrows the same exception with its stack
                                ' and passes it to the outer Catch.
                                Throw
                            End Try
                        Else

                            Try
                                ' This is the 28-byte layout. Bytes 0 and 1 hold the key, byte 2
                                ' the privilege, bytes 3 to 7 five characters, bytes 8 to 15 the
                                ' name, bytes 16 to 20 a card number, and bytes 24 to 27 a further
                                ' ID.
                                If datalength Mod 28 = 0 Then
                                    ' With 28-byte records, a 280-byte file holds 10 records and
                                    ' sets the progress maximum to 10.
                                    Dim Recordlength As Integer = datalength / 28
                                    ViewMaxValue = Recordlength
                                    For j = 1 To Recordlength
                                        ' This is the same two-byte key as in the TFT layout. On
                                        ' this layout it drives duplicate checks, template
                                        ' matching and the ID column.
                                        Dim uRecordKey As Integer = Convert.ToInt32(bytUserByte(vCount)) + 256 * Convert.ToInt32(bytUserByte(vCount + 1))
                                        Dim uPrivilege As Integer = Convert.ToInt32(bytUserByte(vCount + 2))
                                        Dim strbuilder3 As New System.Text.StringBuilder
                                        ' All five characters are kept, non-digit bytes included,
                                        ' so this field counts as a password only when all five
                                        ' are digits.
                                        strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 3)))
                                        strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 4)))
                                        strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 5)))
                                        strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 6)))
                                        strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 7)))
                                        ' Bytes 8 to 15 give an 8-character name, which getUnicode
                                        ' later converts with length 8.
                                        Dim strbuilder As New System.Text.StringBuilder
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 8)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 9)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 10)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 11)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 12)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 13)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 14)))
                                        strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 15)))
                                        Dim strbuilder2 As New System.Text.StringBuilder
                                        strbuilder2.Append(bytUserByte(vCount + 16).ToString("X2"))
                                        strbuilder2.Append(bytUserByte(vCount + 17).ToString("X2"))
                                        strbuilder2.Append(bytUserByte(vCount + 18).ToString("X2"))
                                        strbuilder2.Append(bytUserByte(vCount + 19).ToString("X2"))
                                        strbuilder2.Append(bytUserByte(vCount + 20).ToString("X2"))
                                        ' Five bytes give at most 40 bits, which always fits in an
                                        ' Int64; for example, 00 00 01 E2 40 gives 123456.
                                        Dim uCardNo As Int64 = Convert.ToInt64(strbuilder2.ToString, 16)
                                        Dim uPassword As Integer = Convert.ToInt32(bytUserByte(vCount + 21))

                                        Dim ugroup As Integer = Convert.ToInt32(bytUserByte(vCount + 22)) + 256 * Convert.ToInt32(bytUserByte(vCount + 23))
                                        Dim strbuilder5 As New System.Text.StringBuilder
                                        ' The bytes are appended from 27 down to 24, so the field
                                        ' is read little-endian; for example, 40 E2 01 00 gives
                                        ' "0001E240", which is 123456.
                                        strbuilder5.Append(bytUserByte(vCount + 27).ToString("X2"))
                                        strbuilder5.Append(bytUserByte(vCount + 26).ToString("X2"))
                                        strbuilder5.Append(bytUserByte(vCount + 25).ToString("X2"))
                                        strbuilder5.Append(bytUserByte(vCount + 24).ToString("X2"))

                                        ' Convert.ToInt32 with base 16 treats eight hex digits as
                                        ' two's complement, so values of 80000000 and above come
                                        ' out negative.
                                        Dim uCardSN As Integer = Convert.ToInt32(strbuilder5.ToString(), 16)
                                        ' Duplicates are checked by the two-byte key, the same
                                        ' rule as the TFT layout.
                                        Dim isDuplicateEnrollNumber As Boolean = False
                                        CompareIndex = 0
                                        While CompareIndex <= (idcount - 1)
                                            If CompareIDList(CompareIndex) = CStr(uRecordKey) Then
                                                isDuplicateEnrollNumber = True
                                                Exit While
                                            End If
                                            CompareIndex = CompareIndex + 1
                                        End While
                                        ' The first record with a key wins. Later records with
                                        ' that key only move the offset and the bar.
                                        If isDuplicateEnrollNumber = False Then
                                            '讀取Template資料
                                            Dim TemplateFilePath As String = NowIPAddress & "template.dat"
                                            ' As on the TFT layout, the template file is reopened
                                            ' and read whole for each new user.
                                            Dim oFileInfo2 As New IO.FileInfo(TemplateFilePath)
                                            Dim NewLength2 As Long = oFileInfo2.Length
                                            Dim oFileStream2 As New IO.FileStream(TemplateFilePath, IO.FileMode.Open, IO.FileAccess.Read)
                                            Dim oBinaryReader2 As New IO.BinaryReader(oFileStream2)
                                            Dim bytTemplateByte As Byte() = oBinaryReader2.ReadBytes(NewLength2)

                                            Dim enrollment2 As Byte() = Nothing
                                            Dim enrollment3 As Integer = 0
                                            Dim vTempNO2 As Integer = 0
                                            Dim uCardFlag As Integer = 0

                                            Dim datalength2 = bytTemplateByte.Length
                                            Dim vcount2 As Integer = 0
                                            Dim vFpCount As Integer = 0
                                            Dim vPCount As Integer = 0

                                            Dim UtempNO As Integer = 0

                                            Dim pNumber As String
                                            pNumber = strbuilder3.ToString()

                                            ' IsNumeric follows Visual Basic number parsing, which
                                            ' also accepts surrounding spaces or a leading sign,
                                            ' so space-padded digits count as a password here too.
                                            If IsNumeric(strbuilder3.ToString()) Then
                                                vPCount = 1
                                            End If
                                            ' A card number of zero leaves uCardFlag at 0. Any
                                            ' nonzero byte among bytes 16 to 20 sets it to 1.
                                            If uCardNo > 0 Then
                                                uCardFlag = 1
                                            End If
                                            '讀Template

                                            If datalength2 Mod 608 = 0 Then
                                                Dim Recordlength2 As Integer = datalength2 / 608
                                                Dim i2 As Integer = 1
                                                While i2 <= Recordlength2
                                                    Dim fgTUserID = Convert.ToInt32(bytTemplateByte(vcount2)) + 256 * Convert.ToInt32(bytTemplateByte(vcount2 + 1))
                                                    Dim fgTTempID = Convert.ToInt32(bytTemplateByte(vcount2 + 2)) + 256 * Convert.ToInt32(bytTemplateByte(vcount2 + 3))
                                                    Dim fgTMode = Convert.ToInt32(bytTemplateByte(vcount2 + 4))
                                                    Dim fgTValid = Convert.ToInt32(bytTemplateByte(vcount2 + 5))
                                                    If uRecordKey = fgTTempID Then
                                                        vFpCount = vFpCount + 1
                                                    End If
                                                    vcount2 = vcount2 + 608
                                                    i2 = i2 + 1
                                                End While
                                            End If
                                            oBinaryReader2.Close()
                                            oFileStream2.Close()
                                            ' The key is recorded only after the row's counts are
                                            ' computed, so any later record with this key is
                                            ' skipped.
                                            ReDim Preserve CompareIDList(idcount)
                                            CompareIDList(idcount) = uRecordKey
                                            ' The row that follows puts the two-byte key, as text,
                                            ' in the ID column.
                                            idcount = idcount + 1
                                            '顯示使用者資料
                                            DT_ViewUser.Rows.Add(False, CStr(uRecordKey), If(Not IsDBNull(strbuilder.ToString()), ANSIEncoding.getUnicode(strbuilder.ToString(), 8), ""), vFpCount, vPCount, uCardFlag, uPrivilege)
                                        End If
                                        ' The offset advances on every record, duplicates
                                        ' included.
                                        vCount = vCount + 28
                                        ' j never exceeds Recordlength, which is ViewMaxValue
                                        ' here, so ProgressChanged never has to clamp on this
                                        ' path.
                                        bwViewUser.ReportProgress(j)
                                    Next
                                End If
                            Catch ex As Exception
                                Throw
                            End Try
                        End If
                    Catch ex As Exception
                        ' The outer Catch also rethrows, so every drive-file error ends DoWork and
                        ' reaches RunWorkerCompleted as e.Error.
                        Throw
                    End Try
                ElseIf s_connect_type = "USB Drive(5Code)" Then
                    ' The 5Code variant always uses the 28-byte layout and ignores s_DeviceVer.
                    Try
                        '讀取db檔
                        Dim UserFilePath As String = NowIPAddress & CStr(s_Address) & "_user.dat"
                        ' The user file name begins with the address. For example, address 3 reads
                        ' "3_user.dat" under NowIPAddress.
                        Dim oFileInfo As New IO.FileInfo(UserFilePath)
                        Dim NewLength As Long = oFileInfo.Length
                        Dim oFileStream As New IO.FileStream(UserFilePath, IO.FileMode.Open, IO.FileAccess.Read)
                        Dim oBinaryReader As New IO.BinaryReader(oFileStream)
                        Dim bytUserByte As Byte() = oBinaryReader.ReadBytes(NewLength)
                        oBinaryReader.Close()
                        oFileStream.Close()

                        Dim datalength As Integer = bytUserByte.Length

                        vCount = 0

                        ' A length that is not a multiple of 28 skips parsing, which leaves
                        ' ViewMaxValue at 0 and the grid empty.
                        If datalength Mod 28 = 0 Then
                            Dim Recordlength As Integer = datalength / 28
                            ViewMaxValue = Recordlength
                            For j = 1 To Recordlength
                                ' As in the 28-byte "USB Drive" layout, the two-byte key
                                ' identifies the user throughout this branch.
                                Dim uRecordKey As Integer = Convert.ToInt32(bytUserByte(vCount)) + 256 * Convert.ToInt32(bytUserByte(vCount + 1))
                                Dim uPrivilege As Integer = Convert.ToInt32(bytUserByte(vCount + 2))
                                Dim strbuilder3 As New System.Text.StringBuilder
                                strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 3)))
                                strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 4)))
                                strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 5)))
                                strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 6)))
                                strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 7)))
                                Dim strbuilder As New System.Text.StringBuilder
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 8)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 9)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 10)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 11)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 12)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 13)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 14)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 15)))
                                Dim strbuilder2 As New System.Text.StringBuilder
                                strbuilder2.Append(bytUserByte(vCount + 16).ToString("X2"))
                                strbuilder2.Append(bytUserByte(vCount + 17).ToString("X2"))
                                strbuilder2.Append(bytUserByte(vCount + 18).ToString("X2"))
                                strbuilder2.Append(bytUserByte(vCount + 19).ToString("X2"))
                                strbuilder2.Append(bytUserByte(vCount + 20).ToString("X2"))
                                Dim uCardNo As Int64 = Convert.ToInt64(strbuilder2.ToString, 16)
                                Dim uPassword As Integer = Convert.ToInt32(bytUserByte(vCount + 21))

                                Dim ugroup As Integer = Convert.ToInt32(bytUserByte(vCount + 22)) + 256 * Convert.ToInt32(bytUserByte(vCount + 23))
                                Dim strbuilder5 As New System.Text.StringBuilder
                                strbuilder5.Append(bytUserByte(vCount + 27).ToString("X2"))
                                strbuilder5.Append(bytUserByte(vCount + 26).ToString("X2"))
                                strbuilder5.Append(bytUserByte(vCount + 25).ToString("X2"))
                                strbuilder5.Append(bytUserByte(vCount + 24).ToString("X2"))

                                Dim uCardSN As Integer = Convert.ToInt32(strbuilder5.ToString(), 16)
                                Dim isDuplicateEnrollNumber As Boolean = False
                                CompareIndex = 0
                                While CompareIndex <= (idcount - 1)
                                    If CompareIDList(CompareIndex) = CStr(uRecordKey) Then
                                        isDuplicateEnrollNumber = True
                                        Exit While
                                    End If
                                    CompareIndex = CompareIndex + 1
                                End While
                                ' Only a new key opens the template file and adds a row. Repeats
                                ' just advance the offset and the bar.
                                If isDuplicateEnrollNumber = False Then
                                    '讀取Template資料
                                    Dim TemplateFilePath As String = NowIPAddress & "template.dat"
                                    ' The template file carries no address prefix, unlike the user
                                    ' file, so every address under this folder reads the same
                                    ' template.dat.
                                    Dim oFileInfo2 As New IO.FileInfo(TemplateFilePath)
                                    Dim NewLength2 As Long = oFileInfo2.Length
                                    Dim oFileStream2 As New IO.FileStream(TemplateFilePath, IO.FileMode.Open, IO.FileAccess.Read)
                                    Dim oBinaryReader2 As New IO.BinaryReader(oFileStream2)
                                    Dim bytTemplateByte As Byte() = oBinaryReader2.ReadBytes(NewLength2)

                                    Dim enrollment2 As Byte() = Nothing
                                    Dim enrollment3 As Integer = 0
                                    Dim vTempNO2 As Integer = 0
                                    Dim uCardFlag As Integer = 0

                                    Dim datalength2 = bytTemplateByte.Length
                                    Dim vcount2 As Integer = 0
                                    Dim vFpCount As Integer = 0
                                    Dim vPCount As Integer = 0

                                    Dim UtempNO As Integer = 0

                                    Dim pNumber As String
                                    pNumber = strbuilder3.ToString()

                                    ' This is the same IsNumeric test on the five characters as in
                                    ' the 28-byte "USB Drive" layout.
                                    If IsNumeric(strbuilder3.ToString()) Then
                                        vPCount = 1
                                    End If
                                    If uCardNo > 0 Then
                                        uCardFlag = 1
                                    End If
                                    '讀Template

                                    If datalength2 Mod 608 = 0 Then
                                        Dim Recordlength2 As Integer = datalength2 / 608
                                        Dim i2 As Integer = 1
                                        While i2 <= Recordlength2
                                            Dim fgTUserID = Convert.ToInt32(bytTemplateByte(vcount2)) + 256 * Convert.ToInt32(bytTemplateByte(vcount2 + 1))
                                            Dim fgTTempID = Convert.ToInt32(bytTemplateByte(vcount2 + 2)) + 256 * Convert.ToInt32(bytTemplateByte(vcount2 + 3))
                                            Dim fgTMode = Convert.ToInt32(bytTemplateByte(vcount2 + 4))
                                            Dim fgTValid = Convert.ToInt32(bytTemplateByte(vcount2 + 5))
                                            If uRecordKey = fgTTempID Then
                                                vFpCount = vFpCount + 1
                                            End If
                                            vcount2 = vcount2 + 608
                                            i2 = i2 + 1
                                        End While
                                    End If
                                    oBinaryReader2.Close()
                                    oFileStream2.Close()
                                    ' As in the other variants, the key is recorded once its row's
                                    ' counts are known.
                                    ReDim Preserve CompareIDList(idcount)
                                    CompareIDList(idcount) = uRecordKey
                                    idcount = idcount + 1
                                    '顯示使用者資料
                                    DT_ViewUser.Rows.Add(False, CStr(uRecordKey), If(Not IsDBNull(strbuilder.ToString()), ANSIEncoding.getUnicode(strbuilder.ToString(), 8), ""), vFpCount, vPCount, uCardFlag, uPrivilege)
                                End If
                                vCount = vCount + 28
                                ' ReportProgress gets the record index, which tops out at
                                ' ViewMaxValue.
                                bwViewUser.ReportProgress(j)
                            Next
                        End If
                    Catch ex As Exception
                        ' The rethrow carries file and parsing errors to RunWorkerCompleted as
                        ' e.Error.
                        Throw
                    End Try
                ElseIf s_connect_type = "USB Drive(9Code)" Then
                    ' 9Code reads the same 28-byte records and the same per-address file name as
                    ' 5Code, but it keys users by bytes 24 to 27.
                    Try
                        '讀取db檔
                        Dim UserFilePath As String = NowIPAddress & CStr(s_Address) & "_user.dat"
                        ' For example, address 12 reads "12_user.dat" under NowIPAddress.
                        Dim oFileInfo As New IO.FileInfo(UserFilePath)
                        Dim NewLength As Long = oFileInfo.Length
                        Dim oFileStream As New IO.FileStream(UserFilePath, IO.FileMode.Open, IO.FileAccess.Read)
                        Dim oBinaryReader As New IO.BinaryReader(oFileStream)
                        Dim bytUserByte As Byte() = oBinaryReader.ReadBytes(NewLength)
                        oBinaryReader.Close()
                        oFileStream.Close()

                        Dim datalength As Integer = bytUserByte.Length

                        vCount = 0

                        ' The same length rule applies: anything other than a multiple of 28 adds
                        ' no rows and leaves ViewMaxValue at 0.
                        If datalength Mod 28 = 0 Then
                            Dim Recordlength As Integer = datalength / 28
                            ViewMaxValue = Recordlength
                            For j = 1 To Recordlength
                                Dim uRecordKey As Integer = Convert.ToInt32(bytUserByte(vCount)) + 256 * Convert.ToInt32(bytUserByte(vCount + 1))
                                Dim uPrivilege As Integer = Convert.ToInt32(bytUserByte(vCount + 2))
                                Dim strbuilder3 As New System.Text.StringBuilder
                                strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 3)))
                                strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 4)))
                                strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 5)))
                                strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 6)))
                                strbuilder3.Append(Convert.ToChar(bytUserByte(vCount + 7)))
                                Dim strbuilder As New System.Text.StringBuilder
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 8)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 9)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 10)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 11)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 12)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 13)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 14)))
                                strbuilder.Append(Convert.ToChar(bytUserByte(vCount + 15)))
                                Dim strbuilder2 As New System.Text.StringBuilder
                                strbuilder2.Append(bytUserByte(vCount + 16).ToString("X2"))
                                strbuilder2.Append(bytUserByte(vCount + 17).ToString("X2"))
                                strbuilder2.Append(bytUserByte(vCount + 18).ToString("X2"))
                                strbuilder2.Append(bytUserByte(vCount + 19).ToString("X2"))
                                strbuilder2.Append(bytUserByte(vCount + 20).ToString("X2"))
                                Dim uCardNo As Int64 = Convert.ToInt64(strbuilder2.ToString, 16)
                                Dim uPassword As Integer = Convert.ToInt32(bytUserByte(vCount + 21))
                                Dim ugroup As Integer = Convert.ToInt32(bytUserByte(vCount + 22)) + 256 * Convert.ToInt32(bytUserByte(vCount + 23))

                                Dim strbuilder5 As New System.Text.StringBuilder
                                strbuilder5.Append(bytUserByte(vCount + 27).ToString("X2"))
                                strbuilder5.Append(bytUserByte(vCount + 26).ToString("X2"))
                                strbuilder5.Append(bytUserByte(vCount + 25).ToString("X2"))
                                strbuilder5.Append(bytUserByte(vCount + 24).ToString("X2"))

                                ' On this path, this value goes on to drive duplicate checks,
                                ' template matching and the ID column.
                                Dim uCardSN As Integer = Convert.ToInt32(strbuilder5.ToString(), 16)
                                Dim isDuplicateEnrollNumber As Boolean = False
                                CompareIndex = 0
                                While CompareIndex <= (idcount - 1)
                                    ' This branch checks duplicates against the value from bytes
                                    ' 24 to 27, not the two-byte key the 5Code branch uses.
                                    If CompareIDList(CompareIndex) = CStr(uCardSN) Then
                                        isDuplicateEnrollNumber = True
                                        Exit While
                                    End If
                                    CompareIndex = CompareIndex + 1
                                End While
                                If isDuplicateEnrollNumber = False Then
                                    '讀取Template資料
                                    Dim TemplateFilePath As String = NowIPAddress & "template.dat"
                                    Dim oFileInfo2 As New IO.FileInfo(TemplateFilePath)
                                    Dim NewLength2 As Long = oFileInfo2.Length
                                    Dim oFileStream2 As New IO.FileStream(TemplateFilePath, IO.FileMode.Open, IO.FileAccess.Read)
                                    Dim oBinaryReader2 As New IO.BinaryReader(oFileStream2)
                                    Dim bytTemplateByte As Byte() = oBinaryReader2.ReadBytes(NewLength2)

                                    Dim enrollment2 As Byte() = Nothing
                                    Dim enrollment3 As Integer = 0
                                    Dim vTempNO2 As Integer = 0
                                    Dim uCardFlag As Integer = 0

                                    Dim datalength2 = bytTemplateByte.Length
                                    Dim vcount2 As Integer = 0
                                    Dim vFpCount As Integer = 0
                                    Dim vPCount As Integer = 0

                                    Dim UtempNO As Integer = 0

                                    ' This test is looser than IsNumeric: any five characters
                                    ' other than "-1" count as a password.
                                    If strbuilder3.ToString() <> "" And Not strbuilder3.ToString() = "-1" Then
                                        vPCount = 1
                                    End If
                                    If uCardNo > 0 Then
                                        uCardFlag = 1
                                    End If
                                    ' The swap puts the bytes-24-to-27 value into uRecordKey for
                                    ' the template match, the duplicate list and the ID column.
                                    ' For example, key 5 with field 123456 ends with uRecordKey
                                    ' 123456 and uCardSN 5.
                                    Dim SwapID As Integer = uCardSN
                                    uCardSN = uRecordKey
                                    uRecordKey = SwapID
                                    '讀Template
                                    If datalength2 Mod 608 = 0 Then
                                        Dim Recordlength2 As Integer = datalength2 / 608
                                        Dim i2 As Integer = 1
                                        While i2 <= Recordlength2
                                            Dim fgTUserID = Convert.ToInt32(bytTemplateByte(vcount2)) + 256 * Convert.ToInt32(bytTemplateByte(vcount2 + 1))
                                            Dim fgTTempID = Convert.ToInt32(bytTemplateByte(vcount2 + 2)) + 256 * Convert.ToInt32(bytTemplateByte(vcount2 + 3))
                                            Dim fgTMode = Convert.ToInt32(bytTemplateByte(vcount2 + 4))
                                            Dim fgTValid = Convert.ToInt32(bytTemplateByte(vcount2 + 5))
                                            ' A template key is two bytes, at most 65535, so a
                                            ' user whose value is larger counts no fingerprints.
                                            If uRecordKey = fgTTempID Then
                                                vFpCount = vFpCount + 1
                                            End If
                                            vcount2 = vcount2 + 608
                                            i2 = i2 + 1
                                        End While
                                    End If
                                    oBinaryReader2.Close()
                                    oFileStream2.Close()
                                    ' The value stored is the swapped one, which is the same value
                                    ' the duplicate scan compares.
                                    ReDim Preserve CompareIDList(idcount)
                                    CompareIDList(idcount) = uRecordKey
                                    ' The row that follows shows the bytes-24-to-27 value, as
                                    ' text, in the ID column.
                                    idcount = idcount + 1
                                    '顯示使用者資料
                                    DT_ViewUser.Rows.Add(False, CStr(uRecordKey), If(Not IsDBNull(strbuilder.ToString()), ANSIEncoding.getUnicode(strbuilder.ToString(), 8), ""), vFpCount, vPCount, uCardFlag, uPrivilege)
                                End If
                                vCount = vCount + 28
                                ' Progress again follows the record index, duplicates included.
                                bwViewUser.ReportProgress(j)
                            Next
                        End If
                    Catch ex As Exception
                        Throw
                    End Try
                End If
            ' The FK device calls take no address argument and work through the control in slot 0.
            ' The whole branch sits in a Try with an empty Catch, so no FK error reaches
            ' RunWorkerCompleted.
            Case "FK"
                Try
                    Dim fk As AxFKAttendLib.AxFKAttend = Nothing
                    ' The cast is inside the Try, so a control of the wrong type is caught by the
                    ' empty Catch and adds no rows.
                    fk = structuser(0)
                    If s_connect_type = "TCP/IP" Or s_connect_type = "RS232/RS485" Or s_connect_type = "USB Cable" Then
                        Try
                            ' EnableDevice(0) pauses the terminal during the read, and
                            ' EnableDevice(1) resumes it on both the normal and the exception
                            ' path.
                            fk.EnableDevice(0)
                            fk.GetDeviceStatus(1, ViewMaxCount) '取得指紋容量
                            fk.GetDeviceStatus(2, vMaxUserCount) '取得機台容量

                            ' As on the other device paths, the bar's maximum is the capacity sum,
                            ' and the success message prints it.
                            ViewMaxValue = ViewMaxCount + vMaxUserCount

                            ' A result of zero or less skips the loop, and the terminal is still
                            ' resumed.
                            If fk.ReadAllUserID > 0 Then
                                'Reads all user id and fingerprint template from the memory of the fingerprint reader, Returns number of user.
                                While fk.GetAllUserID(vUserID, vTempNO, Privilege, BackupNum) > 0
                                    'Retrieves user id and name at current cursor.
                                    vUserName = ""
                                    ' The name is fetched for every record, but only the first
                                    ' record's row keeps it, because later records for the same ID
                                    ' only update the counts.
                                    fk.GetUserName(vUserID, vUserName)

                                    ' Declared inside the loop, so each record contributes only
                                    ' its own slot before the merge.
                                    Dim EnrollUserCount As Integer = 0
                                    Dim EnrollPWCount As Integer = 0
                                    Dim EnrollCRCount As Integer = 0

                                    ' With isPWD True no enrolled data is read, and all three
                                    ' counts reach the merge as 0.
                                    If isPWD = False Then
                                        ' A fresh buffer of 7354 spaces is handed to each read of
                                        ' enrolled data.
                                        enrollment = Space(7354)
                                        'Copy specific enroll data record to the enroll pointer, please refer to Function GetEnrollDataWithString() of FKAttendCtl on the dll
                                        If fk.GetEnrollDataWithString(vUserID, vTempNO, Privilege, enrollment) > 0 Then
                                            ' For example, records in slots 0, 1 and 10 for one
                                            ' user end as Fp 2, Pw 1 and Cr 0 once merged.
                                            If vTempNO = 10 Then
                                                EnrollPWCount = EnrollPWCount + 1
                                            ElseIf vTempNO = 11 Then
                                                EnrollCRCount = EnrollCRCount + 1
                                            ElseIf vTempNO < 10 Then
                                                EnrollUserCount = EnrollUserCount + 1
                                            End If
                                        End If
                                    End If

                                    ' This is the same merge as on the CB path: add this record's
                                    ' counts to an existing row, or add a new row when the ID is
                                    ' unseen.
                                    Dim CBUserBoolean As Boolean = False
                                    For Each CBdr As DataRow In DT_ViewUser.Rows
                                        If CInt(CBdr("ViewUserSN")) = vUserID Then
                                            CBUserBoolean = True
                                            Dim UserFpCount As Integer = CBdr("ViewUserFp")
                                            Dim UserPwCount As Integer = CBdr("ViewUserPw")
                                            Dim UserCrCount As Integer = CBdr("ViewUserCr")
                                            EnrollUserCount = EnrollUserCount + UserFpCount
                                            EnrollPWCount = EnrollPWCount + UserPwCount
                                            EnrollCRCount = EnrollCRCount + UserCrCount
                                            CBdr("ViewUserFp") = EnrollUserCount
                                            CBdr("ViewUserPw") = EnrollPWCount
                                            CBdr("ViewUserCr") = EnrollCRCount

                                            Exit For
                                        End If
                                    Next
                                    If CBUserBoolean = False Then
                                        ' The values follow the same column order as the CB path's
                                        ' Rows.Add.
                                        DT_ViewUser.Rows.Add(False, vUserID, vUserName, EnrollUserCount, EnrollPWCount, EnrollCRCount, Privilege)
                                    End If
                                    ' Progress counts records rather than users, the same as on
                                    ' the CB path.
                                    ViewNowValue = ViewNowValue + 1
                                    bwViewUser.ReportProgress(ViewNowValue)
                                End While
                            End If

                            fk.EnableDevice(1)

                        Catch ex As Exception
                            ' The exception is consumed after resuming, and the outer empty Catch
                            ' would consume anything else, so the worker completes as a success.
                            fk.EnableDevice(1)
                        End Try
                    ElseIf s_connect_type = "USB Drive" Then
                        ' The file name pads the address to three digits; for example, address 5
                        ' reads "AFP_005.dat".
                        Dim AfpFileName = NowIPAddress & "AFP_" & s_Address.ToString("000") & ".dat"
                        ' Loads the file's enrolment records into the control. The loop below then
                        ' pulls them one at a time.
                        fk.USBReadAllEnrollDataFromFile_Color(AfpFileName)    'Read all enroll data from usb disk file, it file format is DAT, not support in picture type
                        enrollment = Space(7354)

                        ' Declared outside the loop, so they are cleared at its end, not at its
                        ' start.
                        Dim EnrollUserCount As Integer = 0
                        Dim EnrollPWCount As Integer = 0
                        Dim EnrollCRCount As Integer = 0
                        ' Receives the password returned with each record and is cleared after
                        ' every pass.
                        Dim password As String = ""

                        'Get the enroll data count, Function reference: GetEnrollDataCountFromFile(string FileName, out enrollDataCount) of FKAttendCtl.dll
                        fk.USBReadAllEnrollDataCount(ViewMaxValue)

                        ' Each call returns one enrolled record, and the counts below cover only
                        ' that record before they are merged into the user's row.
                        While fk.USBGetOneEnrollDataWithString_Color(vUserID, vTempNO, Privilege, enrollment, BackupNum, password, 1) > 0

                            ' On the file path the counts are taken whether or not isPWD is set.
                            If vTempNO = 10 Then
                                ' Slot 10 adds to Pw, 11 to Cr and below 10 to Fp. Only one of the
                                ' three rises per record.
                                EnrollPWCount = EnrollPWCount + 1
                            ElseIf vTempNO = 11 Then
                                EnrollCRCount = EnrollCRCount + 1
                            ElseIf vTempNO < 10 Then
                                EnrollUserCount = EnrollUserCount + 1
                            End If

                            ' Each record is merged into its user's row by ID, so a user's counts
                            ' add up across records.
                            Dim CBUserBoolean As Boolean = False
                            For Each CBdr As DataRow In DT_ViewUser.Rows
                                If CInt(CBdr("ViewUserSN")) = vUserID Then
                                    CBUserBoolean = True
                                    Dim UserFpCount As Integer = CBdr("ViewUserFp")
                                    Dim UserPwCount As Integer = CBdr("ViewUserPw")
                                    Dim UserCrCount As Integer = CBdr("ViewUserCr")
                                    EnrollUserCount = EnrollUserCount + UserFpCount
                                    EnrollPWCount = EnrollPWCount + UserPwCount
                                    EnrollCRCount = EnrollCRCount + UserCrCount
                                    CBdr("ViewUserFp") = EnrollUserCount
                                    CBdr("ViewUserPw") = EnrollPWCount
                                    CBdr("ViewUserCr") = EnrollCRCount

                                    Exit For
                                End If
                            Next
                            If CBUserBoolean = False Then
                                ' The text column gets the password returned with the first record
                                ' seen for this user. Later records only add to the counts.
                                DT_ViewUser.Rows.Add(False, vUserID, password, EnrollUserCount, EnrollPWCount, EnrollCRCount, Privilege)
                            End If
                            ' ViewMaxValue holds the file's record count, and this running count
                            ' rises once per record toward it.
                            ViewNowValue = ViewNowValue + 1
                            bwViewUser.ReportProgress(ViewNowValue)

                            ' A new space-filled buffer is handed to the next call.
                            enrollment = Space(7354)

                            ' The counts are cleared after each record, so each merge adds only
                            ' one record's own slot.
                            EnrollUserCount = 0
                            ' These resets, with those of password and vUserID, make every pass
                            ' start from the same empty state.
                            EnrollPWCount = 0
                            EnrollCRCount = 0
                            password = ""
                            vUserID = 0
                        End While
                    End If
                Catch ex As Exception
                End Try
        End Select
    End Sub

End Module
End Namespace
