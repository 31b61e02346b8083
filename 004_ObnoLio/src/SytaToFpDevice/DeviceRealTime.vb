' Sends user, template and enable changes from the application to the fingerprint terminals whose
' rows in Var_DGVConnection read as connected, and handles the terminals' attendance and
' enrollment callbacks. Each operation reads a row's type code ("CB", "CZ" or "FK") and gets that
' device's control from the matching GetFpControl_ call. It then writes with the device disabled
' and re-enables it afterwards. The module fields DeviceID, DeviceType, DeviceSN and DeviceVer are
' shared and overwritten by most methods, so they only hold whatever the last call set.
' OnlineEnroll starts a CZ enrollment, AxCZKEM_OnFinger counts the scans in DialogOnlineEnroll,
' and AxCZKEM_OnEnrollFingerEx finishes it by storing the templates. Attendance records reach
' AxCZKEM_OnAttTransactionEx through the per-index wrapper handlers, which export, display and
' insert them.
Imports ObnoLio.SytaToFpDevice.DeviceFunction
Imports ObnoLio.SytaToDatabase.QueryAllEmployee
Imports ObnoLio.SytaToDatabase
Imports ObnoLio.ConvertDataType
Imports ObnoLio.SytaToIO

Imports System.Data.OleDb

Namespace SytaToFpDevice
Module DeviceRealTime
    ''' <summary>
    ''' Set from the arguments of AxCZKEM_OnAttTransactionEx at the start of each call and read only
    ''' within that call, so they hold the values of the most recent attendance record.
    ''' On_DeviceName is cleared first, so an unknown device id leaves it empty.
    ''' </summary>
    Dim On_InOutMode As Integer
    Dim On_VerifyMode As Integer
    Dim On_DeviceName As String

    ''' <summary>
    ''' Handed to QuerySelectCommand.GetTable with its flag in AxCZKEM_OnEnrollFingerEx before its
    ''' rows are searched for the enrolling employee, so its contents come from the latest
    ''' enrollment callback.
    ''' </summary>
    Dim On_DTEmployee As DataTable = Nothing
    Dim On_DTEmployeeFlag As Boolean

    ''' <summary>
    ''' DeviceSN is taken from the connection grid or from GetDiviceSN, and DeviceVer from
    ''' GetDiviceVer. Both are module-wide, so a callback that runs between two steps of another
    ''' method can change them.
    ''' </summary>
    Dim DeviceSN As String
    Dim DeviceVer As String

    ''' <summary>
    ''' Reset to 0 and "" at the start of most methods, so if no row is connected, the Select Case
    ''' sees an empty type and no device branch runs.
    ''' </summary>
    Dim DeviceID As Integer
    Dim DeviceType As String

    ''' <summary>
    ''' Begins an enrollment on one terminal only: the first connected row found. The loops in the
    ''' delete and modify methods visit every connected row instead. For CZ the enrollment itself
    ''' finishes asynchronously; its result arrives in AxCZKEM_OnEnrollFingerEx, which stores the
    ''' templates and closes DialogOnlineEnroll. Any exception is swallowed by the outer Try, so the
    ''' caller gets no failure signal.
    ''' </summary>
    Public Sub OnlineEnroll(ByVal DeviceEnrollNo As Integer, ByVal DeviceFpIndex As Integer)
        Try
            DeviceID = 0
            DeviceType = ""
            DeviceSN = 0

            ' The status cell is compared with LangText("Connected"), the text in the current
            ' language, so a row counts as connected only when its cell holds that same text. Exit
            ' For stops at the first match.
            For Each mDev As DataGridViewRow In Var_DGVConnection.Rows
                If mDev.Cells("DeviceStatus").Value = LangText("Connected") Then
                    DeviceID = mDev.Cells("DeviceID").Value
                    DeviceType = mDev.Cells("DeviceFpType").Value
                    DeviceSN = mDev.Cells("DeviceSN").Value
                    Exit For
                End If
            Next

            DeviceVer = GetDiviceVer(DeviceID)

            ' Only the three type codes are handled. Any other code, including the empty string
            ' left when nothing is connected, falls through without touching a device.
            Select Case DeviceType

                Case "CB"
                    Dim axCB As New AxSB100PCLib.AxSB100PC

                    Try
                        axCB = GetFpControl_CB(DeviceID)
                        ' Disabling and re-enabling with nothing in between just cycles the
                        ' terminal. The Catch re-enables it as well, so a throw between the two
                        ' calls does not leave the device disabled.
                        axCB.EnableDevice(DeviceSN, False) 'disable the device

                        axCB.EnableDevice(DeviceSN, True) 'enable the device
                    Catch ex As Exception
                        axCB.EnableDevice(DeviceSN, True) 'enable the device
                    End Try


                Case "CZ"
                    Dim axCZ As New zkemkeeper.CZKEM

                    Try

                        axCZ = GetFpControl_CZ(DeviceID)

                        ' TFT terminals take the SSR_ calls and the others the older calls. Both
                        ' paths run the same four steps: cancel, delete, start enrollment, start
                        ' identify.
                        If axCZ.IsTFTMachine(DeviceSN) Then

                            ' Stops any operation the terminal is already running, so the
                            ' enrollment that follows can start.
                            axCZ.CancelOperation()

                            ' Removes any template stored on the terminal for this enroll number
                            ' and finger index, so the new scan replaces it rather than sitting
                            ' beside it.
                            axCZ.SSR_DelUserTmpExt(DeviceSN, DeviceEnrollNo, DeviceFpIndex)

                            ' StartEnrollEx gets the enroll number, finger index and a flag of 1.
                            ' Only when it returns True is StartIdentify called to put the
                            ' terminal back in its identify state. If it returns False, nothing
                            ' else happens and no error is raised.
                            If axCZ.StartEnrollEx(DeviceEnrollNo, DeviceFpIndex, 1) = True Then
                                axCZ.StartIdentify()
                            End If
                        Else
                            ' Same sequence as the TFT branch, but DelUserTmp takes the serial,
                            ' enroll number and finger index for the deletion.
                            axCZ.CancelOperation()
                            axCZ.DelUserTmp(DeviceSN, DeviceEnrollNo, DeviceFpIndex)

                            If axCZ.StartEnrollEx(DeviceEnrollNo, DeviceFpIndex, 1) = True Then
                                axCZ.StartIdentify()
                            End If
                        End If

                    Catch ex As Exception

                    End Try


                Case "FK"
                    Dim axFK As New AxFKAttendLib.AxFKAttend
                    Try

                        ' For FK the branch only disables and re-enables the device. The Catch
                        ' re-enables it so a failure leaves the terminal usable.
                        axFK = GetFpControl_FK(DeviceID)
                        axFK.EnableDevice(0)
                        axFK.EnableDevice(1)
                    Catch ex As Exception

                        axFK.EnableDevice(1)
                    End Try


            End Select

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes one finger template from every connected terminal and/or from the database,
    ''' depending on the two flags. DelTempMc controls the device deletion and DelTempDB the
    ''' database deletion through DeleteTemplate(TempID). Unlike OnlineEnroll, it does not exit
    ''' after the first connected row, and it does not reset DeviceSN before the loop.
    ''' </summary>
    Public Sub OnlineDeleteEnroll(ByVal DeviceEnrollNo As Integer, ByVal DeviceFpIndex As Integer, ByVal TempID As Integer, ByVal DelTempMc As Boolean, ByVal DelTempDB As Boolean)
        Try
            DeviceID = 0
            DeviceType = ""

            ' Runs the whole Select Case once per connected row, so three connected terminals mean
            ' three device deletions and three passes through the database step.
            For Each mDev As DataGridViewRow In Var_DGVConnection.Rows
                If mDev.Cells("DeviceStatus").Value = LangText("Connected") Then
                    DeviceID = mDev.Cells("DeviceID").Value
                    DeviceType = mDev.Cells("DeviceFpType").Value
                    DeviceSN = mDev.Cells("DeviceSN").Value


                    DeviceVer = GetDiviceVer(DeviceID)

                    Select Case DeviceType

                        Case "CB"
                            ' With DelTempMc False, the device is left untouched and only the
                            ' database step below can run.
                            If DelTempMc = True Then
                                Dim axCB As New AxSB100PCLib.AxSB100PC
                                Try
                                    axCB = GetFpControl_CB(DeviceID)
                                    axCB.EnableDevice(DeviceSN, False) 'disable the device
                                    ' The serial is passed in two argument positions, with the
                                    ' enroll number and finger index between them. The call runs
                                    ' while the device is disabled, and the device is re-enabled
                                    ' whether the call succeeds or throws.
                                    axCB.DeleteEnrollData(DeviceSN, DeviceEnrollNo, DeviceSN, DeviceFpIndex)
                                    axCB.EnableDevice(DeviceSN, True) 'enable the device

                                Catch ex As Exception
                                    axCB.EnableDevice(DeviceSN, True) 'enable the device
                                End Try
                            End If

                            ' Sits inside the loop, so with DelTempDB set it runs for every
                            ' connected CB row, each time with the same TempID.
                            If DelTempDB = True Then
                                DeleteTemplate(TempID)
                            End If


                        Case "CZ"
                            If DelTempMc = True Then
                                Dim axCZ As New zkemkeeper.CZKEM
                                Try

                                    axCZ = GetFpControl_CZ(DeviceID)
                                    ' The device deletion result decides whether the database is
                                    ' touched here. The database step runs only after the device
                                    ' reports success, and RefreshData then makes the terminal
                                    ' reload its data.
                                    If axCZ.IsTFTMachine(DeviceSN) Then
                                        axCZ.CancelOperation()
                                        ' A False result jumps to NextStep, skipping the database
                                        ' deletion and RefreshData inside this block. The
                                        ' unconditional DelTempDB step after the Try still runs.
                                        If Not axCZ.SSR_DelUserTmpExt(DeviceSN, DeviceEnrollNo, DeviceFpIndex) Then
                                            GoTo NextStep
                                        End If
                                        ' Only when DelTempDB is True, and then DeleteTemplate
                                        ' runs again below for the same TempID.
                                        If DelTempDB = True Then DeleteTemplate(TempID)
                                        axCZ.RefreshData(DeviceSN)
                                    Else
                                        ' Mirrors the TFT path with DelUserTmp. If that call
                                        ' returns False, the inner DeleteTemplate and RefreshData
                                        ' are skipped instead of using a jump.
                                        axCZ.CancelOperation()
                                        If axCZ.DelUserTmp(DeviceSN, DeviceEnrollNo, DeviceFpIndex) Then
                                            If DelTempDB = True Then DeleteTemplate(TempID)
                                            axCZ.RefreshData(DeviceSN)
                                        End If
                                    End If
NextStep:
                                Catch ex As Exception

                                End Try
                            End If

                            If DelTempDB = True Then
                                DeleteTemplate(TempID)
                            End If

                        Case "FK"
                            If DelTempMc = True Then
                                Dim axFK As New AxFKAttendLib.AxFKAttend
                                Try

                                    axFK = GetFpControl_FK(DeviceID)
                                    axFK.EnableDevice(0)
                                    ' FK deletion takes only the enroll number and finger index.
                                    ' It runs between EnableDevice(0) and EnableDevice(1), and the
                                    ' Catch re-enables the device.
                                    axFK.DeleteEnrollData(DeviceEnrollNo, DeviceFpIndex)
                                    axFK.EnableDevice(1)
                                Catch ex As Exception

                                    axFK.EnableDevice(1)
                                End Try
                            End If

                            If DelTempDB = True Then
                                DeleteTemplate(TempID)
                            End If

                    End Select

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The DeviceID, DeviceSN and DeviceType parameters shadow the module fields of the same names,
    ''' so nothing here changes the shared state. The CB and FK branches only cycle the device
    ''' enable state, and the CZ branch only fetches the control.
    ''' </summary>
    Public Sub OnlineCapture(ByVal DeviceID As Integer, ByVal DeviceSN As Integer, ByVal DeviceType As String, ByVal DeviceEnrollNo As Integer, ByVal DeviceFpIndex As Integer)
        Try


            ' Assigns to the DeviceID parameter, not the module field. The caller's device id is
            ' replaced by the id of the first connected row, while the caller's DeviceSN and
            ' DeviceType stay as passed.
            For Each mDev As DataGridViewRow In Var_DGVConnection.Rows
                If mDev.Cells("DeviceStatus").Value = LangText("Connected") Then
                    DeviceID = mDev.Cells("DeviceID").Value

                    Exit For
                End If
            Next

            ' A local that hides the module field DeviceVer, so this lookup leaves the shared
            ' version untouched.
            Dim DeviceVer As String
            DeviceVer = GetDiviceVer(DeviceID)

            Select Case DeviceType

                Case "CB"
                    Dim axCB As New AxSB100PCLib.AxSB100PC
                    Try
                        axCB = GetFpControl_CB(DeviceID)
                        axCB.EnableDevice(DeviceSN, False) 'disable the device
                        axCB.EnableDevice(DeviceSN, True) 'enable the device

                    Catch ex As Exception
                        axCB.EnableDevice(DeviceSN, True) 'enable the device
                    End Try


                Case "CZ"
                    Dim axCZ As New zkemkeeper.CZKEM

                    Try

                        axCZ = GetFpControl_CZ(DeviceID)


                    Catch ex As Exception

                    End Try


                Case "FK"
                    Dim axFK As New AxFKAttendLib.AxFKAttend
                    Try
                        axFK = GetFpControl_FK(DeviceID)

                        axFK.EnableDevice(0)
                        axFK.EnableDevice(1)
                    Catch ex As Exception

                        axFK.EnableDevice(1)
                    End Try

            End Select

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles one live attendance record from a CZ terminal whose id is sDeviceID. If
    ''' Var_AttTransactionExport is "Yes", the record goes to the export file. If the attendance
    ''' page is on, it is also shown in FormReadAttLog's grid and inserted into the database unless
    ''' an identical in/out row already exists. When the page is off, nothing is written to the
    ''' database here. There is no Try, so exceptions propagate to whatever raised the call.
    ''' </summary>
    Public Sub AxCZKEM_OnAttTransactionEx(ByVal sDeviceID As Integer, ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        ' Copies the state and verify method into module fields; the mappings below read these
        ' copies rather than the parameters.
        On_InOutMode = iAttState
        On_VerifyMode = iVerifyMethod
        On_DeviceName = ""
        ' The date is formatted as a short date string, and the time is built with seconds forced
        ' to 0. The two are joined with a space and converted back to a Date by VB's implicit
        ' conversion. For example, a punch at 08:15:42 is stored as 08:15:00. Both parts use the
        ' current culture's short formats, so the conversion depends on those formats reading back
        ' correctly.
        Dim TmpDate As String = DateSerial(iYear, iMonth, iDay).ToShortDateString
        Dim TmpTime As Date = TimeSerial(iHour, iMinute, 0)
        Dim strInOutDate As Date = TmpDate & " " & TmpTime.ToShortTimeString

        ' The export runs before and independently of the page check below, with the enroll
        ' number, the minute-level time and the raw state code.
        If Var_AttTransactionExport = "Yes" Then
            Export.AutoExportToFile(sEnrollNumber, strInOutDate, On_InOutMode)
        End If

        ' Everything below, including the database insert, happens only when Var_AttPageOn is
        ' True.
        If Var_AttPageOn = True Then

            Dim str_VerMode As String
            ' An upper bound of 4 gives five cells: enroll number, time, verify text, in/out text
            ' and device name, in the grid's column order.
            Dim rtn_Row(4) As Object
            Dim InOutMode As String
            rtn_Row(0) = sEnrollNumber
            rtn_Row(1) = strInOutDate.ToString("dd/MM/yyyy HH:mm")

            ' Three codes map to each text: 1, 23 and 26 give "Finger Print"; 2, 24 and 27 give
            ' "Password"; 3, 25 and 28 give "Card". Any other code, such as 15, is shown as its
            ' number converted to text.
            If On_VerifyMode = 1 Then
                str_VerMode = "Finger Print"
            ElseIf On_VerifyMode = 2 Then
                str_VerMode = "Password"
            ElseIf On_VerifyMode = 3 Then
                str_VerMode = "Card"
            ElseIf On_VerifyMode = 23 Then
                str_VerMode = "Finger Print"
            ElseIf On_VerifyMode = 24 Then
                str_VerMode = "Password"
            ElseIf On_VerifyMode = 25 Then
                str_VerMode = "Card"
            ElseIf On_VerifyMode = 26 Then
                str_VerMode = "Finger Print"
            ElseIf On_VerifyMode = 27 Then
                str_VerMode = "Password"
            ElseIf On_VerifyMode = 28 Then
                str_VerMode = "Card"
            Else
                str_VerMode = On_VerifyMode
            End If
            rtn_Row(2) = str_VerMode

            ' States 0 to 5 map to the six labels in order. Any other state, such as 7, leaves
            ' InOutMode as "" and the cell blank.
            InOutMode = ""
            If On_InOutMode = 0 Then
                InOutMode = "Check In"
            ElseIf On_InOutMode = 1 Then
                InOutMode = "Check Out"
            ElseIf On_InOutMode = 2 Then
                InOutMode = "Break Out"
            ElseIf On_InOutMode = 3 Then
                InOutMode = "Break In"
            ElseIf On_InOutMode = 4 Then
                InOutMode = "OT Check In"
            ElseIf On_InOutMode = 5 Then
                InOutMode = "OT Check Out"
            End If
            rtn_Row(3) = InOutMode

            ' Looks up the display name by matching Device_ID in FormReadAttLog.DT_Device. With no
            ' match, On_DeviceName stays "" from the reset above.
            For Each row_device As DataRow In FormReadAttLog.DT_Device.Rows
                If row_device.Item("Device_ID") = sDeviceID Then
                    On_DeviceName = row_device.Item("Device_Name")
                    Exit For
                End If

            Next
            rtn_Row(4) = On_DeviceName

            ' Appends the row and then scrolls so the newest row, at index RowCount - 1, is the
            ' first one displayed.
            FormReadAttLog.dgvAttLog.Rows.Add(rtn_Row)
            FormReadAttLog.dgvAttLog.FirstDisplayedScrollingRowIndex = FormReadAttLog.dgvAttLog.RowCount - 1

            Dim BCheckRow As Boolean

            ' Finds the employee whose Emp_McId equals the enroll number. A non-numeric enroll
            ' number makes CInt throw. An enroll number with no matching employee is shown in the
            ' grid but not inserted.
            For Each row_Emp As DataRow In FormReadAttLog.EmpTable.Rows
                If row_Emp.Item("Emp_McId") = CInt(sEnrollNumber) Then
                    BCheckRow = False
                    For Each row_InOut As DataRow In FormReadAttLog.InOutTable.Rows

                        ' A row is a duplicate when it has the same Emp_SN and the same
                        ' minute-level time. Because seconds were zeroed, two punches at 08:15:05
                        ' and 08:15:50 by the same employee count as one, and only the first is
                        ' inserted.
                        If row_InOut.Item("Emp_ID") = row_Emp.Item("Emp_SN") And row_InOut.Item("Emp_INOUT") = strInOutDate Then
                            BCheckRow = True
                            Exit For
                        End If
                    Next

                    ' On a duplicate, the search over employees ends without inserting, and the
                    ' sub returns normally.
                    If BCheckRow = True Then
                        Exit For
                    End If
                    ' Inserts the record with the raw verify method and state codes rather than
                    ' the display texts, and the literal "Cable" as the last argument. Exit Sub
                    ' then ends the method, so at most one insert happens per record.
                    SytaToDatabase.QueryATTInOut.AddNew(row_Emp.Item("Emp_SN"), strInOutDate, iVerifyMethod, iAttState, sDeviceID, "Cable")
                    Exit Sub

                End If
            Next

        End If
    End Sub

#Region "Export file data for all Device Online"

#Region "OnEnroll"
    ''' <summary>
    ''' Finishes an enrollment started by OnlineEnroll on the CZ terminal with id DeviceID. On
    ''' success, it finds the employee by enroll number and writes their name, decrypted password,
    ''' mapped privilege and enabled True to the terminal. It then reads finger indexes 0 to 9 back
    ''' and saves each template found through AddNewTemplate. It ends by refreshing the terminal,
    ''' closing DialogOnlineEnroll, re-enabling the device and refreshing the employee dialog's
    ''' template list.
    ''' </summary>
    Public Sub AxCZKEM_OnEnrollFingerEx(ByVal DeviceID As Integer, ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        ' Only 0 takes the save path. Any other ActionResult just closes the enrollment dialog, so
        ' nothing is read from the terminal or stored.
        If ActionResult = 0 Then
            'ONLINE REAL FINGER DATA
            Dim axCZ As New zkemkeeper.CZKEM
            Try
                ' Fills the module fields from the device id, so after this callback DeviceSN and
                ' DeviceVer describe the enrolling terminal.
                DeviceVer = GetDiviceVer(DeviceID)
                DeviceSN = GetDiviceSN(DeviceID)
                axCZ = GetFpControl_CZ(DeviceID)
                ' The device stays disabled until the EnableDevice(True) call after RefreshData,
                ' or the one in the outer Catch if any step throws.
                axCZ.EnableDevice(DeviceSN, False) 'disable the device

                ' Reloads every row of ALL_Employee on each callback before searching, so an
                ' employee added since the last enrollment is found.
                QuerySelectCommand.GetTable("*", "ALL_Employee", "", On_DTEmployee, On_DTEmployeeFlag)
                axCZ.ReadAllUserID(DeviceSN)

                For Each row_Emp As DataRow In On_DTEmployee.Rows
                    ' Only the first employee with this Emp_McId is handled, because the Exit For
                    ' below ends the search. A non-numeric EnrollNumber makes CInt throw into the
                    ' outer Catch, which re-enables the device.
                    If row_Emp.Item("Emp_McId") = CInt(EnrollNumber) Then

                        Dim intTempIndexOf As Integer = 0

                        ' The name becomes an integer array, and exactly entries 0 to 29 are
                        ' turned into characters with ChrW and concatenated. getAscArr must
                        ' therefore return at least 30 entries, or the indexing throws into the
                        ' Catch.
                        Dim arrByUserName As Integer() = ANSIEncoding.getAscArr(row_Emp.Item("Emp_ShowName"), 30)
                        ' The branch is chosen by comparing GetDiviceVer's result with "TFT". The
                        ' other methods in this module ask the control itself through
                        ' IsTFTMachine.
                        If DeviceVer = "TFT" Then
                            ' Besides the name, this call writes the employee's password and
                            ' privilege, and enabled True, for the user on the terminal.
                            axCZ.SSR_SetUserInfo(DeviceSN, EnrollNumber, ChrW(arrByUserName(0)) & ChrW(arrByUserName(1)) & ChrW(arrByUserName(2)) & ChrW(arrByUserName(3)) & ChrW(arrByUserName(4)) & _
                                                                         ChrW(arrByUserName(5)) & ChrW(arrByUserName(6)) & ChrW(arrByUserName(7)) & ChrW(arrByUserName(8)) & ChrW(arrByUserName(9)) & _
                                                                         ChrW(arrByUserName(10)) & ChrW(arrByUserName(11)) & ChrW(arrByUserName(12)) & ChrW(arrByUserName(13)) & ChrW(arrByUserName(14)) & _
                                                                         ChrW(arrByUserName(15)) & ChrW(arrByUserName(16)) & ChrW(arrByUserName(17)) & ChrW(arrByUserName(18)) & ChrW(arrByUserName(19)) & _
                                                                         ChrW(arrByUserName(20)) & ChrW(arrByUserName(21)) & ChrW(arrByUserName(22)) & ChrW(arrByUserName(23)) & ChrW(arrByUserName(24)) & _
                                                                         ChrW(arrByUserName(25)) & ChrW(arrByUserName(26)) & ChrW(arrByUserName(27)) & ChrW(arrByUserName(28)) & ChrW(arrByUserName(29)), SytaToCrypt.StringCrypt.RDeCrypt(row_Emp.Item("Emp_Password")), PrivDB2Device("CZ", row_Emp.Item("Emp_privilege")), True)

                            ' Tries every finger index from 0 to 9, not only the enrolled
                            ' FingerIndex, so all templates the terminal holds for this user are
                            ' copied to the database on each successful enrollment.
                            For intTempIndexOf = 0 To 9

                                Dim enrollData As String
                                Dim RetRawDataByte As Byte()
                                Dim UBytesRet, UByteNumber, UbiUserID As Integer
                                Dim iFlag As String

                                If intTempIndexOf < 10 Then
                                    enrollData = Nothing
                                    UBytesRet = 0
                                    UByteNumber = 0
                                    UbiUserID = 0
                                    iFlag = ""

                                    ' A False return means the terminal has no template at this
                                    ' index, and the index is skipped without error.
                                    If axCZ.SSR_GetUserTmpStr(DeviceSN, EnrollNumber, intTempIndexOf, enrollData, UBytesRet) Then

                                        ' The terminal returns the template as a hex string, which
                                        ' HexEncoding turns into bytes. UByteNumber is passed as
                                        ' the second argument, and UBytesRet is then taken from
                                        ' GetByteCount.
                                        RetRawDataByte = HexEncoding.GetBytes(enrollData, UByteNumber)

                                        UBytesRet = HexEncoding.GetByteCount(enrollData)

                                        ' ReDim takes an upper bound, so a count of 4 gives five
                                        ' elements, indexes 0 to 4. Preserve keeps the decoded
                                        ' bytes and zero-fills any new slot.
                                        ReDim Preserve RetRawDataByte(UBytesRet)

                                        ' Stores the template for the employee's Emp_ID with the
                                        ' finger index and the type tag "FpCZ". The TFT path
                                        ' passes the fixed values 0 and "-1" where the other path
                                        ' passes the values returned by the device.
                                        AddNewTemplate(row_Emp.Item("Emp_ID"), RetRawDataByte, intTempIndexOf, "FpCZ", 0, "-1")

                                    End If
                                End If
                            Next

                        Else
                            ' On this path only entries 0 to 7 of the 30-entry array are used, so
                            ' the name sent to the terminal is cut to eight characters.
                            axCZ.SetUserInfo(DeviceSN, EnrollNumber, ChrW(arrByUserName(0)) & ChrW(arrByUserName(1)) & ChrW(arrByUserName(2)) & ChrW(arrByUserName(3)) & ChrW(arrByUserName(4)) & _
                                                                     ChrW(arrByUserName(5)) & ChrW(arrByUserName(6)) & ChrW(arrByUserName(7)), SytaToCrypt.StringCrypt.RDeCrypt(row_Emp.Item("Emp_Password")), PrivDB2Device("CZ", row_Emp.Item("Emp_privilege")), True)

                            For intTempIndexOf = 0 To 9

                                Dim enrollData As String
                                Dim RetRawDataByte As Byte()
                                Dim UBytesRet, UByteNumber, UbiUserID As Integer
                                Dim iFlag As String

                                If intTempIndexOf < 10 Then

                                    enrollData = Nothing
                                    UBytesRet = 0
                                    UByteNumber = 0
                                    UbiUserID = 0
                                    iFlag = "0"

                                    ' This older call takes the numeric enroll number and the
                                    ' serial twice, and fills UbiUserID, enrollData and iFlag.
                                    ' iFlag starts as "0" here, where the TFT path starts it as
                                    ' "".
                                    If axCZ.GetEnrollDataStr(DeviceSN, CInt(EnrollNumber), DeviceSN, intTempIndexOf, UbiUserID, enrollData, iFlag) Then
                                        RetRawDataByte = HexEncoding.GetBytes(enrollData, UByteNumber)
                                        UBytesRet = HexEncoding.GetByteCount(enrollData)
                                        ReDim Preserve RetRawDataByte(UBytesRet)
                                        ' Keeps the user id and flag reported by the terminal with
                                        ' the template, so they can be stored with it.
                                        AddNewTemplate(row_Emp.Item("Emp_ID"), RetRawDataByte, intTempIndexOf, "FpCZ", UbiUserID, iFlag)
                                    End If
                                End If
                            Next

                        End If

                        ' Ends the employee search after the first match, so duplicate Emp_McId
                        ' rows are ignored.
                        Exit For

                    End If
                Next

                ' The order matters: RefreshData makes the terminal apply the new user data, and
                ' the dialog closes before the device is re-enabled. If Close throws, the Catch
                ' below still re-enables the device.
                axCZ.RefreshData(DeviceSN)

                DialogOnlineEnroll.Close()

                axCZ.EnableDevice(DeviceSN, True)

                Try
                    ' Has its own empty Catch, so a failure to refresh the employee dialog does
                    ' not reach the outer Catch or re-enable the device a second time.
                    DialogBoxEmployee.RefreshOnlineTemplate()

                Catch ex As Exception

                End Try

            Catch ex As Exception
                axCZ.EnableDevice(DeviceSN, True)
            End Try
        Else
            ' A failed or cancelled enrollment closes the dialog without disabling or re-enabling
            ' the terminal.
            DialogOnlineEnroll.Close()
        End If
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Adds one to DialogOnlineEnroll.IntVerify for each finger placed and shows the new count, so
    ''' the dialog reflects how many scans the terminal has taken. Errors, such as a closed dialog,
    ''' are swallowed.
    ''' </summary>
    Public Sub AxCZKEM_OnFinger()
        Try

            DialogOnlineEnroll.IntVerify = DialogOnlineEnroll.IntVerify + 1
            DialogOnlineEnroll.ShowNumber(DialogOnlineEnroll.IntVerify)

        Catch ex As Exception

        End Try
    End Sub

#Region "Export file Transaction data for all Device Online for ZK"


    '0
    Public Sub AxCZKEM0_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        ' Each of the 25 wrappers, from AxCZKEM0 to AxCZKEM24, receives the record without a
        ' device id and forwards it with the entry at index n of Var_Device.ArrControl_CZ as that
        ' id. A CZ control at an index above 24 would need another wrapper.
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(0), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '1
    Public Sub AxCZKEM1_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(1), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '2
    Public Sub AxCZKEM2_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(2), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '3
    Public Sub AxCZKEM3_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(3), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '4
    Public Sub AxCZKEM4_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(4), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '5
    Public Sub AxCZKEM5_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(5), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '6
    Public Sub AxCZKEM6_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(6), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '7
    Public Sub AxCZKEM7_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(7), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '8
    Public Sub AxCZKEM8_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(8), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '9
    Public Sub AxCZKEM9_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(9), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '10
    Public Sub AxCZKEM10_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(10), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '11
    Public Sub AxCZKEM11_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(11), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '12
    Public Sub AxCZKEM12_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(12), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '13
    Public Sub AxCZKEM13_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(13), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '14
    Public Sub AxCZKEM14_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(14), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '15
    Public Sub AxCZKEM15_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(15), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '16
    Public Sub AxCZKEM16_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(16), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '17
    Public Sub AxCZKEM17_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(17), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '18
    Public Sub AxCZKEM18_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(18), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '19
    Public Sub AxCZKEM19_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(19), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '20
    Public Sub AxCZKEM20_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(20), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '21
    Public Sub AxCZKEM21_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(21), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '22
    Public Sub AxCZKEM22_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(22), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '23
    Public Sub AxCZKEM23_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(23), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub
    '24
    Public Sub AxCZKEM24_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, _
                                ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        AxCZKEM_OnAttTransactionEx(Var_Device.ArrControl_CZ(24), sEnrollNumber, iIsInValid, iAttState, iVerifyMethod, iYear, iMonth, iDay, iHour, iMinute, iSecond, iWorkCode)
    End Sub

#End Region

#Region "Export file data for all Device Online for ZK"

    '0
    Public Sub AxCZKEM0_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        ' Same scheme for enrollment results: 25 wrappers for indexes 0 to 24 supply the device id
        ' from Var_Device.ArrControl_CZ before calling AxCZKEM_OnEnrollFingerEx.
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(0), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '1
    Public Sub AxCZKEM1_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(1), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '2
    Public Sub AxCZKEM2_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(2), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '3
    Public Sub AxCZKEM3_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(3), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '4
    Public Sub AxCZKEM4_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(4), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '5
    Public Sub AxCZKEM5_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(5), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '6
    Public Sub AxCZKEM6_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(6), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '7
    Public Sub AxCZKEM7_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(7), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '8
    Public Sub AxCZKEM8_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(8), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '9
    Public Sub AxCZKEM9_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(9), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '10
    Public Sub AxCZKEM10_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(10), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '11
    Public Sub AxCZKEM11_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(11), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '12
    Public Sub AxCZKEM12_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(12), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '13
    Public Sub AxCZKEM13_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(13), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '14
    Public Sub AxCZKEM14_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(14), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '15
    Public Sub AxCZKEM15_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(15), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '16
    Public Sub AxCZKEM16_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(16), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '17
    Public Sub AxCZKEM17_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(17), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '18
    Public Sub AxCZKEM18_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(18), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '19
    Public Sub AxCZKEM19_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(19), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '20
    Public Sub AxCZKEM20_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(20), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '21
    Public Sub AxCZKEM21_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(21), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '22
    Public Sub AxCZKEM22_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(22), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '23
    Public Sub AxCZKEM23_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(23), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub
    '24
    Public Sub AxCZKEM24_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        AxCZKEM_OnEnrollFingerEx(Var_Device.ArrControl_CZ(24), EnrollNumber, FingerIndex, ActionResult, TemplateLength)
    End Sub

#End Region

#Region "Modify/update User for Online Device"

    ''' <summary>
    ''' Writes one user's password, along with name, privilege and enabled flag on CZ, to every
    ''' connected terminal. Each connected row is handled separately, and a failure on one device is
    ''' caught inside its branch so the loop moves on to the next row.
    ''' </summary>
    Public Sub OnlineModifyPassword(ByVal EnrollNo As Integer, ByVal EnrollName As String, ByVal EnrollPassword As Integer, ByVal EnrollPrivilege As Integer, ByVal EnrollEnable As Boolean)
        Try

            DeviceID = 0
            DeviceType = ""
            DeviceSN = 0
            ' Resets the shared device fields before the loop, then overwrites them per connected
            ' row. After the call they describe the last connected row.
            For Each mDev As DataGridViewRow In Var_DGVConnection.Rows
                If mDev.Cells("DeviceStatus").Value = LangText("Connected") Then
                    DeviceID = mDev.Cells("DeviceID").Value
                    DeviceType = mDev.Cells("DeviceFpType").Value
                    DeviceSN = mDev.Cells("DeviceSN").Value

                    Dim DeviceVer As String = GetDiviceVer(DeviceID)

                    Select Case DeviceType

                        Case "CB"
                            Dim axCB As New AxSB100PCLib.AxSB100PC
                            Try

                                axCB = GetFpControl_CB(DeviceID)
                                axCB.EnableDevice(DeviceSN, False) 'disable the device

                                ' Writes the password as enrollment data for the fixed index 10,
                                ' with the privilege mapped through PrivDB2Device and Nothing in
                                ' the sixth argument.
                                axCB.SetEnrollData(DeviceSN, EnrollNo, DeviceSN, 10, PrivDB2Device(DeviceType, EnrollPrivilege), Nothing, EnrollPassword)

                                axCB.EnableDevice(DeviceSN, True) 'enable the device

                            Catch ex As Exception
                                axCB.EnableDevice(DeviceSN, True) 'enable the device

                            End Try


                        Case "CZ"
                            Dim axCZ As New zkemkeeper.CZKEM

                            Try
                                axCZ = GetFpControl_CZ(DeviceID)
                                ' Disables the device before any user change and re-enables it
                                ' after RefreshData, or in the Catch if a call throws.
                                axCZ.EnableDevice(DeviceSN, False)

                                ' TFT terminals get up to 30 characters of name through
                                ' SSR_SetUserInfo, and other terminals eight through SetUserInfo.
                                ' Both get the same password, privilege and enable values.
                                If axCZ.IsTFTMachine(DeviceSN) Then
                                    Dim arrByUserName As Integer() = ANSIEncoding.getAscArr(EnrollName, 30)
                                    axCZ.SSR_SetUserInfo(DeviceSN, EnrollNo, ChrW(arrByUserName(0)) & ChrW(arrByUserName(1)) & ChrW(arrByUserName(2)) & ChrW(arrByUserName(3)) & ChrW(arrByUserName(4)) & _
                                                                                     ChrW(arrByUserName(5)) & ChrW(arrByUserName(6)) & ChrW(arrByUserName(7)) & ChrW(arrByUserName(8)) & ChrW(arrByUserName(9)) & _
                                                                                     ChrW(arrByUserName(10)) & ChrW(arrByUserName(11)) & ChrW(arrByUserName(12)) & ChrW(arrByUserName(13)) & ChrW(arrByUserName(14)) & _
                                                                                     ChrW(arrByUserName(15)) & ChrW(arrByUserName(16)) & ChrW(arrByUserName(17)) & ChrW(arrByUserName(18)) & ChrW(arrByUserName(19)) & _
                                                                                     ChrW(arrByUserName(20)) & ChrW(arrByUserName(21)) & ChrW(arrByUserName(22)) & ChrW(arrByUserName(23)) & ChrW(arrByUserName(24)) & _
                                                                                     ChrW(arrByUserName(25)) & ChrW(arrByUserName(26)) & ChrW(arrByUserName(27)) & ChrW(arrByUserName(28)) & ChrW(arrByUserName(29)), EnrollPassword, PrivDB2Device(DeviceType, EnrollPrivilege), EnrollEnable)
                                Else
                                    Dim arrByUserNameSmall As Integer() = ANSIEncoding.getAscArr(EnrollName, 8)
                                    axCZ.SetUserInfo(DeviceSN, EnrollNo, ChrW(arrByUserNameSmall(0)) & ChrW(arrByUserNameSmall(1)) & ChrW(arrByUserNameSmall(2)) & ChrW(arrByUserNameSmall(3)) & ChrW(arrByUserNameSmall(4)) & _
                                                                             ChrW(arrByUserNameSmall(5)) & ChrW(arrByUserNameSmall(6)) & ChrW(arrByUserNameSmall(7)), EnrollPassword, PrivDB2Device(DeviceType, EnrollPrivilege), EnrollEnable)
                                End If

                                ' Makes the terminal reload its data so the changed user record
                                ' applies before the device is re-enabled.
                                axCZ.RefreshData(DeviceSN)
                                axCZ.EnableDevice(DeviceSN, True)

                            Catch ex As Exception
                                axCZ.EnableDevice(DeviceSN, True)

                            End Try


                        Case "FK"
                            Dim axFK As New AxFKAttendLib.AxFKAttend
                            Try

                                axFK = GetFpControl_FK(DeviceID)
                                axFK.EnableDevice(0)
                                axFK.EnableDevice(1)
                            Catch ex As Exception

                                axFK.EnableDevice(1)
                            End Try


                    End Select

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same flow as OnlineModifyPassword, with one difference: for FK devices the privilege and
    ''' password are written with PutEnrollData. The CB and CZ calls are the same as in the password
    ''' routine.
    ''' </summary>
    Public Sub OnlineModifyPrivilege(ByVal EnrollNo As Integer, ByVal EnrollName As String, ByVal EnrollPassword As Integer, ByVal EnrollPrivilege As Integer, ByVal EnrollEnable As Boolean)
        Try

            DeviceID = 0
            DeviceType = ""
            DeviceSN = 0
            For Each mDev As DataGridViewRow In Var_DGVConnection.Rows
                If mDev.Cells("DeviceStatus").Value = LangText("Connected") Then
                    DeviceID = mDev.Cells("DeviceID").Value
                    DeviceType = mDev.Cells("DeviceFpType").Value
                    DeviceSN = mDev.Cells("DeviceSN").Value

                    Dim DeviceVer As String = GetDiviceVer(DeviceID)

                    Select Case DeviceType

                        Case "CB"
                            Dim axCB As New AxSB100PCLib.AxSB100PC
                            Try

                                axCB = GetFpControl_CB(DeviceID)
                                axCB.EnableDevice(DeviceSN, False) 'disable the device

                                axCB.SetEnrollData(DeviceSN, EnrollNo, DeviceSN, 10, PrivDB2Device(DeviceType, EnrollPrivilege), Nothing, EnrollPassword)

                                axCB.EnableDevice(DeviceSN, True) 'enable the device

                            Catch ex As Exception
                                axCB.EnableDevice(DeviceSN, True) 'enable the device

                            End Try


                        Case "CZ"
                            Dim axCZ As New zkemkeeper.CZKEM

                            Try
                                axCZ = GetFpControl_CZ(DeviceID)
                                axCZ.EnableDevice(DeviceSN, False)

                                If axCZ.IsTFTMachine(DeviceSN) Then
                                    Dim arrByUserName As Integer() = ANSIEncoding.getAscArr(EnrollName, 30)
                                    axCZ.SSR_SetUserInfo(DeviceSN, EnrollNo, ChrW(arrByUserName(0)) & ChrW(arrByUserName(1)) & ChrW(arrByUserName(2)) & ChrW(arrByUserName(3)) & ChrW(arrByUserName(4)) & _
                                                                                     ChrW(arrByUserName(5)) & ChrW(arrByUserName(6)) & ChrW(arrByUserName(7)) & ChrW(arrByUserName(8)) & ChrW(arrByUserName(9)) & _
                                                                                     ChrW(arrByUserName(10)) & ChrW(arrByUserName(11)) & ChrW(arrByUserName(12)) & ChrW(arrByUserName(13)) & ChrW(arrByUserName(14)) & _
                                                                                     ChrW(arrByUserName(15)) & ChrW(arrByUserName(16)) & ChrW(arrByUserName(17)) & ChrW(arrByUserName(18)) & ChrW(arrByUserName(19)) & _
                                                                                     ChrW(arrByUserName(20)) & ChrW(arrByUserName(21)) & ChrW(arrByUserName(22)) & ChrW(arrByUserName(23)) & ChrW(arrByUserName(24)) & _
                                                                                     ChrW(arrByUserName(25)) & ChrW(arrByUserName(26)) & ChrW(arrByUserName(27)) & ChrW(arrByUserName(28)) & ChrW(arrByUserName(29)), EnrollPassword, PrivDB2Device(DeviceType, EnrollPrivilege), EnrollEnable)
                                Else
                                    Dim arrByUserNameSmall As Integer() = ANSIEncoding.getAscArr(EnrollName, 8)
                                    axCZ.SetUserInfo(DeviceSN, EnrollNo, ChrW(arrByUserNameSmall(0)) & ChrW(arrByUserNameSmall(1)) & ChrW(arrByUserNameSmall(2)) & ChrW(arrByUserNameSmall(3)) & ChrW(arrByUserNameSmall(4)) & _
                                                                             ChrW(arrByUserNameSmall(5)) & ChrW(arrByUserNameSmall(6)) & ChrW(arrByUserNameSmall(7)), EnrollPassword, PrivDB2Device(DeviceType, EnrollPrivilege), EnrollEnable)
                                End If
                                axCZ.RefreshData(DeviceSN)
                                axCZ.EnableDevice(DeviceSN, True)

                            Catch ex As Exception
                                axCZ.EnableDevice(DeviceSN, True)

                            End Try


                        Case "FK"
                            Dim axFK As New AxFKAttendLib.AxFKAttend
                            Try

                                axFK = GetFpControl_FK(DeviceID)
                                axFK.EnableDevice(0)
                                ' Writes index 10 with the mapped privilege, 0 in the fourth
                                ' argument and the password, between EnableDevice(0) and
                                ' EnableDevice(1).
                                axFK.PutEnrollData(EnrollNo, 10, PrivDB2Device(DeviceType, EnrollPrivilege), 0, EnrollPassword)
                                axFK.EnableDevice(1)
                            Catch ex As Exception

                                axFK.EnableDevice(1)
                            End Try


                    End Select

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Follows the password and privilege routines, and also sets the card number.
    ''' </summary>
    Public Sub OnlineModifyCardRFID(ByVal EnrollNo As Integer, ByVal EnrollName As String, ByVal EnrollCard As String, ByVal EnrollPassword As Integer, ByVal EnrollPrivilege As Integer, ByVal EnrollEnable As Boolean)
        ' Unlike the password and privilege routines, this one never calls GetDiviceVer, so the
        ' shared DeviceVer keeps whatever value it had.
        Try
            DeviceID = 0
            DeviceType = ""
            DeviceSN = 0
            For Each mDev As DataGridViewRow In Var_DGVConnection.Rows
                If mDev.Cells("DeviceStatus").Value = LangText("Connected") Then
                    DeviceID = mDev.Cells("DeviceID").Value
                    DeviceType = mDev.Cells("DeviceFpType").Value
                    DeviceSN = mDev.Cells("DeviceSN").Value

                    Select Case DeviceType

                        Case "CB"
                            Dim axCB As New AxSB100PCLib.AxSB100PC
                            Try

                                axCB = GetFpControl_CB(DeviceID)
                                axCB.EnableDevice(DeviceSN, False) 'disable the device
                                ' The card goes in with index 11 where the password routines use
                                ' 10, and with the card string in place of the password.
                                axCB.SetEnrollData(DeviceSN, EnrollNo, DeviceSN, 11, PrivDB2Device(DeviceType, EnrollPrivilege), Nothing, EnrollCard)
                                axCB.EnableDevice(DeviceSN, True) 'enable the device

                            Catch ex As Exception
                                axCB.EnableDevice(DeviceSN, True) 'enable the device

                            End Try


                        Case "CZ"
                            Dim axCZ As New zkemkeeper.CZKEM
                            axCZ.EnableDevice(DeviceSN, False) 'disable the device

                            Try
                                axCZ = GetFpControl_CZ(DeviceID)
                                ' The card number is set on the control before the user-info call
                                ' that follows, so that call writes it together with the name,
                                ' password, privilege and enable flag.
                                axCZ.SetStrCardNumber(EnrollCard)

                                If axCZ.IsTFTMachine(DeviceSN) Then
                                    Dim arrByUserName As Integer() = ANSIEncoding.getAscArr(EnrollName, 30)
                                    axCZ.SSR_SetUserInfo(DeviceSN, EnrollNo, ChrW(arrByUserName(0)) & ChrW(arrByUserName(1)) & ChrW(arrByUserName(2)) & ChrW(arrByUserName(3)) & ChrW(arrByUserName(4)) & _
                                                                                     ChrW(arrByUserName(5)) & ChrW(arrByUserName(6)) & ChrW(arrByUserName(7)) & ChrW(arrByUserName(8)) & ChrW(arrByUserName(9)) & _
                                                                                     ChrW(arrByUserName(10)) & ChrW(arrByUserName(11)) & ChrW(arrByUserName(12)) & ChrW(arrByUserName(13)) & ChrW(arrByUserName(14)) & _
                                                                                     ChrW(arrByUserName(15)) & ChrW(arrByUserName(16)) & ChrW(arrByUserName(17)) & ChrW(arrByUserName(18)) & ChrW(arrByUserName(19)) & _
                                                                                     ChrW(arrByUserName(20)) & ChrW(arrByUserName(21)) & ChrW(arrByUserName(22)) & ChrW(arrByUserName(23)) & ChrW(arrByUserName(24)) & _
                                                                                     ChrW(arrByUserName(25)) & ChrW(arrByUserName(26)) & ChrW(arrByUserName(27)) & ChrW(arrByUserName(28)) & ChrW(arrByUserName(29)), EnrollPassword, PrivDB2Device(DeviceType, EnrollPrivilege), EnrollEnable)
                                Else
                                    Dim arrByUserNameSmall As Integer() = ANSIEncoding.getAscArr(EnrollName, 8)
                                    axCZ.SetUserInfo(DeviceSN, EnrollNo, ChrW(arrByUserNameSmall(0)) & ChrW(arrByUserNameSmall(1)) & ChrW(arrByUserNameSmall(2)) & ChrW(arrByUserNameSmall(3)) & ChrW(arrByUserNameSmall(4)) & _
                                                                             ChrW(arrByUserNameSmall(5)) & ChrW(arrByUserNameSmall(6)) & ChrW(arrByUserNameSmall(7)), EnrollPassword, PrivDB2Device(DeviceType, EnrollPrivilege), EnrollEnable)
                                End If

                                axCZ.RefreshData(DeviceSN)
                                axCZ.EnableDevice(DeviceSN, True)

                            Catch ex As Exception
                                axCZ.EnableDevice(DeviceSN, True)

                            End Try


                        Case "FK"
                            Dim axFK As New AxFKAttendLib.AxFKAttend
                            Try

                                axFK = GetFpControl_FK(DeviceID)
                                axFK.EnableDevice(0)
                                ' FK takes the card string with index 11 and the mapped privilege,
                                ' between EnableDevice(0) and EnableDevice(1).
                                axFK.PutEnrollData(EnrollNo, 11, PrivDB2Device(DeviceType, EnrollPrivilege), 0, EnrollCard)
                                axFK.EnableDevice(1)
                            Catch ex As Exception

                                axFK.EnableDevice(1)
                            End Try

                    End Select

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables one enroll number on every connected terminal by calling each control's
    ''' EnableUser for indexes 0 to 11 in turn. The CB and FK branches convert the flag with CInt,
    ''' where VB gives -1 for True and 0 for False. The CZ branch passes the Boolean itself.
    ''' </summary>
    Public Sub OnlineEnableUser(ByVal EnrollNo As Integer, ByVal EnrollEnable As Boolean)
        Try

            DeviceID = 0
            DeviceType = ""
            DeviceSN = 0
            For Each mDev As DataGridViewRow In Var_DGVConnection.Rows
                If mDev.Cells("DeviceStatus").Value = LangText("Connected") Then
                    DeviceID = mDev.Cells("DeviceID").Value
                    DeviceType = mDev.Cells("DeviceFpType").Value
                    DeviceSN = mDev.Cells("DeviceSN").Value

                    Select Case DeviceType

                        Case "CB"
                            Dim axCB As New AxSB100PCLib.AxSB100PC
                            Try

                                axCB = GetFpControl_CB(DeviceID)
                                axCB.EnableDevice(DeviceSN, False) 'disable the device
                                ' Twelve calls, one per index from 0 to 11, each with the serial
                                ' in two argument positions and the converted flag: -1 to enable,
                                ' 0 to disable.
                                For i As Integer = 0 To 11
                                    axCB.EnableUser(DeviceSN, EnrollNo, DeviceSN, i, CInt(EnrollEnable))
                                Next
                                axCB.EnableDevice(DeviceSN, True) 'enable the device

                            Catch ex As Exception
                                axCB.EnableDevice(DeviceSN, True) 'enable the device

                            End Try


                        Case "CZ"
                            Dim axCZ As New zkemkeeper.CZKEM
                            axCZ.EnableDevice(DeviceSN, False) 'disable the device

                            Try
                                axCZ = GetFpControl_CZ(DeviceID)
                                ' Same twelve indexes; RefreshData after the loop makes the
                                ' terminal apply all the changes before it is re-enabled.
                                For i As Integer = 0 To 11
                                    axCZ.EnableUser(DeviceSN, EnrollNo, DeviceSN, i, EnrollEnable)
                                Next
                                axCZ.RefreshData(DeviceSN)
                                axCZ.EnableDevice(DeviceSN, True)

                            Catch ex As Exception
                                axCZ.EnableDevice(DeviceSN, True)

                            End Try


                        Case "FK"
                            Dim axFK As New AxFKAttendLib.AxFKAttend
                            Try

                                axFK = GetFpControl_FK(DeviceID)
                                axFK.EnableDevice(0)
                                ' The FK call takes only the enroll number, index and converted
                                ' flag, and runs between EnableDevice(0) and EnableDevice(1).
                                For i As Integer = 0 To 11
                                    axFK.EnableUser(EnrollNo, i, CInt(EnrollEnable))
                                Next
                                axFK.EnableDevice(1)
                            Catch ex As Exception

                                axFK.EnableDevice(1)
                            End Try


                    End Select

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Module
End Namespace
