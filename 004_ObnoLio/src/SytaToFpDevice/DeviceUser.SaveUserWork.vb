' Imports employees ticked in a grid from a fingerprint terminal into the database, running on a
' BackgroundWorker thread. The worker receives an object array holding the SDK control, the
' connection details, the grid and option flags. It then branches on the terminal family ("CB",
' "CZ", "FK") and on the medium: either a live link read record by record through the SDK, or
' files copied from a USB drive and parsed as fixed-size binary records. For each ticked row whose
' number matches a record, it adds the employee. When the template option is on, it looks that row
' up again to store templates, password and card. Progress is reported against two non-local
' counters, and any error turns into a cancellation.
#Region " Imports "

Imports AxSB100PCLib
Imports ObnoLio.ConvertDataType
Imports ObnoLio.ConvertDataType.HexEncoding
Imports ObnoLio.SytaToDatabase
Imports ObnoLio.SytaToFpDevice.Module_Privilege
Imports ObnoLio.Var_Grobal
Imports System.IO
Imports System.Text

#End Region

Namespace SytaToFpDevice
Partial Module DeviceUser

#Region " Save Employee to Database "

#Region " Save Employee From Machine To DB "

    ''' <summary>
    ''' DoWork handler for bwSaveUser. It expects e.Argument to be an Object() with these slots: 0
    ''' the SDK control, 1 a value for GetDiviceVer, 2 the machine number, 4 the family code, 5 the
    ''' medium label, 6 the template option, 7 the grid, 8 the drive path, 9 a device version number
    ''' and 10 a language code. Inside the Try, errors end as a cancellation rather than an
    ''' exception, so RunWorkerCompleted sees Cancelled for them.
    ''' </summary>
    Private Sub bwSaveUser_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwSaveUser.DoWork
        ' Record fields that the SDK enumeration calls fill by reference. They are shared by every
        ' branch and reused from one record to the next within a run.
        Dim sdwEnrollNumber As Integer
        Dim idwVerifyMode As Integer
        Dim idwFingerIndex As Integer
        Dim iPrivilege As Integer
        Dim bEnabled As Boolean
        ' FK reports the enabled state as an Integer rather than a Boolean. CBool later maps any
        ' nonzero value to True and zero to False.
        Dim iEnableFlag As Integer

        ' Defaults written for fields that a branch does not read from the terminal. Each matched
        ' record resets them before use, so a card, group or time zone from one user does not
        ' carry into the next.
        Dim iUserGroupsID As Integer = 0
        Dim iUserCardID As Integer = 0
        ' Time zone text in three colon-separated parts. The CZ live paths rebuild it so that
        ' exactly three parts are stored.
        Dim sUserTimeZone As String = "1:0:0"
        Dim iUserSecurty As Integer = 0

        ' Starts as 1771 bytes (upper bound 1770). Every template step assigns a new array from a
        ' converter, so this size only matters before the first template is read.
        Dim byTemplate(1770) As Byte
        Dim idwTemplateLength(354) As Integer

        ' The CB path never changes these, so every CB employee is added with an empty name and
        ' the password "0". The other paths overwrite them or pass their own values.
        Dim sName As String = ""
        Dim sPassword1 As String = "0"

        ' These counters are not local to this method. They are reset here so that a second run
        ' starts from zero. SaveMaxValue holds the expected total and SaveNowValue the running
        ' count passed to ReportProgress.
        SaveMaxValue = 0
        SaveNowValue = 0

        ' Filled by GetDeviceStatus on the live-link paths. Their sum becomes SaveMaxValue.
        Dim iUserInfoCount As Integer = 0
        Dim iFpDataCount As Integer = 0

        ' This cast and the slot reads below sit outside the Try. A wrong argument shape (not an
        ' Object(), too short, or a slot of the wrong type) therefore throws out of DoWork, and
        ' the BackgroundWorker reports it through RunWorkerCompletedEventArgs.Error instead of as
        ' a cancellation.
        Dim DataObject() As Object = DirectCast(e.Argument, Object())

        Dim sDeviceConnectType As String = CType(DataObject(4), String)
        Dim sMachineTypeIp As String = CType(DataObject(5), String)
        Dim iMcID As Integer = CType(DataObject(2), Integer)
        Dim WinbBioPadFeature As Boolean = CType(DataObject(6), Boolean)
        ' Only two grid columns are used: UserTick decides whether a row is wanted, and UserSN is
        ' compared with the terminal's enroll number.
        Dim dgvSaveToDB As DataGridView = CType(DataObject(7), DataGridView)
        Dim sDriveNo As String = CType(DataObject(8), String)
        Dim iDeviceVer As Integer = CType(DataObject(9), Integer)
        Dim iUserDeviceLang As Integer = CType(DataObject(10), Integer)

        ' Turns the value in slot 1 into version text. Only the CZ "USB Drive" branch tests it,
        ' against "TFT", to choose between the 72-byte and the 28-byte user file layout.
        Dim sDeviceVer As String = DeviceFunction.GetDiviceVer(CType(DataObject(1), Integer))

        ' The outer Try backs up the per-branch handlers. Its Finally copies any cancellation
        ' request into e.Cancel.
        Try
            ' Exactly one family branch runs. A family code other than CB, CZ or FK imports
            ' nothing, and e.Cancel then only reflects a cancellation requested from elsewhere.
            Select Case sDeviceConnectType
                Case "CB"
                    ' Medium labels are compared exactly.
                    If sMachineTypeIp = "TCP/IP" Or sMachineTypeIp = "RS232/RS485" Or sMachineTypeIp = "USB Cable" Then
                        ' On this path the SDK control must be the AxSB100PC passed in slot 0. A
                        ' different type fails the DirectCast and the Catch cancels the run.
                        Dim axSB100PC1 As AxSB100PC = Nothing
                        Try
                            axSB100PC1 = DirectCast(DataObject(0), AxSB100PC)
                            ' Status codes 3 and 4 fill iUserInfoCount and iFpDataCount. Their sum
                            ' is the progress total because the loop below reports once per
                            ' enumerated record, and one user can yield several records (one per
                            ' slot).
                            axSB100PC1.GetDeviceStatus(iMcID, 3, iUserInfoCount)
                            axSB100PC1.GetDeviceStatus(iMcID, 4, iFpDataCount)
                            SaveMaxValue = iUserInfoCount + iFpDataCount
                            ' ReadAllUserID loads the user list into the SDK. GetAllUserID then
                            ' returns one record per call and False when none remain. If
                            ' ReadAllUserID returns False, nothing is imported and no error is
                            ' raised.
                            If (axSB100PC1.ReadAllUserID(iMcID)) Then
                                Do While axSB100PC1.GetAllUserID(iMcID, sdwEnrollNumber, idwVerifyMode, idwFingerIndex, iPrivilege, bEnabled)
                                    ' Rows.Count is an Integer used as a condition, so any nonzero
                                    ' count counts as True. An empty grid skips matching, but the
                                    ' record still advances progress below.
                                    If (dgvSaveToDB.Rows.Count) Then
                                        For Each row As DataGridViewRow In dgvSaveToDB.Rows
                                            ' A record is imported only when a ticked row's UserSN
                                            ' equals its enroll number. CInt converts the cell, so
                                            ' a non-numeric UserSN throws and the Catch cancels
                                            ' the run.
                                            If (row.Cells("UserTick").Value = True AndAlso CInt(row.Cells("UserSN").Value) = sdwEnrollNumber) Then
                                                iUserGroupsID = 0
                                                sUserTimeZone = "1:0:0"
                                                iUserCardID = 0
                                                iUserSecurty = 0
                                                ' The enroll number is passed as the first three
                                                ' arguments alike. This call runs once per matching
                                                ' record, so a user with three slots on the terminal
                                                ' reaches it three times.
                                                QueryAllEmployee.AddNewEmployee(sdwEnrollNumber, sdwEnrollNumber, sdwEnrollNumber, iUserDeviceLang, iDeviceVer, sName, sPassword1, PrivDevice2DB(sDeviceConnectType, iPrivilege), iUserCardID, iUserGroupsID, sUserTimeZone, iUserSecurty, bEnabled)
                                                'Insert Template Data into DB
                                                If (Not WinbBioPadFeature) Then Exit For
                                                ' When the template option is off, the Exit For just
                                                ' above leaves the grid loop right after the
                                                ' employee row is written. Templates, password and
                                                ' card are then skipped, but progress still
                                                ' advances.
                                                Dim dtEmployee As DataTable = Nothing
                                                Dim objTemplate As Object = Nothing
                                                Dim EnrollPrivilege As Integer = 0
                                                Dim EnrollPassOrCard As Integer = 0
                                                Dim iUserEmp_Id As Integer
                                                ' Reloads the whole ALL_Employee table for each
                                                ' matched record and scans it for the Emp_McId equal
                                                ' to the enroll number. This is how the database key
                                                ' of the row just added is found. iUserEmp_Id is
                                                ' assigned only when a row matches.
                                                QuerySelectCommand.GetTable("*", "ALL_Employee", "", dtEmployee, True)

                                                For Each rowUserEmp_Id As DataRow In dtEmployee.Rows
                                                    If sdwEnrollNumber = CType(rowUserEmp_Id("Emp_McId"), Integer) Then
                                                        iUserEmp_Id = CInt(rowUserEmp_Id("Emp_ID"))
                                                        Exit For
                                                    End If
                                                Next

                                                ' Each GetAllUserID record names one slot in
                                                ' idwFingerIndex. Slots below 10 carry a template,
                                                ' slot 10 the password and slot 11 the card. For
                                                ' every slot the privilege comes back in
                                                ' EnrollPrivilege and the password or card number
                                                ' in EnrollPassOrCard.
                                                If (axSB100PC1.GetEnrollData(iMcID, sdwEnrollNumber, iMcID, idwFingerIndex, EnrollPrivilege, objTemplate, EnrollPassOrCard)) Then
                                                    ' Debug.Print is compiled only into DEBUG builds. It
                                                    ' lists each enroll number and slot as it is read.
                                                    Debug.Print(sdwEnrollNumber.ToString & " , " & idwFingerIndex.ToString)
                                                    ' Worked case for user 42. A slot 10 record writes
                                                    ' EnrollPassOrCard as the device password and
                                                    ' refreshes the privilege. A slot 11 record writes
                                                    ' it as the card. A slot 3 record stores the
                                                    ' template bytes, then the privilege and the
                                                    ' password. A slot above 11 matches no branch and
                                                    ' writes nothing.
                                                    If idwFingerIndex = 10 Then
                                                        Call QueryAllEmployee.UpdateEmployeeDevicePassword(iUserEmp_Id, EnrollPassOrCard)
                                                        Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id, PrivDevice2DB(sDeviceConnectType, EnrollPrivilege))
                                                    ElseIf idwFingerIndex = 11 Then
                                                        Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id, PrivDevice2DB(sDeviceConnectType, EnrollPrivilege))
                                                        Call QueryAllEmployee.UpdateEmployeeCardID(iUserEmp_Id, EnrollPassOrCard)
                                                    ElseIf idwFingerIndex < 10 Then
                                                        ' The SDK returns the template as an Object. The
                                                        ' converter turns it into a byte array that replaces
                                                        ' byTemplate.
                                                        byTemplate = ObjectByteArrayConverter.ObjectToByteArray(objTemplate)
                                                        ' Stored with tag "FpCB", the slot as finger index
                                                        ' and 0 as the last argument.
                                                        Call QueryAllEmployee.AddNewTemplate(iUserEmp_Id, byTemplate, idwFingerIndex, "FpCB", PrivDevice2DB(sDeviceConnectType, EnrollPrivilege), 0)
                                                        Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id, PrivDevice2DB(sDeviceConnectType, EnrollPrivilege))
                                                        Call QueryAllEmployee.UpdateEmployeeDevicePassword(iUserEmp_Id, EnrollPassOrCard)
                                                    End If
                                                End If
                                                ' Leaves the grid loop after the first matching row.
                                                ' If two ticked rows share a UserSN, the record is
                                                ' imported only once.
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    ' Progress counts every enumerated record, matched or not,
                                    ' which keeps it in step with the status-derived total.
                                    SaveNowValue = SaveNowValue + 1
                                    bwSaveUser.ReportProgress(SaveNowValue)
                                Loop
                            End If
                        Catch ex As Exception
                            ' A failure in the CB path stops the enumeration and requests
                            ' cancellation. The outer Finally turns that request into e.Cancel.
                            bwSaveUser.CancelAsync()
                        End Try
                    End If
                ' Unlike CB, this family disables the terminal before a live read and re-enables
                ' it both after success and in the Catch. The USB file paths below never call the
                ' SDK.
                Case "CZ"
                    ' On the live-link path this instance is replaced by the control from slot 0
                    ' before any call. Every SDK call therefore goes to the caller's connected
                    ' object.
                    Dim axZKFPEngX2 As New zkemkeeper.CZKEM
                    Dim IdCallFrom As Integer
                    Try
                        If sMachineTypeIp = "TCP/IP" Or sMachineTypeIp = "RS232/RS485" Or sMachineTypeIp = "USB Cable" Then
                            Try
                                axZKFPEngX2 = CType(DataObject(0), zkemkeeper.CZKEM)
                                ' Disables the terminal for the duration of the read. It must stay
                                ' paired with EnableDevice(iMcID, True) at the end and in the
                                ' Catch, or the device stays disabled after the import.
                                axZKFPEngX2.EnableDevice(iMcID, False)
                                ' Status codes 1 and 2 fill the two counts on this SDK. Their sum
                                ' is the progress total.
                                axZKFPEngX2.GetDeviceStatus(iMcID, 1, iUserInfoCount)
                                axZKFPEngX2.GetDeviceStatus(iMcID, 2, iFpDataCount)
                                SaveMaxValue = iUserInfoCount + iFpDataCount
                                Dim FpList As Boolean = axZKFPEngX2.ReadAllTemplate(iMcID)
                                If (axZKFPEngX2.ReadAllUserID(iMcID)) Then
                                    ' IsTFTMachine picks the enumeration. TFT terminals use
                                    ' SSR_GetAllUserInfo, which returns name, password and
                                    ' privilege with each user. The others use GetAllUserID and
                                    ' fetch details per matched user.
                                    If axZKFPEngX2.IsTFTMachine(iMcID) Then
                                        ' One call yields one user, so on this path progress
                                        ' advances once per user while SaveMaxValue also counts
                                        ' fingerprints. For example, 10 users with 15 templates
                                        ' give a total of 25, and the count ends at 10.
                                        Do While axZKFPEngX2.SSR_GetAllUserInfo(iMcID, sdwEnrollNumber, sName, sPassword1, iPrivilege, bEnabled)
                                            If (dgvSaveToDB.Rows.Count) Then
                                                For Each row As DataGridViewRow In dgvSaveToDB.Rows
                                                    If (row.Cells("UserTick").Value = True AndAlso CInt(row.Cells("UserSN").Value) = sdwEnrollNumber) Then
                                                        iUserGroupsID = 0
                                                        sUserTimeZone = "1:0:0"
                                                        iUserCardID = 0
                                                        iUserSecurty = 0
                                                        ' GetUserIDByPIN2 fills iUserSecurty from the enroll
                                                        ' number. That value goes into the iUserSecurty
                                                        ' position of AddNewEmployee.
                                                        axZKFPEngX2.GetUserIDByPIN2(sdwEnrollNumber, iUserSecurty)
                                                        ' An empty password becomes "-1", the marker the
                                                        ' template step tests before writing a password. In
                                                        ' VB, comparing a string with Nothing behaves like
                                                        ' comparing it with "", so both tests catch the same
                                                        ' case.
                                                        If (sPassword1 = "" Or sPassword1 = Nothing) Then sPassword1 = "-1"

                                                        ' Normalises the time zone to three parts, replacing
                                                        ' each empty part with "0". On this path
                                                        ' sUserTimeZone was just reset to "1:0:0", so the
                                                        ' result here is always "1:0:0".
                                                        Dim sUserTimeZoneData As String() = sUserTimeZone.Split(":")
                                                        For i As Integer = 0 To sUserTimeZoneData.Length - 1
                                                            If (sUserTimeZoneData(i) = "" Or sUserTimeZoneData(i) = Nothing) Then
                                                                sUserTimeZoneData(i) = "0"
                                                            End If
                                                        Next
                                                        ' Rejoins only parts 0 to 2. For example, "1::"
                                                        ' splits into "1", "" and "" and comes back as
                                                        ' "1:0:0".
                                                        sUserTimeZone = sUserTimeZoneData(0) & ":" & sUserTimeZoneData(1) & ":" & sUserTimeZoneData(2)
                                                        ' The name passes through ANSIEncoding.getUnicode
                                                        ' with 24 on this path, whereas the non-TFT and
                                                        ' 28-byte file paths pass 8.
                                                        QueryAllEmployee.AddNewEmployee(sdwEnrollNumber, sdwEnrollNumber, sdwEnrollNumber, iUserDeviceLang, iDeviceVer, ANSIEncoding.getUnicode(sName, 24), sPassword1, PrivDevice2DB(sDeviceConnectType, iPrivilege), iUserCardID, iUserGroupsID, sUserTimeZone, iUserSecurty, bEnabled)
                                                        'Insert Template Data into DB
                                                        If (Not WinbBioPadFeature) Then Exit For
                                                        Dim dtEmployee As DataTable = Nothing
                                                        Dim byImage(5115) As Byte
                                                        Dim objTemplate As Object = Nothing
                                                        Dim EnrollPrivilege As Integer = 0
                                                        Dim EnrollPassOrCard As Integer = 0
                                                        Dim iUserEmp_Id As Integer
                                                        Dim iCompare As Integer

                                                        ' Reloads ALL_Employee and scans it for the row
                                                        ' whose Emp_McId equals the enroll number. The
                                                        ' matching Emp_ID becomes the key for every
                                                        ' template, password and card write below.
                                                        QuerySelectCommand.GetTable("*", "ALL_Employee", "", dtEmployee, True)
                                                        For Each rowUserEmp_Id As DataRow In dtEmployee.Rows
                                                            If (sdwEnrollNumber = CType(rowUserEmp_Id("Emp_McId"), Integer)) Then
                                                                iUserEmp_Id = CInt(rowUserEmp_Id("Emp_ID"))
                                                                IdCallFrom = -1
                                                                iCompare = CType(rowUserEmp_Id("Emp_Privilege"), Integer)
                                                                Exit For
                                                            End If
                                                        Next

                                                        Dim sTemplate As String = Nothing
                                                        Dim iTmpLength As Integer = 0
                                                        Dim iFingerSlot As Integer = 0
                                                        Dim iSplit As Integer = 0

                                                        ' Reads slots 0 to 9 in order and stops at the first
                                                        ' slot the SDK cannot return. For example, a user
                                                        ' with slots 0, 1 and 3 gets templates 0 and 1
                                                        ' stored.
                                                        iFingerSlot = 0
                                                        While (iFingerSlot < 10)
                                                            If axZKFPEngX2.SSR_GetUserTmpStr(iMcID, sdwEnrollNumber, iFingerSlot, sTemplate, iTmpLength) Then
                                                                ' The SDK hands back the template as text.
                                                                ' HexEncoding turns it into bytes, and GetByteCount
                                                                ' gives the byte length used to size the array.
                                                                byTemplate = HexEncoding.GetBytes(sTemplate, iSplit)
                                                                iTmpLength = HexEncoding.GetByteCount(sTemplate)
                                                                ' ReDim Preserve with upper bound iTmpLength keeps
                                                                ' the converted bytes and makes the array iTmpLength
                                                                ' + 1 long. For example, a length of 600 gives 601
                                                                ' elements.
                                                                ReDim Preserve byTemplate(iTmpLength)
                                                                ' Stored with tag "FpCZ" and the privilege from the
                                                                ' user list. EnrollPassOrCard is never set on this
                                                                ' path, so the last argument is always "0".
                                                                Call QueryAllEmployee.AddNewTemplate(iUserEmp_Id, byTemplate, iFingerSlot, "FpCZ", PrivDevice2DB(sDeviceConnectType, iPrivilege), CStr(EnrollPassOrCard))
                                                            Else
                                                                Exit While
                                                            End If
                                                            iFingerSlot += 1
                                                        End While
                                                        ' Any real password (anything other than the "-1"
                                                        ' marker) refreshes the privilege and then writes
                                                        ' the password text.
                                                        If (sPassword1 <> "-1") Then
                                                            Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id, PrivDevice2DB(sDeviceConnectType, iPrivilege))
                                                            Call QueryAllEmployee.UpdateEmployeeDevicePassword(iUserEmp_Id, sPassword1)
                                                        End If

                                                        'Insert user card periousely in master recored.
                                                        Dim cardno As String = ""
                                                        ' GetStrCardNumber is given no user number here. A
                                                        ' numeric reply is converted with CInt and written
                                                        ' together with the privilege. A non-numeric or
                                                        ' failed reply sets iUserCardID to 0 and writes
                                                        ' nothing. A numeric string beyond the Integer range
                                                        ' makes CInt throw, and the Catch cancels the run.
                                                        If axZKFPEngX2.GetStrCardNumber(cardno) Then
                                                            If IsNumeric(cardno) Then
                                                                iUserCardID = CInt(cardno)
                                                                Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id, PrivDevice2DB(sDeviceConnectType, iPrivilege))
                                                                Call QueryAllEmployee.UpdateEmployeeCardID(iUserEmp_Id, iUserCardID)
                                                            Else
                                                                iUserCardID = 0
                                                            End If
                                                        Else
                                                            iUserCardID = 0
                                                        End If
                                                        ' Leaves the grid loop after the first ticked row
                                                        ' matching this user.
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                            ' Progress advances for every enumerated user,
                                            ' imported or not.
                                            SaveNowValue = SaveNowValue + 1
                                            bwSaveUser.ReportProgress(SaveNowValue)
                                        Loop
                                    Else
                                        ' Non-TFT enumeration: each call returns a number, a
                                        ' verify mode, a slot and a privilege. Further details are
                                        ' fetched below only for matched users, and a user with
                                        ' several slots appears several times.
                                        Do While axZKFPEngX2.GetAllUserID(iMcID, sdwEnrollNumber, idwVerifyMode, idwFingerIndex, iPrivilege, bEnabled)
                                            If (dgvSaveToDB.Rows.Count) Then
                                                For Each row As DataGridViewRow In dgvSaveToDB.Rows
                                                    If (row.Cells("UserTick").Value = True AndAlso CInt(row.Cells("UserSN").Value) = sdwEnrollNumber) Then
                                                        iUserGroupsID = 0
                                                        sUserTimeZone = "1:0:0"
                                                        iUserCardID = 0
                                                        iUserSecurty = 0

                                                        ' Fills name, password, privilege and enabled state
                                                        ' for the matched user. The group, time zone text,
                                                        ' card and PIN2-derived value follow in the next
                                                        ' calls, all by reference.
                                                        axZKFPEngX2.GetUserInfo(iMcID, sdwEnrollNumber, sName, sPassword1, iPrivilege, bEnabled)
                                                        axZKFPEngX2.GetUserGroup(iMcID, sdwEnrollNumber, iUserGroupsID)
                                                        axZKFPEngX2.GetUserTZStr(iMcID, sdwEnrollNumber, sUserTimeZone)
                                                        ' The card read here is the one passed to
                                                        ' AddNewEmployee. The string read after the
                                                        ' templates may write a card again.
                                                        axZKFPEngX2.GetStrCardNumber(iUserCardID)
                                                        axZKFPEngX2.GetUserIDByPIN2(sdwEnrollNumber, iUserSecurty)

                                                        ' Same "-1" marker as on the TFT path, tested before
                                                        ' the password is written.
                                                        If (sPassword1 = "" Or sPassword1 = Nothing) Then sPassword1 = "-1"

                                                        ' Same three-part normalisation as the TFT path, but
                                                        ' here the text comes from GetUserTZStr, so "2::5"
                                                        ' becomes "2:0:5". Text with fewer than two colons
                                                        ' leaves fewer than three parts, so the join below
                                                        ' throws, and the Catch re-enables the device and
                                                        ' cancels.
                                                        Dim sUserTimeZoneData As String() = sUserTimeZone.Split(":")
                                                        For i As Integer = 0 To sUserTimeZoneData.Length - 1
                                                            If (sUserTimeZoneData(i) = "" Or sUserTimeZoneData(i) = Nothing) Then
                                                                sUserTimeZoneData(i) = "0"
                                                            End If
                                                        Next
                                                        sUserTimeZone = sUserTimeZoneData(0) & ":" & sUserTimeZoneData(1) & ":" & sUserTimeZoneData(2)

                                                        ' The name passes through getUnicode with 8 on this
                                                        ' path, not 24 as on TFT.
                                                        QueryAllEmployee.AddNewEmployee(sdwEnrollNumber, sdwEnrollNumber, sdwEnrollNumber, iUserDeviceLang, iDeviceVer, ANSIEncoding.getUnicode(sName, 8), sPassword1, PrivDevice2DB(sDeviceConnectType, iPrivilege), iUserCardID, iUserGroupsID, sUserTimeZone, iUserSecurty, bEnabled)
                                                        'Insert Template Data into DB
                                                        If (Not WinbBioPadFeature) Then Exit For
                                                        Dim dtEmployee As DataTable = Nothing
                                                        Dim byImage(5115) As Byte
                                                        Dim objTemplate As Object = Nothing
                                                        Dim EnrollPrivilege As Integer = 0
                                                        Dim EnrollPassOrCard As Integer = 0
                                                        Dim iUserEmp_Id As Integer
                                                        Dim iCompare As Integer

                                                        ' Reloads ALL_Employee to find the Emp_ID of the row
                                                        ' just added, matching on Emp_McId.
                                                        QuerySelectCommand.GetTable("*", "ALL_Employee", "", dtEmployee, True)

                                                        For Each rowUserEmp_Id As DataRow In dtEmployee.Rows
                                                            If (sdwEnrollNumber = CType(rowUserEmp_Id("Emp_McId"), Integer)) Then
                                                                iUserEmp_Id = CInt(rowUserEmp_Id("Emp_ID"))
                                                                IdCallFrom = -1
                                                                iCompare = CType(rowUserEmp_Id("Emp_Privilege"), Integer)
                                                                Exit For
                                                            End If
                                                        Next

                                                        Dim sTemplate As String = Nothing
                                                        Dim iTmpLength As Integer = 0
                                                        Dim iFingerSlot As Integer = 0
                                                        Dim iSplit As Integer = 0

                                                        iFingerSlot = 0
                                                        ' Slots are read in order from 0, and the loop stops
                                                        ' at the first slot that GetEnrollDataStr cannot
                                                        ' return.
                                                        While (iFingerSlot < 10)
                                                            ' On this path templates come from GetEnrollDataStr,
                                                            ' and the EnrollPassOrCard it returns is stored as the
                                                            ' template's last argument.
                                                            If (axZKFPEngX2.GetEnrollDataStr(iMcID, sdwEnrollNumber, iMcID, iFingerSlot, EnrollPrivilege, sTemplate, EnrollPassOrCard)) Then
                                                                ' The text template is converted to bytes, then
                                                                ' stretched to GetByteCount + 1 elements with the
                                                                ' converted bytes kept.
                                                                byTemplate = HexEncoding.GetBytes(sTemplate, iSplit)
                                                                iTmpLength = HexEncoding.GetByteCount(sTemplate)
                                                                ReDim Preserve byTemplate(iTmpLength)
                                                                ' Stored with tag "FpCZ", the user's privilege and
                                                                ' the EnrollPassOrCard text for that slot.
                                                                Call QueryAllEmployee.AddNewTemplate(iUserEmp_Id, byTemplate, iFingerSlot, "FpCZ", PrivDevice2DB(sDeviceConnectType, iPrivilege), CStr(EnrollPassOrCard))
                                                            Else
                                                                Exit While
                                                            End If
                                                            iFingerSlot += 1
                                                        End While
                                                        ' A password other than the "-1" marker is written
                                                        ' after the privilege refresh.
                                                        If (sPassword1 <> "-1") Then
                                                            Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id, PrivDevice2DB(sDeviceConnectType, iPrivilege))
                                                            Call QueryAllEmployee.UpdateEmployeeDevicePassword(iUserEmp_Id, sPassword1)
                                                        End If

                                                        'Insert user card periousely in master recored.
                                                        Dim cardno As String = ""
                                                        ' A numeric card reply is converted and written.
                                                        ' Otherwise iUserCardID keeps the value read before
                                                        ' AddNewEmployee, and no card write happens here.
                                                        If (axZKFPEngX2.GetStrCardNumber(cardno)) Then
                                                            If IsNumeric(cardno) Then
                                                                iUserCardID = CInt(cardno)
                                                                Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id, PrivDevice2DB(sDeviceConnectType, iPrivilege))
                                                                Call QueryAllEmployee.UpdateEmployeeCardID(iUserEmp_Id, iUserCardID)
                                                            End If
                                                        End If
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                            ' Progress advances once per enumerated record, so a
                                            ' user with several slots advances it several times.
                                            SaveNowValue = SaveNowValue + 1
                                            bwSaveUser.ReportProgress(SaveNowValue)
                                        Loop
                                    End If
                                End If
                                ' Re-enables the terminal after a normal finish. It is also
                                ' reached when ReadAllUserID returns False.
                                axZKFPEngX2.EnableDevice(iMcID, True)
                            Catch ex As Exception
                                ' After an error the terminal is re-enabled, CancelAsync is called
                                ' and the method returns.
                                axZKFPEngX2.EnableDevice(iMcID, True)
                                bwSaveUser.CancelAsync()
                                Exit Sub
                            End Try
                        ElseIf sMachineTypeIp = "USB Drive(5Code)" Or sMachineTypeIp = "USB Drive(9Code)" Then
                            Try
                                ' USB_User and USB_Template are not local. Unless both are True,
                                ' this branch imports nothing and reports no progress.
                                If USB_User And USB_Template Then
                                    Dim CurrentUserID_1 As Integer = 0
                                    If (dgvSaveToDB.Rows.Count) Then
                                        ' On the file paths the total is the grid row count, and
                                        ' progress advances once per row, ticked or not.
                                        SaveMaxValue = dgvSaveToDB.Rows.Count
                                        SaveNowValue = 0

                                        For Each row As DataGridViewRow In dgvSaveToDB.Rows

                                            ' The tick is read as text: a Boolean True gives
                                            ' "True", which lowers to "true". An empty cell
                                            ' (Nothing) counts as unticked.
                                            Dim chk As DataGridViewCheckBoxCell = row.Cells("UserTick")
                                            If (Not chk.Value Is Nothing) AndAlso (chk.Value.ToString().ToLower() = "true") Then

                                                ' The whole user file is opened and read again for
                                                ' every ticked row. For example, sDriveNo "E:\" and
                                                ' iMcID 3 give "E:\3_user.dat". A missing file makes
                                                ' FileInfo.Length throw, and the Catch cancels the
                                                ' run.
                                                Dim SampleFile_Pack As String = sDriveNo & iMcID & "_user.dat"
                                                Dim SampleFileInfo_Pack As New FileInfo(SampleFile_Pack)
                                                Dim SampleFileLen_Pack As Long
                                                SampleFileLen_Pack = SampleFileInfo_Pack.Length
                                                Dim SampleStream_Pack As New FileStream(SampleFile_Pack, FileMode.Open, FileAccess.Read)
                                                Dim SampleReader_Pack As BinaryReader = New BinaryReader(SampleStream_Pack)
                                                ' Reads the full file into memory, then closes the
                                                ' reader and the stream before parsing, so no file
                                                ' stays open during the database writes.
                                                Dim BinaryFile_Pack() As Byte = SampleReader_Pack.ReadBytes(SampleFileLen_Pack)
                                                SampleReader_Pack.Close()
                                                SampleStream_Pack.Close()

                                                Dim FileLength_Pack As Integer = BinaryFile_Pack.Length
                                                Dim FileBufferIndex_Pack As Integer = 0

                                                ' Records are 28 bytes each, so 280 bytes give 10
                                                ' records. A file length that is not a multiple of
                                                ' 28 skips the row silently, and the row still
                                                ' counts toward progress.
                                                If FileLength_Pack Mod 28 = 0 Then
                                                    Dim NoOfRecords_Pack As Integer = CInt(FileLength_Pack / 28)

                                                    For I As Integer = 1 To NoOfRecords_Pack

                                                        ' Bytes 0-1 are a little-endian 16-bit user number:
                                                        ' bytes 0x39 and 0x30 give 57 + 256 * 48 = 12345.
                                                        ' Byte 2 is the privilege code passed to
                                                        ' PrivDevice2DB.
                                                        Dim SavePackUserID As Integer = (Convert.ToInt32(BinaryFile_Pack.GetValue(FileBufferIndex_Pack)) + 256 * Convert.ToInt32(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 1)))
                                                        Dim SavePackPri As Integer = (Convert.ToInt32(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 2)))

                                                        Dim SavePackPwdChars As New System.Text.StringBuilder()
                                                        ' Bytes 3-7 are five characters. They become the
                                                        ' password string (DBPassword_1) below, with NUL
                                                        ' characters dropped.
                                                        SavePackPwdChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 3)))
                                                        SavePackPwdChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 4)))
                                                        SavePackPwdChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 5)))
                                                        SavePackPwdChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 6)))
                                                        SavePackPwdChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 7)))

                                                        Dim SavePackNameChars As New System.Text.StringBuilder
                                                        ' Bytes 8-15 are eight name characters. Each byte
                                                        ' becomes the char with the same code, and NUL
                                                        ' characters are removed when the name is assembled
                                                        ' below.
                                                        SavePackNameChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 8)))
                                                        SavePackNameChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 9)))
                                                        SavePackNameChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 10)))
                                                        SavePackNameChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 11)))
                                                        SavePackNameChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 12)))
                                                        SavePackNameChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 13)))
                                                        SavePackNameChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 14)))
                                                        SavePackNameChars.Append(Convert.ToChar(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 15)))

                                                        Dim SavePackCardNoByteHex As New System.Text.StringBuilder() ' Card no.
                                                        ' Bytes 16-20 are read as five big-endian hex pairs:
                                                        ' 00 00 00 30 39 becomes "0000003039", which
                                                        ' Convert.ToInt64 with base 16 turns into 12345. Ten
                                                        ' hex digits always fit in Int64, so this conversion
                                                        ' never overflows.
                                                        SavePackCardNoByteHex.Append(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 16).ToString("X2"))
                                                        SavePackCardNoByteHex.Append(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 17).ToString("X2"))
                                                        SavePackCardNoByteHex.Append(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 18).ToString("X2"))
                                                        SavePackCardNoByteHex.Append(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 19).ToString("X2"))
                                                        SavePackCardNoByteHex.Append(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 20).ToString("X2"))

                                                        Dim intBakCardNo As Int64 = Convert.ToInt64(SavePackCardNoByteHex.ToString(), 16)
                                                        ' Byte 21 is the group number, passed in the group
                                                        ' position of AddNewEmployee.
                                                        Dim SavePackGroup As Integer = (Convert.ToInt32(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 21)))

                                                        ' Bytes 22-23 are a little-endian number whose
                                                        ' decimal digits become the time zone parts.
                                                        Dim SavePackTzValue As Integer = (Convert.ToInt32(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 22)) + 256 * Convert.ToInt32(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 23)))

                                                        ' Mid$ works on the number's decimal text. For
                                                        ' example, 123 gives "1:2:3", while 5 gives "5::"
                                                        ' because positions 2 and 3 lie past the end. Digits
                                                        ' after the third are dropped.
                                                        Dim SaveTime As String = Mid$(SavePackTzValue, 1, 1) & ":" & Mid$(SavePackTzValue, 2, 1) & ":" & Mid$(SavePackTzValue, 3, 1)
                                                        ' Bytes 24-27 are appended in reverse order, so the
                                                        ' hex text reads them as a little-endian 32-bit
                                                        ' value: 39 30 00 00 becomes "00003039", which is
                                                        ' 12345. Convert.ToInt32 with base 16 treats eight
                                                        ' digits with the top bit set as negative, so
                                                        ' "FFFFFFFF" gives -1.
                                                        Dim SavePackPWNoByteHex As New System.Text.StringBuilder()
                                                        SavePackPWNoByteHex.Append(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 27).ToString("X2"))
                                                        SavePackPWNoByteHex.Append(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 26).ToString("X2"))
                                                        SavePackPWNoByteHex.Append(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 25).ToString("X2"))
                                                        SavePackPWNoByteHex.Append(BinaryFile_Pack.GetValue(FileBufferIndex_Pack + 24).ToString("X2"))

                                                        Dim SavePass_1 As Integer
                                                        SavePass_1 = Convert.ToInt32(SavePackPWNoByteHex.ToString(), 16)

                                                        'Convert 9code to 5code
                                                        If (NowConnectionType = "USB Drive(9Code)") Then
                                                            ' The swap depends on NowConnectionType, a non-local
                                                            ' value, not on sMachineTypeIp. For 9Code the 32-bit
                                                            ' value becomes the user number matched against
                                                            ' UserSN, and the 16-bit value takes its place in
                                                            ' SavePass_1. CurrentUserID_1 only serves as the
                                                            ' swap temporary.
                                                            CurrentUserID_1 = SavePackUserID
                                                            SavePackUserID = SavePass_1
                                                            SavePass_1 = CurrentUserID_1
                                                        End If

                                                        ' CType converts UserSN, so a non-numeric cell
                                                        ' throws and cancels the run. Only the first record
                                                        ' matching this row is imported, because the Exit
                                                        ' For at the end of this block leaves the record
                                                        ' loop.
                                                        If (CType(row.Cells("UserSN").Value, Integer) = SavePackUserID) Then
                                                            Dim DBName_1, DBPassword_1 As String
                                                            Dim tmpndx_1 As Integer
                                                            DBName_1 = ""
                                                            ' Mid is 1-based, so this walks the eight name
                                                            ' characters and keeps all except NUL. For example,
                                                            ' "A", "B" followed by six NULs becomes "AB".
                                                            For tmpndx_1 = 1 To 8
                                                                If Convert.ToChar(0) = Mid(SavePackNameChars.ToString, tmpndx_1, 1) Then
                                                                    DBName_1 = DBName_1 & ""
                                                                Else
                                                                    DBName_1 = DBName_1 & Mid(SavePackNameChars.ToString, tmpndx_1, 1)
                                                                End If
                                                            Next

                                                            DBPassword_1 = ""

                                                            ' Applies the same NUL filtering to the five
                                                            ' password characters. If nothing remains, the
                                                            ' password becomes the "-1" marker.
                                                            For tmpndx_1 = 1 To 5
                                                                If Convert.ToChar(0) = Mid(SavePackPwdChars.ToString, tmpndx_1, 1) Then
                                                                    DBPassword_1 = DBPassword_1 & ""
                                                                Else
                                                                    DBPassword_1 = DBPassword_1 & Mid(SavePackPwdChars.ToString, tmpndx_1, 1)
                                                                End If
                                                            Next

                                                            If DBPassword_1 = "" Then
                                                                DBPassword_1 = "-1"
                                                            End If
                                                            ' The card, group, time text and 32-bit value come
                                                            ' straight from the record. The account is always
                                                            ' added as enabled (True).
                                                            QueryAllEmployee.AddNewEmployee(SavePackUserID, SavePackUserID, SavePackUserID, iUserDeviceLang, iDeviceVer, ANSIEncoding.getUnicode(DBName_1, 8), DBPassword_1, PrivDevice2DB(sDeviceConnectType, SavePackPri), intBakCardNo, SavePackGroup, SaveTime, SavePass_1, True)
                                                            ''' '''''''''''''''''''''''''''''''''''''Finger Templete'''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                                            If (Not WinbBioPadFeature) Then Exit For
                                                            ' When the template option is off, the Exit For
                                                            ' above leaves the record loop right after the
                                                            ' employee is added, skipping templates, password
                                                            ' and card.
                                                            Dim dtEmployee_1 As DataTable = Nothing
                                                            Dim ar_1(1024) As Integer
                                                            Dim temp_1(5115) As Byte
                                                            Dim id_1 As Object = Nothing
                                                            Dim ActualImageHeight_1 As Integer = 0
                                                            Dim sImageHeight_1 As Integer = 0
                                                            Dim iUserEmp_Id_1 As Integer
                                                            ' Reloads ALL_Employee to find the Emp_ID of the
                                                            ' user just added, matching Emp_McId to
                                                            ' SavePackUserID.
                                                            QuerySelectCommand.GetTable("*", "ALL_Employee", "", dtEmployee_1, True)

                                                            For Each rowDeviceMC_1 As DataRow In dtEmployee_1.Rows
                                                                If (SavePackUserID = CType(rowDeviceMC_1("Emp_McId"), Integer)) Then
                                                                    iUserEmp_Id_1 = CInt(rowDeviceMC_1("Emp_ID"))
                                                                    Exit For
                                                                End If
                                                            Next

                                                            ' The template file path is built from NowIPAddress,
                                                            ' a non-local value, rather than from the sDriveNo
                                                            ' used for the user file. The file is read again for
                                                            ' every matched user.
                                                            Dim sTemplateFile As String = NowIPAddress & "template.dat"
                                                            Dim TemplateFileInfo As New FileInfo(sTemplateFile)
                                                            Dim TemplateFileLen As Long
                                                            TemplateFileLen = TemplateFileInfo.Length
                                                            Dim TemplateStream As New FileStream(sTemplateFile, FileMode.Open, FileAccess.Read)
                                                            Dim TemplateReader As BinaryReader = New BinaryReader(TemplateStream)
                                                            Try
                                                            ' ReadBytes runs inside a Try whose Finally closes
                                                            ' the reader and the stream even if parsing or a
                                                            ' database call throws.
                                                            Dim tempFile As Byte() = TemplateReader.ReadBytes(TemplateFileLen)

                                                            Dim FingerPart As Byte() = Nothing
                                                            Dim FileLength As Integer = tempFile.Length
                                                            Dim FileBufferIndex As Integer = 0
                                                            Dim CurrentLength As Integer = 0

                                                            ' Template records are 608 bytes each. A file length
                                                            ' that is not a multiple of 608 stores no templates,
                                                            ' but the password and card steps still run.
                                                            If FileLength Mod 608 = 0 Then
                                                                Dim NoOfRecords As Integer = CInt(FileLength / 608)

                                                                'Convert 9code to 5code
                                                                If (NowConnectionType = "USB Drive(9Code)") Then
                                                                    ' For 9Code this swaps back, so SavePackUserID again
                                                                    ' holds the 16-bit number, which is the key used in
                                                                    ' the template file. For example, a 16-bit field of
                                                                    ' 7 and a 32-bit field of 1001 match grid row 1001,
                                                                    ' and then the templates of user 7 are read.
                                                                    CurrentUserID_1 = SavePass_1
                                                                    SavePass_1 = SavePackUserID
                                                                    SavePackUserID = CurrentUserID_1
                                                                End If

                                                                For iRecord As Integer = 1 To NoOfRecords
                                                                    ' In a template record, bytes 0-1 are the
                                                                    ' little-endian data length, 2-3 the user number, 4
                                                                    ' the finger index and 5 a flag. The data starts at
                                                                    ' byte 6, which leaves 602 bytes inside one record.
                                                                    Dim FingerDataLen As Integer = Convert.ToInt32(tempFile.GetValue(FileBufferIndex)) + 256 *
                                                                                                   Convert.ToInt32(tempFile.GetValue(FileBufferIndex + 1))
                                                                    Dim PackUserID As Integer = Convert.ToInt32(tempFile.GetValue(FileBufferIndex + 2)) + 256 *
                                                                     Convert.ToInt32(tempFile.GetValue(FileBufferIndex + 3))
                                                                    Dim Fingerindex As Integer = Convert.ToInt32(tempFile.GetValue(FileBufferIndex + 4))
                                                                    Dim TemplateFlag As Integer = Convert.ToInt32(tempFile.GetValue(FileBufferIndex + 5))

                                                                    ' Every template record is scanned, so all the
                                                                    ' fingers stored for one user are imported.
                                                                    If (SavePackUserID = PackUserID) Then

                                                                        Dim FingerLastIndex As Integer
                                                                        ' The buffer is sized to exactly FingerDataLen
                                                                        ' bytes, and a length of 0 gives an empty array. For
                                                                        ' example, a length of 512 gives indexes 0 to 511,
                                                                        ' copied from bytes 6 to 517 of the record.
                                                                        FingerLastIndex = FingerDataLen - 1
                                                                        ReDim Preserve FingerPart(FingerLastIndex)

                                                                        For i1 As Integer = 0 To FingerLastIndex
                                                                            FingerPart(i1) = tempFile.GetValue(FileBufferIndex + 6 + i1)
                                                                        Next

                                                                        Dim FingerData As String
                                                                        FingerData = GetString(FingerPart)
                                                                        ' Each template is stored with the record's finger
                                                                        ' index, tag "FpCZ", the user's privilege and the
                                                                        ' password text, which may be "-1".
                                                                        Call QueryAllEmployee.AddNewTemplate(iUserEmp_Id_1, FingerPart, Fingerindex, "FpCZ", PrivDevice2DB(sDeviceConnectType, SavePackPri), DBPassword_1)

                                                                    End If
                                                                    ' Moves to the next 608-byte record whether or not
                                                                    ' this one matched.
                                                                    FileBufferIndex = FileBufferIndex + 608
                                                                Next
                                                            End If

                                                            Finally
                                                                TemplateReader.Close()
                                                                TemplateStream.Close()
                                                            End Try

                                                            'Insert user password periousely in master recored.
                                                            If (IsNumeric(DBPassword_1) AndAlso CInt(DBPassword_1) > 0) Then
                                                                ' Only a numeric password above zero is written, so
                                                                ' the "-1" marker is skipped. The privilege is
                                                                ' refreshed just before the password.
                                                                Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id_1, PrivDevice2DB(sDeviceConnectType, SavePackPri))
                                                                Call QueryAllEmployee.UpdateEmployeeDevicePassword(iUserEmp_Id_1, CInt(DBPassword_1))
                                                            End If

                                                            'Insert user card periousely in master recored.
                                                            If (intBakCardNo > 0) Then
                                                                ' A nonzero card number, taken from bytes 16-20, is
                                                                ' written after the privilege refresh.
                                                                Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id_1, PrivDevice2DB(sDeviceConnectType, SavePackPri))
                                                                Call QueryAllEmployee.UpdateEmployeeCardID(iUserEmp_Id_1, intBakCardNo)
                                                            End If
                                                            ' Leaves the record loop after the first record that
                                                            ' matches this grid row.
                                                            Exit For

                                                        End If
                                                        ' Steps to the next 28-byte record. It is not
                                                        ' reached after a match because of the Exit For
                                                        ' above.
                                                        FileBufferIndex_Pack = FileBufferIndex_Pack + 28
                                                    Next
                                                End If
                                            End If
                                            ' Counts every grid row, ticked or not, against the
                                            ' row-count total.
                                            SaveNowValue = SaveNowValue + 1
                                            bwSaveUser.ReportProgress(SaveNowValue)
                                        Next
                                    End If

                                End If
                            Catch ex As Exception
                                ' Any failure while reading the files or writing the database
                                ' stops this branch and requests cancellation.
                                bwSaveUser.CancelAsync()
                            End Try
                        ElseIf sMachineTypeIp = "USB Drive" Then
                            Try
                                ' sDeviceVer comes from GetDiviceVer. "TFT" selects the 72-byte
                                ' user file; any other value selects the 28-byte layout.
                                If sDeviceVer = "TFT" Then
                                    If (USB_User And USB_Template) Then
                                        Dim CurrentUserID_1 As Integer = 0
                                        If (dgvSaveToDB.Rows.Count) Then
                                            SaveMaxValue = dgvSaveToDB.Rows.Count
                                            SaveNowValue = 0

                                            For Each row As DataGridViewRow In dgvSaveToDB.Rows

                                                ' This branch compares UserTick to True directly,
                                                ' while the 28-byte branches test the cell's text
                                                ' instead.
                                                If (row.Cells("UserTick").Value = True) Then

                                                    ' The file name here carries no machine number: it
                                                    ' is sDriveNo & "user.dat". It is read again for
                                                    ' every ticked row.
                                                    Dim FileName2 As String = sDriveNo & "user.dat"
                                                    Dim FileInfo2 As New FileInfo(FileName2)
                                                    Dim FileLen2 As Long
                                                    FileLen2 = FileInfo2.Length
                                                    Dim Stream2 As New FileStream(FileName2, FileMode.Open, FileAccess.Read)
                                                    Dim BReader2 As BinaryReader = New BinaryReader(Stream2)
                                                    Dim MyFile2() As Byte = BReader2.ReadBytes(FileLen2)
                                                    BReader2.Close()
                                                    Stream2.Close()

                                                    Dim FileLength2 As Integer = MyFile2.Length
                                                    Dim CurrentLen2 As Integer = 0

                                                    ' Records are 72 bytes each, so 720 bytes give 10
                                                    ' records. A length not divisible by 72 skips the
                                                    ' row silently.
                                                    If FileLength2 Mod 72 = 0 Then
                                                        Dim NoOfRecordsSelected2 As Integer = CInt(FileLength2 / 72)

                                                        For I As Integer = 1 To NoOfRecordsSelected2

                                                            ' Bytes 0-1 form a little-endian 16-bit number that
                                                            ' is later swapped into SavePass and used to find
                                                            ' templates. Byte 2 is the privilege code.
                                                            Dim SaveUser As Integer = (Convert.ToInt32(MyFile2.GetValue(CurrentLen2)) + 256 * Convert.ToInt32(MyFile2.GetValue(CurrentLen2 + 1)))
                                                            Dim SaveSecure As Integer = (Convert.ToInt32(MyFile2.GetValue(CurrentLen2 + 2)))
                                                            Dim SavePwdDigits As New System.Text.StringBuilder
                                                            ' Of the eight characters in bytes 3-10, only those
                                                            ' IsNumeric accepts are kept, so NUL padding drops
                                                            ' out. At most eight digits remain, so the later
                                                            ' CInt cannot overflow. This string is passed as
                                                            ' the password.
                                                            If IsNumeric(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 3))) Then
                                                                SavePwdDigits.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 3)))
                                                            End If
                                                            If IsNumeric(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 4))) Then
                                                                SavePwdDigits.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 4)))
                                                            End If
                                                            If IsNumeric(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 5))) Then
                                                                SavePwdDigits.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 5)))
                                                            End If
                                                            If IsNumeric(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 6))) Then
                                                                SavePwdDigits.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 6)))
                                                            End If
                                                            If IsNumeric(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 7))) Then
                                                                SavePwdDigits.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 7)))
                                                            End If
                                                            If IsNumeric(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 8))) Then
                                                                SavePwdDigits.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 8)))
                                                            End If
                                                            If IsNumeric(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 9))) Then
                                                                SavePwdDigits.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 9)))
                                                            End If
                                                            If IsNumeric(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 10))) Then
                                                                SavePwdDigits.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 10)))
                                                            End If
                                                            ' For example, the digits "1234" followed by NULs
                                                            ' give "1234". A field with no digits gives the "-1"
                                                            ' marker.
                                                            Dim SavePwdText As String = SavePwdDigits.ToString()

                                                            If (SavePwdText = "") Then
                                                                SavePwdText = "-1"
                                                            End If

                                                            ' Bytes 11-34 are 24 name characters, kept with any
                                                            ' NUL padding. getUnicode receives them with the
                                                            ' length argument 24.
                                                            Dim SaveNameChars As New System.Text.StringBuilder
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 11)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 12)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 13)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 14)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 15)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 16)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 17)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 18)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 19)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 20)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 21)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 22)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 23)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 24)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 25)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 26)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 27)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 28)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 29)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 30)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 31)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 32)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 33)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 34)))

                                                            Dim SaveCardNoHex As New System.Text.StringBuilder
                                                            ' Bytes 35-38 form a big-endian card number: 00 00
                                                            ' 30 39 gives "00003039", which is 12345. Eight hex
                                                            ' digits fit easily in Int64, so the value is never
                                                            ' negative.
                                                            SaveCardNoHex.Append(MyFile2.GetValue(CurrentLen2 + 35).ToString("X2"))
                                                            SaveCardNoHex.Append(MyFile2.GetValue(CurrentLen2 + 36).ToString("X2"))
                                                            SaveCardNoHex.Append(MyFile2.GetValue(CurrentLen2 + 37).ToString("X2"))
                                                            SaveCardNoHex.Append(MyFile2.GetValue(CurrentLen2 + 38).ToString("X2"))

                                                            Dim SaveCardNumber As Int64 = Convert.ToInt64(SaveCardNoHex.ToString(), 16)
                                                            ' Byte 39 is the group, and bytes 40-47 are not
                                                            ' read. The time zone is always stored as "0:0:0"
                                                            ' for this layout.
                                                            Dim SaveCardGroup As Integer = Convert.ToInt32(MyFile2.GetValue(CurrentLen2 + 39))
                                                            Dim SaveTime As String = 0 & ":" & 0 & ":" & 0

                                                            Dim SaveUserIdText As New System.Text.StringBuilder
                                                            ' Bytes 48-71 are 24 characters holding the user
                                                            ' number as text.
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 48)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 49)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 50)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 51)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 52)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 53)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 54)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 55)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 56)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 57)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 58)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 59)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 60)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 61)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 62)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 63)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 64)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 65)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 66)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 67)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 68)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 69)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 70)))
                                                            SaveUserIdText.Append(Convert.ToChar(MyFile2.GetValue(CurrentLen2 + 71)))

                                                            ' Assigning the text to an Integer uses VB's
                                                            ' implicit conversion. Text it cannot convert throws
                                                            ' InvalidCastException, and the Catch cancels the
                                                            ' import.
                                                            Dim SavePass As Integer = SaveUserIdText.ToString()

                                                            'Convert 9code to 5code
                                                            CurrentUserID_1 = SaveUser
                                                            ' The swap is unconditional here. The text number
                                                            ' becomes SaveUser, which is matched against UserSN
                                                            ' and used as the employee number. The 16-bit number
                                                            ' becomes SavePass, which is passed to
                                                            ' AddNewEmployee and used to find templates. For
                                                            ' example, 16-bit 7 and text "100045" import grid
                                                            ' row 100045 with the templates of record user 7.
                                                            SaveUser = SavePass
                                                            SavePass = CurrentUserID_1

                                                            If (CType(row.Cells("UserSN").Value, Integer) = SaveUser) Then
                                                                ' The name goes through getUnicode with length 24,
                                                                ' the password is the digit text, and the account is
                                                                ' always added as enabled.
                                                                QueryAllEmployee.AddNewEmployee(SaveUser, SaveUser, SaveUser, iUserDeviceLang, iDeviceVer, ANSIEncoding.getUnicode(SaveNameChars.ToString(), 24), SavePwdText, PrivDevice2DB(sDeviceConnectType, SaveSecure), SaveCardNumber, SaveCardGroup, SaveTime, SavePass, True)
                                                                ''' '''''''''''''''''''''''''''''''''''''Finger Templete'''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                                                If (Not WinbBioPadFeature) Then Exit For
                                                                ' When the template option is off, the Exit For
                                                                ' above leaves the record loop after the employee is
                                                                ' added.
                                                                Dim dtEmployee_1 As DataTable = Nothing
                                                                Dim ar_1(1024) As Integer
                                                                Dim temp_1(5115) As Byte
                                                                Dim id_1 As Object = Nothing
                                                                Dim ActualImageHeight_1 As Integer = 0
                                                                Dim sImageHeight_1 As Integer = 0
                                                                Dim iUserEmp_Id_1 As Integer
                                                                ' Reloads ALL_Employee and finds the Emp_ID whose
                                                                ' Emp_McId equals SaveUser, the text-derived number.
                                                                QuerySelectCommand.GetTable("*", "ALL_Employee", "", dtEmployee_1, True)

                                                                For Each rowDeviceMC_1 As DataRow In dtEmployee_1.Rows
                                                                    If (SaveUser = CType(rowDeviceMC_1("Emp_McId"), Integer)) Then
                                                                        iUserEmp_Id_1 = CInt(rowDeviceMC_1("Emp_ID"))
                                                                        Exit For
                                                                    End If
                                                                Next

                                                                ' The template file again comes from NowIPAddress,
                                                                ' not from sDriveNo, and it is read once per matched
                                                                ' user.
                                                                Dim sTemplateFile_1 As String = NowIPAddress & "template.dat"
                                                                Dim TemplateFileInfo_1 As New FileInfo(sTemplateFile_1)
                                                                Dim TemplateFileLen_1 As Long
                                                                TemplateFileLen_1 = TemplateFileInfo_1.Length
                                                                Dim TemplateStream_1 As New FileStream(sTemplateFile_1, FileMode.Open, FileAccess.Read)
                                                                Dim TemplateReader_1 As BinaryReader = New BinaryReader(TemplateStream_1)
                                                                Try
                                                                Dim tempFile_1 As Byte() = TemplateReader_1.ReadBytes(TemplateFileLen_1)

                                                                Dim FingerPart_1 As Byte() = Nothing
                                                                Dim FileLength_1 As Integer = tempFile_1.Length
                                                                Dim FileBufferIndex_1 As Integer = 0
                                                                Dim CurrentLength_1 As Integer = 0

                                                                ' Uses the same 608-byte template records. No swap
                                                                ' back is needed because SavePass already holds the
                                                                ' 16-bit number.
                                                                If FileLength_1 Mod 608 = 0 Then
                                                                    Dim NoOfRecords_1 As Integer = CInt(FileLength_1 / 608)
                                                                    For iRecord As Integer = 1 To NoOfRecords_1
                                                                        Dim FingerDataLen_1 As Integer = Convert.ToInt32(tempFile_1.GetValue(FileBufferIndex_1)) + 256 *
                                                                                                       Convert.ToInt32(tempFile_1.GetValue(FileBufferIndex_1 + 1))
                                                                        Dim PackUserID_1 As Integer = Convert.ToInt32(tempFile_1.GetValue(FileBufferIndex_1 + 2)) + 256 *
                                                                         Convert.ToInt32(tempFile_1.GetValue(FileBufferIndex_1 + 3))
                                                                        Dim Fingerindex_1 As Integer = Convert.ToInt32(tempFile_1.GetValue(FileBufferIndex_1 + 4))
                                                                        Dim TemplateFlag_1 As Integer = Convert.ToInt32(tempFile_1.GetValue(FileBufferIndex_1 + 5))

                                                                        ' Template records are matched on SavePass, the
                                                                        ' 16-bit number from bytes 0-1, not on the imported
                                                                        ' user number.
                                                                        If (SavePass = PackUserID_1) Then

                                                                            Dim FingerLastIndex_1 As Integer
                                                                            FingerLastIndex_1 = FingerDataLen_1 - 1
                                                                            ReDim Preserve FingerPart_1(FingerLastIndex_1)

                                                                            For i1 As Integer = 0 To FingerLastIndex_1
                                                                                FingerPart_1(i1) = tempFile_1.GetValue(FileBufferIndex_1 + 6 + i1)
                                                                            Next

                                                                            Dim FingerData1 As String
                                                                            FingerData1 = GetString(FingerPart_1)
                                                                            ' The last argument is the digit password text,
                                                                            ' which may be "-1".
                                                                            Call QueryAllEmployee.AddNewTemplate(iUserEmp_Id_1, FingerPart_1, Fingerindex_1, "FpCZ", PrivDevice2DB(sDeviceConnectType, SaveSecure), SavePwdText)

                                                                        End If
                                                                        FileBufferIndex_1 = FileBufferIndex_1 + 608
                                                                    Next
                                                                End If
                                                                Finally
                                                                    TemplateReader_1.Close()
                                                                    TemplateStream_1.Close()
                                                                End Try
                                                                'Insert user password periousely in master recored.
                                                                If (IsNumeric(SavePwdText) AndAlso CInt(SavePwdText) > 0) Then
                                                                    ' SavePwdText holds at most eight digits, so CInt
                                                                    ' fits. "-1" and "0" fail the > 0 test and write
                                                                    ' nothing.
                                                                    Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id_1, PrivDevice2DB(sDeviceConnectType, SaveSecure))
                                                                    Call QueryAllEmployee.UpdateEmployeeDevicePassword(iUserEmp_Id_1, CInt(SavePwdText))
                                                                End If

                                                                'Insert user card periousely in master recored.
                                                                If (SaveCardNumber > 0) Then
                                                                    ' A nonzero card from bytes 35-38 is written after
                                                                    ' the privilege refresh.
                                                                    Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id_1, PrivDevice2DB(sDeviceConnectType, SaveSecure))
                                                                    Call QueryAllEmployee.UpdateEmployeeCardID(iUserEmp_Id_1, SaveCardNumber)
                                                                End If

                                                                ' Leaves the record loop after the first record
                                                                ' matching this grid row.
                                                                Exit For
                                                            End If
                                                            ' Steps to the next 72-byte record.
                                                            CurrentLen2 = CurrentLen2 + 72
                                                        Next
                                                    End If
                                                End If
                                                ' Counts every grid row against the row-count total.
                                                SaveNowValue = SaveNowValue + 1
                                                bwSaveUser.ReportProgress(SaveNowValue)
                                            Next
                                        End If
                                    End If

                                Else
                                    ' Non-TFT USB layout: the same 28-byte records as the 5Code
                                    ' file, but the file is sDriveNo & "user.dat" and the numbers
                                    ' are never swapped.
                                    If (USB_User And USB_Template) Then
                                        Dim CurrentUserID_2 As Integer = 0
                                        If (dgvSaveToDB.Rows.Count) Then
                                            SaveMaxValue = dgvSaveToDB.Rows.Count
                                            SaveNowValue = 0

                                            For Each row As DataGridViewRow In dgvSaveToDB.Rows

                                                ' As on the 5Code path, the tick is read as text,
                                                ' and an empty cell counts as unticked.
                                                Dim chk As DataGridViewCheckBoxCell = row.Cells("UserTick")
                                                If (Not chk.Value Is Nothing) AndAlso (chk.Value.ToString().ToLower() = "true") Then

                                                    Dim FileName3 As String = sDriveNo & "user.dat"
                                                    Dim FileInfo3 As New FileInfo(FileName3)
                                                    Dim FileLen3 As Long
                                                    FileLen3 = FileInfo3.Length
                                                    Dim Stream3 As New FileStream(FileName3, FileMode.Open, FileAccess.Read)
                                                    Dim BReader3 As BinaryReader = New BinaryReader(Stream3)
                                                    Dim MyFile3() As Byte = BReader3.ReadBytes(FileLen3)
                                                    BReader3.Close()
                                                    Stream3.Close()

                                                    Dim FileLength3 As Integer = MyFile3.Length
                                                    Dim CurrentLen3 As Integer = 0

                                                    ' Records are 28 bytes each; a length that is not a
                                                    ' multiple of 28 skips the row silently.
                                                    If FileLength3 Mod 28 = 0 Then
                                                        Dim NoOfRecords3 As Integer = CInt(FileLength3 / 28)

                                                        For I As Integer = 1 To NoOfRecords3

                                                            ' The 16-bit little-endian user number here is used
                                                            ' directly, both for the UserSN match and for the
                                                            ' template file.
                                                            Dim SaveUser As Integer = (Convert.ToInt32(MyFile3.GetValue(CurrentLen3)) + 256 * Convert.ToInt32(MyFile3.GetValue(CurrentLen3 + 1)))
                                                            Dim SaveSecure As Integer = (Convert.ToInt32(MyFile3.GetValue(CurrentLen3 + 2)))

                                                            Dim SavePwdChars As New System.Text.StringBuilder()
                                                            SavePwdChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 3)))
                                                            SavePwdChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 4)))
                                                            SavePwdChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 5)))
                                                            SavePwdChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 6)))
                                                            SavePwdChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 7)))

                                                            Dim SaveNameChars As New System.Text.StringBuilder
                                                            SaveNameChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 8)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 9)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 10)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 11)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 12)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 13)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 14)))
                                                            SaveNameChars.Append(Convert.ToChar(MyFile3.GetValue(CurrentLen3 + 15)))

                                                            Dim SaveCardNoHex As New System.Text.StringBuilder
                                                            SaveCardNoHex.Append(MyFile3.GetValue(CurrentLen3 + 16).ToString("X2"))
                                                            SaveCardNoHex.Append(MyFile3.GetValue(CurrentLen3 + 17).ToString("X2"))
                                                            SaveCardNoHex.Append(MyFile3.GetValue(CurrentLen3 + 18).ToString("X2"))
                                                            SaveCardNoHex.Append(MyFile3.GetValue(CurrentLen3 + 19).ToString("X2"))
                                                            SaveCardNoHex.Append(MyFile3.GetValue(CurrentLen3 + 20).ToString("X2"))

                                                            Dim SaveCardNumber As Int64 = Convert.ToInt64(SaveCardNoHex.ToString(), 16)
                                                            Dim SaveCardGroup As Integer = Convert.ToInt32(MyFile3.GetValue(CurrentLen3 + 21))
                                                            Dim SaveTzValue As Integer = (Convert.ToInt32(MyFile3.GetValue(CurrentLen3 + 22)) + 256 * Convert.ToInt32(MyFile3.GetValue(CurrentLen3 + 23)))
                                                            ' The time zone digits are split as on the 5Code
                                                            ' path: 104 gives "1:0:4".
                                                            Dim SaveTime4 As String = Mid$(SaveTzValue, 1, 1) & ":" & Mid$(SaveTzValue, 2, 1) & ":" & Mid$(SaveTzValue, 3, 1)
                                                            Dim SavePwNoByteHex As New System.Text.StringBuilder
                                                            ' Bytes 24-27 are reversed into a little-endian
                                                            ' 32-bit value, SavePass_2, which is passed in the
                                                            ' iUserSecurty position.
                                                            SavePwNoByteHex.Append(MyFile3.GetValue(CurrentLen3 + 27).ToString("X2"))
                                                            SavePwNoByteHex.Append(MyFile3.GetValue(CurrentLen3 + 26).ToString("X2"))
                                                            SavePwNoByteHex.Append(MyFile3.GetValue(CurrentLen3 + 25).ToString("X2"))
                                                            SavePwNoByteHex.Append(MyFile3.GetValue(CurrentLen3 + 24).ToString("X2"))

                                                            Dim SavePass_2 As Integer

                                                            SavePass_2 = Convert.ToInt32(SavePwNoByteHex.ToString(), 16)

                                                            ' Imports this record only if UserSN matches. A
                                                            ' non-numeric cell makes CType throw and cancels the
                                                            ' run.
                                                            If (CType(row.Cells("UserSN").Value, Integer) = SaveUser) Then
                                                                Dim DBName_2, DBPassword_2 As String
                                                                Dim tmpndx_2 As Integer
                                                                DBName_2 = ""
                                                                ' Keeps the eight name characters except NULs. The
                                                                ' password loop below does the same for five
                                                                ' characters, falling back to "-1".
                                                                For tmpndx_2 = 1 To 8
                                                                    If Convert.ToChar(0) = Mid(SaveNameChars.ToString, tmpndx_2, 1) Then
                                                                        DBName_2 = DBName_2 & ""
                                                                    Else
                                                                        DBName_2 = DBName_2 & Mid(SaveNameChars.ToString, tmpndx_2, 1)
                                                                    End If
                                                                Next
                                                                DBPassword_2 = ""
                                                                For tmpndx_2 = 1 To 5
                                                                    If Convert.ToChar(0) = Mid(SavePwdChars.ToString, tmpndx_2, 1) Then
                                                                        DBPassword_2 = DBPassword_2 & ""
                                                                    Else
                                                                        DBPassword_2 = DBPassword_2 & Mid(SavePwdChars.ToString, tmpndx_2, 1)
                                                                    End If
                                                                Next
                                                                If DBPassword_2 = "" Then
                                                                    DBPassword_2 = "-1"
                                                                End If
                                                                ' Adds the employee with the length-8 name, the
                                                                ' card, the group and the time text from the record,
                                                                ' and always as enabled.
                                                                QueryAllEmployee.AddNewEmployee(SaveUser, SaveUser, SaveUser, iUserDeviceLang, iDeviceVer, ANSIEncoding.getUnicode(DBName_2, 8), DBPassword_2, PrivDevice2DB(sDeviceConnectType, SaveSecure), SaveCardNumber, SaveCardGroup, SaveTime4, SavePass_2, True)
                                                                ''' '''''''''''''''''''''''''''''''''''Finger Templete'''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                                                If (Not WinbBioPadFeature) Then Exit For
                                                                ' When the template option is off, the Exit For
                                                                ' above has already left the record loop. Otherwise
                                                                ' this finds the Emp_ID for SaveUser.
                                                                Dim dtEmployee_2 As DataTable = Nothing
                                                                Dim ar_2(1024) As Integer
                                                                Dim temp_2(5115) As Byte
                                                                Dim id_2 As Object = Nothing
                                                                Dim ActualImageHeight_2 As Integer = 0
                                                                Dim sImageHeight_2 As Integer = 0
                                                                Dim iUserEmp_Id_2 As Integer
                                                                QuerySelectCommand.GetTable("*", "ALL_Employee", "", dtEmployee_2, True)

                                                                For Each rowDeviceMC_2 As DataRow In dtEmployee_2.Rows
                                                                    If (SaveUser = CType(rowDeviceMC_2("Emp_McId"), Integer)) Then
                                                                        iUserEmp_Id_2 = CInt(rowDeviceMC_2("Emp_ID"))
                                                                        Exit For
                                                                    End If
                                                                Next

                                                                ' The template file comes from NowIPAddress, not
                                                                ' sDriveNo, and is read once per matched user.
                                                                Dim sTemplateFile_2 As String = NowIPAddress & "template.dat"
                                                                Dim TemplateFileInfo_2 As New FileInfo(sTemplateFile_2)
                                                                Dim TemplateFileLen_2 As Long
                                                                TemplateFileLen_2 = TemplateFileInfo_2.Length
                                                                Dim TemplateStream_2 As New FileStream(sTemplateFile_2, FileMode.Open, FileAccess.Read)
                                                                Dim TemplateReader_2 As BinaryReader = New BinaryReader(TemplateStream_2)
                                                                Try
                                                                Dim tempFile_2 As Byte() = TemplateReader_2.ReadBytes(TemplateFileLen_2)

                                                                Dim FingerPart_2 As Byte() = Nothing
                                                                Dim FileLength_2 As Integer = tempFile_2.Length
                                                                Dim FileBufferIndex_2 As Integer = 0
                                                                Dim CurrentLength_2 As Integer = 0

                                                                If FileLength_2 Mod 608 = 0 Then
                                                                    Dim NoOfRecords_2 As Integer = CInt(FileLength_2 / 608)
                                                                    For iRecord As Integer = 1 To NoOfRecords_2
                                                                        Dim FingerDataLen_2 As Integer = Convert.ToInt32(tempFile_2.GetValue(FileBufferIndex_2)) + 256 *
                                                                                                       Convert.ToInt32(tempFile_2.GetValue(FileBufferIndex_2 + 1))
                                                                        Dim PackUserID_2 As Integer = Convert.ToInt32(tempFile_2.GetValue(FileBufferIndex_2 + 2)) + 256 *
                                                                         Convert.ToInt32(tempFile_2.GetValue(FileBufferIndex_2 + 3))
                                                                        Dim Fingerindex_2 As Integer = Convert.ToInt32(tempFile_2.GetValue(FileBufferIndex_2 + 4))
                                                                        Dim TemplateFlag_2 As Integer = Convert.ToInt32(tempFile_2.GetValue(FileBufferIndex_2 + 5))

                                                                        ' Matches template records on SaveUser, since this
                                                                        ' layout has no swap.
                                                                        If (SaveUser = PackUserID_2) Then

                                                                            Dim FingerLastIndex_2 As Integer
                                                                            FingerLastIndex_2 = FingerDataLen_2 - 1
                                                                            ReDim Preserve FingerPart_2(FingerLastIndex_2)

                                                                            For i1 As Integer = 0 To FingerLastIndex_2
                                                                                FingerPart_2(i1) = tempFile_2.GetValue(FileBufferIndex_2 + 6 + i1)
                                                                            Next

                                                                            Dim FingerData2 As String
                                                                            FingerData2 = GetString(FingerPart_2)
                                                                            ' Stored with tag "FpCZ", the user's privilege and
                                                                            ' the password text, which may be "-1".
                                                                            Call QueryAllEmployee.AddNewTemplate(iUserEmp_Id_2, FingerPart_2, Fingerindex_2, "FpCZ", PrivDevice2DB(sDeviceConnectType, SaveSecure), DBPassword_2)

                                                                        End If
                                                                        FileBufferIndex_2 = FileBufferIndex_2 + 608
                                                                    Next
                                                                End If

                                                                Finally
                                                                    TemplateReader_2.Close()
                                                                    TemplateStream_2.Close()
                                                                End Try

                                                                'Insert user password periousely in master recored.
                                                                If (IsNumeric(DBPassword_2) AndAlso CInt(DBPassword_2) > 0) Then
                                                                    ' Writes only a numeric password above zero, so the
                                                                    ' "-1" marker is skipped.
                                                                    Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id_2, PrivDevice2DB(sDeviceConnectType, SaveSecure))
                                                                    Call QueryAllEmployee.UpdateEmployeeDevicePassword(iUserEmp_Id_2, CInt(DBPassword_2))
                                                                End If

                                                                'Insert user card periousely in master recored.

                                                                If (SaveCardNumber > 0) Then
                                                                    ' A nonzero card from bytes 16-20 is written after
                                                                    ' the privilege refresh.
                                                                    Call QueryAllEmployee.UpdateEmployeePrivilege(iUserEmp_Id_2, PrivDevice2DB(sDeviceConnectType, SaveSecure))
                                                                    Call QueryAllEmployee.UpdateEmployeeCardID(iUserEmp_Id_2, SaveCardNumber)
                                                                End If

                                                                ' Leaves the record loop after the first record
                                                                ' matching this row.
                                                                Exit For
                                                            End If
                                                            ' Steps to the next 28-byte record.
                                                            CurrentLen3 = CurrentLen3 + 28
                                                        Next
                                                    End If
                                                End If
                                                ' Counts every grid row against the row-count total.
                                                SaveNowValue = SaveNowValue + 1
                                                bwSaveUser.ReportProgress(SaveNowValue)
                                            Next
                                        End If

                                    End If
                                End If
                            Catch ex As Exception
                                ' A failure in either USB Drive layout stops this branch and
                                ' requests cancellation.
                                bwSaveUser.CancelAsync()
                            End Try
                        End If
                    Catch ex As Exception
                        ' Backstop for anything the medium-specific Try blocks in CZ do not catch.
                        bwSaveUser.CancelAsync()
                    End Try
                ' This family's SDK calls take no machine number argument, unlike the CB and CZ
                ' calls.
                Case "FK"
                    Try
                        Dim axFKAttend1 As AxFKAttendLib.AxFKAttend = Nothing
                        ' The cast sits inside the Try, so a control of the wrong type cancels the
                        ' run rather than escaping DoWork.
                        axFKAttend1 = DirectCast(DataObject(0), AxFKAttendLib.AxFKAttend)
                        Dim stemplate As String
                        If sMachineTypeIp = "TCP/IP" Or sMachineTypeIp = "RS232/RS485" Or sMachineTypeIp = "USB Cable" Then
                            Try
                                ' EnableDevice(0) and EnableDevice(1) bracket the read. The Catch
                                ' repeats EnableDevice(1) so that an error does not leave the
                                ' terminal at 0.
                                axFKAttend1.EnableDevice(0)
                                ' Status codes 1 and 2 fill the two counts, and their sum becomes
                                ' the progress total.
                                axFKAttend1.GetDeviceStatus(1, iUserInfoCount)
                                axFKAttend1.GetDeviceStatus(2, iFpDataCount)
                                SaveMaxValue = iUserInfoCount + iFpDataCount

                                ' This SDK reports success as a value above zero rather than a
                                ' Boolean. The enumeration ends when GetAllUserID returns zero or
                                ' less.
                                If (axFKAttend1.ReadAllUserID() > 0) Then
                                    While axFKAttend1.GetAllUserID(sdwEnrollNumber, idwFingerIndex, iPrivilege, iEnableFlag) > 0

                                        If (dgvSaveToDB.Rows.Count) Then
                                            For Each row As DataGridViewRow In dgvSaveToDB.Rows

                                                ' Imports only records whose enroll number matches a
                                                ' ticked row. A non-numeric UserSN makes CInt throw
                                                ' and cancels.
                                                If (row.Cells("UserTick").Value = True AndAlso CInt(row.Cells("UserSN").Value) = sdwEnrollNumber) Then

                                                    iUserGroupsID = 0
                                                    sUserTimeZone = "1:0:0"
                                                    iUserCardID = 0
                                                    iUserSecurty = 0
                                                    ' The password is fixed to the "-1" marker, and the
                                                    ' name is read again through GetUserName for each
                                                    ' matched user.
                                                    sPassword1 = "-1"
                                                    sName = ""
                                                    axFKAttend1.GetUserName(sdwEnrollNumber, sName)

                                                    ' The enabled state is passed as CBool(iEnableFlag),
                                                    ' so any nonzero flag counts as enabled.
                                                    QueryAllEmployee.AddNewEmployee(sdwEnrollNumber, sdwEnrollNumber, sdwEnrollNumber, iUserDeviceLang, iDeviceVer, sName, sPassword1, PrivDevice2DB(sDeviceConnectType, iPrivilege), iUserCardID, iUserGroupsID, sUserTimeZone, iUserSecurty, CBool(iEnableFlag))
                                                    'Insert Template Data into DB
                                                    If (Not WinbBioPadFeature) Then Exit For

                                                    Dim dtEmployee_1 As DataTable = Nothing
                                                    Dim byImage(5115) As Byte
                                                    Dim objTemplate As Object = Nothing
                                                    Dim EnrollPrivilege As Integer = 0
                                                    Dim EnrollPassOrCard As Integer = 0
                                                    Dim emp_id As Integer
                                                    Dim iEnrollData As Integer
                                                    Dim iCompare As Integer
                                                    Dim pwd As Integer

                                                    ' Reloads ALL_Employee and finds the Emp_ID for the
                                                    ' enroll number. On a match, iEnrollData is reset to
                                                    ' -1 before the slot reads fill it.
                                                    QuerySelectCommand.GetTable("*", "ALL_Employee", "", dtEmployee_1, True)
                                                    For Each row8 As DataRow In dtEmployee_1.Rows
                                                        If sdwEnrollNumber = CType(row8("Emp_McId"), Integer) Then
                                                            emp_id = CInt(row8("Emp_ID"))
                                                            iEnrollData = -1
                                                            iCompare = CType(row8("Emp_Privilege"), Integer)
                                                            Exit For
                                                        End If
                                                    Next

                                                    Dim len As Integer = 0
                                                    Dim iFinger As Integer = 0
                                                    Dim idxSplit As Integer = 0

                                                    ' Slots 0-9 hold templates, slot 10 the password and
                                                    ' slot 11 the card. When a template slot fails,
                                                    ' iFinger is set to 9 so that Next moves on to 10.
                                                    ' Fingers therefore stop at the first gap, but the
                                                    ' password and card are still read. For example,
                                                    ' with slots 0 and 1 present and 2 missing,
                                                    ' templates 0 and 1 are stored, then 10 and 11 are
                                                    ' read.
                                                    For iFinger = 0 To 11
                                                        If iFinger < 10 Then
                                                            ' A fresh string of 7354 spaces is assigned before
                                                            ' every template read and passed to the SDK by
                                                            ' reference.
                                                            stemplate = Space(7354)
                                                            If axFKAttend1.GetEnrollDataWithString(sdwEnrollNumber, iFinger, EnrollPrivilege, stemplate) > 0 Then
                                                                ' The returned text is converted to bytes and
                                                                ' stretched to GetByteCount + 1 elements, keeping
                                                                ' the converted bytes.
                                                                Dim bytes As Byte() = HexEncoding.GetBytes(stemplate, idxSplit)
                                                                len = HexEncoding.GetByteCount(stemplate)
                                                                ReDim Preserve bytes(len)
                                                                ' Templates are saved with tag "FpFK" and "-1" as
                                                                ' the last argument.
                                                                Call QueryAllEmployee.AddNewTemplate(emp_id, bytes, iFinger, "FpFK", PrivDevice2DB(sDeviceConnectType, EnrollPrivilege), "-1")
                                                            Else
                                                                iFinger = 9
                                                            End If
                                                        ElseIf iFinger = 10 Then
                                                            ' For slot 10 the SDK returns the password number in
                                                            ' iEnrollData, which is written together with a
                                                            ' privilege refresh.
                                                            If axFKAttend1.GetEnrollData(sdwEnrollNumber, iFinger, EnrollPrivilege, pwd, iEnrollData) > 0 Then
                                                                Call QueryAllEmployee.UpdateEmployeePrivilege(emp_id, PrivDevice2DB(sDeviceConnectType, EnrollPrivilege))
                                                                Call QueryAllEmployee.UpdateEmployeeDevicePassword(emp_id, iEnrollData)
                                                            End If
                                                        ElseIf iFinger = 11 Then
                                                            'User Long Id
                                                            If axFKAttend1.GetEnrollData(sdwEnrollNumber, iFinger, EnrollPrivilege, pwd, iEnrollData) > 0 Then
                                                                ' For slot 11 the number in iEnrollData is written
                                                                ' as the card ID after the privilege refresh.
                                                                Call QueryAllEmployee.UpdateEmployeePrivilege(emp_id, PrivDevice2DB(sDeviceConnectType, EnrollPrivilege))
                                                                Call QueryAllEmployee.UpdateEmployeeCardID(emp_id, iEnrollData)
                                                            End If
                                                        End If
                                                    Next
                                                    ' Leaves the grid loop after the first matching row.
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                        ' Progress advances once per enumerated user, matched or
                                        ' not.
                                        SaveNowValue = SaveNowValue + 1
                                        bwSaveUser.ReportProgress(SaveNowValue)

                                    End While
                                End If

                                ' Re-enables the terminal after a normal finish, including when
                                ' ReadAllUserID returns zero.
                                axFKAttend1.EnableDevice(1)
                            Catch ex As Exception
                                axFKAttend1.EnableDevice(1)
                                bwSaveUser.CancelAsync()
                            End Try
                        ElseIf sMachineTypeIp = "USB Drive" Then
                            ' On the USB path the progress total comes from
                            ' USBReadAllEnrollDataCount, which writes into SaveMaxValue directly.
                            axFKAttend1.USBReadAllEnrollDataCount(SaveMaxValue)
                            ' The "000" format pads the machine number to three digits, so iMcID 7
                            ' gives NowIPAddress & "AFP_007.dat".
                            Dim sPath As String = NowIPAddress & "AFP_" & iMcID.ToString("000") & ".dat"
                            ' Loads the file into the SDK. After that,
                            ' USBGetOneEnrollDataWithString_Color returns one record per call.
                            axFKAttend1.USBReadAllEnrollDataFromFile_Color(sPath)
                            ' This 7354-space buffer is set once and then reused for every record
                            ' the loop reads.
                            stemplate = Space(7354)
                            ' Starts with one element holding 0. Positions mirror grid rows, and
                            ' unticked rows before a ticked one hold 0.
                            Dim selectedUserIds(0) As Integer
                            Dim sUserName As String = ""

                            If (dgvSaveToDB.Rows.Count) Then
                                iUserGroupsID = 0
                                sUserTimeZone = "1:0:0"
                                iUserCardID = 0
                                iUserSecurty = 0
                                ' These defaults apply to the first record. After each accepted
                                ' record they are reset again at the bottom of the loop.
                                sPassword1 = "-1"

                                For i As Integer = 0 To dgvSaveToDB.Rows.Count - 1
                                    If dgvSaveToDB.Rows(i).Cells("UserTick").Value = True Then
                                        ' Stretches the array to upper bound i and keeps earlier
                                        ' entries. For example, rows 0 and 2 ticked with 5 and 9
                                        ' give {5, 0, 9}.
                                        ReDim Preserve selectedUserIds(i)
                                        selectedUserIds(i) = CInt(dgvSaveToDB.Rows(i).Cells("UserSN").Value)
                                    End If
                                Next i

                                Dim dtEmployee_1 As DataTable = Nothing
                                Dim byImage(5115) As Byte
                                Dim objTemplate As Object = Nothing
                                Dim EnrollPrivilege As Integer = 0
                                Dim EnrollPassOrCard As Integer = 0
                                Dim emp_id As Integer
                                Dim fid As Integer
                                Dim mk As Integer

                                ' First load of ALL_Employee. The table is reloaded after every
                                ' employee insert below.
                                QuerySelectCommand.GetTable("*", "ALL_Employee", "", dtEmployee_1, True)

                                sUserName = ""
                                ' Reads one record per call until the SDK returns zero or less.
                                ' Each record carries the user number, slot, privilege, template
                                ' or password text, enabled flag and name.
                                Do While (axFKAttend1.USBGetOneEnrollDataWithString_Color(sdwEnrollNumber, idwFingerIndex, iPrivilege, stemplate, iEnableFlag, sUserName, 1) > 0)

                                    ' Only slots 0 to 11 are handled. Records with any other index
                                    ' are passed over.
                                    If idwFingerIndex >= 0 And idwFingerIndex <= 11 Then
                                        ' Each selected position is compared. Every branch below
                                        ' ends with Exit For, so a user listed twice is handled
                                        ' once per record.
                                        For index As Integer = 0 To selectedUserIds.Length - 1
                                            If selectedUserIds(index) = sdwEnrollNumber Then
                                                If (sPassword1 = "" Or sPassword1 = Nothing) Then
                                                    sPassword1 = "-1"
                                                End If

                                                ' Runs for every record of a selected user, so a
                                                ' user with three slot records reaches it three
                                                ' times.
                                                QueryAllEmployee.AddNewEmployee(sdwEnrollNumber, sdwEnrollNumber, sdwEnrollNumber, iUserDeviceLang, iDeviceVer, sUserName, sPassword1, PrivDevice2DB(sDeviceConnectType, iPrivilege), iUserCardID, iUserGroupsID, sUserTimeZone, iUserSecurty, CBool(iEnableFlag))
                                                ' Waits 10 ms, then reloads the table so that the
                                                ' Emp_ID of the row just added can be found.
                                                System.Threading.Thread.Sleep(10)
                                                QuerySelectCommand.GetTable("*", "ALL_Employee", "", dtEmployee_1, True)
                                                For Each row8 As DataRow In dtEmployee_1.Rows
                                                    If sdwEnrollNumber = CType(row8("Emp_McId"), Integer) Then
                                                        emp_id = CInt(row8("Emp_ID"))
                                                        fid = -1
                                                        mk = CType(row8("Emp_Privilege"), Integer)
                                                        Exit For
                                                    End If
                                                Next

                                                Dim TemplateByteCount As Integer = 0
                                                Dim TmpLength As Integer = 0
                                                Dim AllIdCallFrom As Integer = sdwEnrollNumber
                                                ' A template slot converts the hex text to bytes,
                                                ' stretched to GetByteCount + 1 elements.
                                                If idwFingerIndex < 10 Then
                                                    Dim tempFile_Current As Byte() = HexEncoding.GetBytes(stemplate, TmpLength)
                                                    TemplateByteCount = HexEncoding.GetByteCount(stemplate)
                                                    ReDim Preserve tempFile_Current(TemplateByteCount)
                                                    ' Stored with tag "FpFK" and "-1" as the last
                                                    ' argument.
                                                    Call QueryAllEmployee.AddNewTemplate(emp_id, tempFile_Current, idwFingerIndex, "FpFK", PrivDevice2DB(sDeviceConnectType, iPrivilege), "-1")

                                                    ' Progress counts only the template and password
                                                    ' records of selected users, so its final value can
                                                    ' be lower than the file-wide SaveMaxValue.
                                                    SaveNowValue = SaveNowValue + 1
                                                    bwSaveUser.ReportProgress(SaveNowValue)
                                                    Exit For
                                                ElseIf idwFingerIndex = 10 Then
                                                    'Passsword
                                                    Call QueryAllEmployee.UpdateEmployeePrivilege(emp_id, PrivDevice2DB(sDeviceConnectType, iPrivilege))
                                                    ' The password record's text holds the password.
                                                    ' CInt converts it, and non-numeric text throws,
                                                    ' which ends the import through the Catch.
                                                    Call QueryAllEmployee.UpdateEmployeeDevicePassword(emp_id, CInt(stemplate))
                                                    SaveNowValue = SaveNowValue + 1
                                                    bwSaveUser.ReportProgress(SaveNowValue)
                                                    Exit For
                                                Else
                                                    ' Slot 11 records are passed over: no card is
                                                    ' written on this path, and progress does not
                                                    ' advance.
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                        ' Resets the defaults and the name after every accepted
                                        ' record, so nothing leaks into the next record.
                                        iUserGroupsID = 0
                                        sUserTimeZone = "1:0:0"
                                        iUserCardID = 0
                                        iUserSecurty = 0
                                        sPassword1 = "-1"
                                        sUserName = ""
                                    End If

                                Loop

                            End If
                        End If
                    Catch ex As Exception
                        ' Any failure in the FK branch, including the cast of slot 0, ends in a
                        ' cancellation request.
                        bwSaveUser.CancelAsync()
                    End Try
            End Select
        Catch ex As Exception
            ' CancelAsync only sets CancellationPending; the Finally hands it on as e.Cancel, so
            ' RunWorkerCompleted reports Cancelled. CancelAsync also throws
            ' InvalidOperationException when WorkerSupportsCancellation is False.
            bwSaveUser.CancelAsync()
        Finally
            ' Runs on every exit from the Try, including the Exit Sub in the CZ Catch, so a
            ' cancellation requested anywhere inside reaches e.Cancel.
            e.Cancel = bwSaveUser.CancellationPending
        End Try
    End Sub

#End Region

#End Region

End Module
End Namespace
