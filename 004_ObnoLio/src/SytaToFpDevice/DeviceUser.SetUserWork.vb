' Sends employee records ticked in a grid from the database to a fingerprint device on a
' BackgroundWorker thread, for one of three device families picked by a type code ("CB", "CZ" or
' "FK"). Each ticked grid row is matched to employee rows by machine ID. The branch for that
' family then sends name, privilege, password, card and, when asked, stored templates, either
' through the device's control object or by building user.dat and template.dat byte images for a
' USB drive. Templates come from a second table sorted by employee ID, so each template scan can
' stop early. Progress goes through module-level counters, and FK devices get one save or file
' write after the loop.
Namespace SytaToFpDevice
  Partial Module DeviceUser
#Region "Function_Version11_2011/07/10"
    ''' <summary>
    ''' Reads its inputs from the Object array given to RunWorkerAsync: slot 0 the device control, 1
    ''' the value passed to GetDiviceVer, 2 the machine address, 4 the type code, 5 the connection
    ''' way, 6 whether templates are sent, 7 the grid and 8 the USB output path prefix. Exceptions
    ''' not swallowed by the inner Try blocks are rethrown at the end, so the BackgroundWorker hands
    ''' them to its completion handler.
    ''' </summary>
    Private Sub bwSetUser_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwSetUser.DoWork

      Dim myargs() As Object = CType(e.Argument, Object())
      ' Type picks the device family and Way the connection. Both are compared with fixed strings
      ' below, so any other value falls through every Select Case without sending anything.
      Dim Type As String = myargs(4)
      Dim Way As String = myargs(5)
      Dim IMAddress As Integer = CType(myargs(2), Integer)
      Dim Pic As Boolean = CType(myargs(6), Boolean)
      Dim Dgv As DataGridView = CType(myargs(7), DataGridView)
      Dim USBAdr As String = myargs(8)

      ' Only the CZ plain "USB Drive" branch reads this: "TFT" selects the 72-byte user record,
      ' and any other value selects the 28-byte record.
      Dim My_FpVer As String = DeviceFunction.GetDiviceVer(CType(myargs(1), Integer))

      Dim TblUser As DataTable = Nothing
      Dim TblExist As DataTable = Nothing
      Dim User As Boolean = False
      Dim Tmp As Boolean = False
      Dim bleEmp As Boolean = False

      Dim Machineflag As Integer = 0
      Dim Machinever As Integer = 0
      Dim BackupNo As Integer
      Dim bytebuffer() As Byte
      Dim bytebuffer2(354) As Long
      Dim idxH As Integer = 0
      Dim idLow As Integer = 0
      Dim idHigh As Integer = 0
      Dim idxL As Integer = 0
      Dim bufferL As Integer = 0
      Dim bufferH As Integer = 0
      Dim FingerNo As Integer = 0
      Dim PacketIndex As Integer = 0
      Dim Padding As Integer = 0

      ' BDL is the running length of tempB, the template.dat image, and grows by 608 per template
      ' slot. baNo marks where the current slot starts. Both carry over from user to user.
      Dim BDL As Integer = 0
      Dim BDH As Integer = 0
      Dim baNo As Integer = 0
      Dim tempB() As Byte = Nothing

      ' datapos is the running length of HBuff, the user.dat image, and HEc is where the current
      ' user's record starts. They persist across users, so records are appended one after
      ' another.
      Dim datapos As Integer = 0
      Dim HEc As Integer = 0
      Dim HBuffUB As Integer = 0
      Dim HBuff() As Byte = Nothing

      Dim CodeByte As Integer
      Dim Code_Sub4Byte(1) As Byte
      Dim NameChars(7) As Char
      Dim TzNumber As Integer
      Dim Code_hiSub4Byte(1) As Byte
      Dim PinCode As Integer
      Dim PinByte(3) As Byte
      Dim CHBuff(23) As Char
      Dim PasswdChars(4) As Char
      Dim intCardNo As Integer
      Dim byteCardNo(4) As Byte
      Dim Passwd As String
      Dim NamePart As String

      ' FK is assigned only inside the per-user FK branch and is used again after the loop to save
      ' or write out the data.
      Dim FK As AxFKAttendLib.AxFKAttend = Nothing
      ' fnam keeps the last path built, and the FK USB write after the loop reuses it.
      Dim fnam As String = ""

      Dim Imid As Integer = IMAddress
      ' Template rows are matched on this value, so only templates of this device's kind are sent.
      Dim FpType As String = DeviceInfo.ReadFpType(Type)

      ' Loads every employee; each ticked grid row is later matched against this whole table by
      ' Emp_McId.
      SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "", TblUser, bleEmp)
      ' The ascending order on ObjEmp_Emp_ID is required: every template scan below stops as soon
      ' as it meets a row whose employee ID is higher than the one being sent.
      SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeTemp", "ORDER BY ObjEmp_Emp_ID ASC", TblExist, Tmp)

      ' Module-level progress counters are reset here. SetMaxValue becomes the number of ticked
      ' rows and SetNowValue rises by one per employee sent.
      SetMaxValue = 0
      SetNowValue = 0

      Try

        For Each r As DataGridViewRow In Dgv.Rows
          If r.Cells("PcUserTick").Value = True Then
            SetMaxValue += 1
          End If
        Next

        ' Only CZ has per-run preparation. For the plain "USB Drive" way, the old user.dat and
        ' template.dat under Var_Grobal.NowIPAddress are deleted, and the exception for a missing
        ' file is ignored. The 5Code and 9Code ways, CB and FK do nothing here.
        Select Case Type

          Case "CB"


          Case "CZ"

            If Way = "USB Drive" Then

              Try
                fnam = Var_Grobal.NowIPAddress & "user.dat"
                Kill(fnam)
                fnam = Var_Grobal.NowIPAddress & "template.dat"
                Kill(fnam)
              Catch ex As Exception

              End Try

            End If

          Case "FK"

        End Select

        ' For each ticked row, every employee whose Emp_McId equals the row's machine serial is
        ' sent. If several match, each is sent and each advances progress.
        For Each gr As DataGridViewRow In Dgv.Rows
          If gr.Cells("PcUserTick").Value = True Then

            Dim McSN As String = gr.Cells("PcUserMcSN").Value

            For Each Ds As DataRow In TblUser.Rows
              If McSN = Ds.Item("Emp_McId") Then
                Dim UserName As String
                Dim UserID As Integer
                Dim privGrp As Integer
                Dim UPas As String
                Dim Card As Integer
                Dim Grp As Integer
                Dim Timez As String
                Dim Pin2 As Integer
                User = True
                UserName = Ds.Item("Emp_ShowName")
                UserID = Ds.Item("Emp_McId")
                ' Privilege is mapped from the database value to this device type's own numbering.
                privGrp = Module_Privilege.PrivDB2Device(Type, Ds.Item("Emp_privilege"))
                ' The stored password is decrypted before it is sent.
                UPas = SytaToCrypt.StringCrypt.RDeCrypt(Ds.Item("Emp_Password"))
                ' A numeric password is written only when it is above zero, and any other non-empty
                ' password as it is (the CB and CZ layouts).
                Dim PasswordWritten As Boolean = UPas <> "" AndAlso (Not IsNumeric(UPas) OrElse UPas > 0)
                Card = Ds.Item("Emp_CardID")
                Grp = Ds.Item("Emp_Group")
                Timez = Ds.Item("Emp_TimeZone")
                Pin2 = Ds.Item("Emp_Pin2")

                Select Case Type
                  Case "CB"

                    Dim VarName As Object
                    Dim SB100 As AxSB100PCLib.AxSB100PC = Nothing
                    Try

                      ' The device control arrives as myargs(0) and is cast to the type this
                      ' branch expects.
                      SB100 = CType(myargs(0), AxSB100PCLib.AxSB100PC)

                      ' GetModel fills Machineflag, which SetUserName takes as its first argument.
                      SB100.GetModel(Imid, Machineflag, Machinever)

                      ' CB handles only the TCP/IP and serial ways. Any other way sends nothing,
                      ' though progress still advances.
                      Select Case Way
                        Case "TCP/IP", "RS232/RS485"

                          VarName = New System.Runtime.InteropServices.VariantWrapper(UserName)
                          SB100.SetUserName(Machineflag, IMAddress, UserID, IMAddress, VarName)

                          If Pic = True Then

                            ' Template rows for this employee and device kind are sent. BackupNo
                            ' below 10 is a finger slot, while slot 10 is used for the password
                            ' below.
                            For Each DB As DataRow In TblExist.Rows

                              If DB.Item("ObjEmp_Emp_ID") = Ds.Item("Emp_ID") And DB.Item("ObjEmp_Type") = FpType Then

                                ' BackupNo is shared with the other branches and is overwritten
                                ' for each template row.
                                BackupNo = DB.Item("ObjEmp_BackupNo")

                                Try
                                  ' A row whose data cannot be read as a byte array leaves
                                  ' bytebuffer Nothing instead of stopping the scan.
                                  bytebuffer = DB.Item("ObjEmp_Data")
                                Catch ex As Exception
                                  bytebuffer = Nothing
                                End Try

                                Dim bytebuffer3(354) As Long

                                If BackupNo < 10 Then

                                  Dim _ftmprVB As Object = Nothing
                                  Dim ftmprVB As Object = Nothing
                                  Dim K As Integer = 0

                                  Dim fpVar As Object = Nothing

                                  bytebuffer2 = bytebuffer3

                                  Try

                                    ' The raw bytes are turned back into an object and wrapped in
                                    ' a VariantWrapper, so the COM method receives it as a variant
                                    ' by reference.
                                    _ftmprVB = ConvertDataType.ObjectByteArrayConverter.ByteArrayToObject(bytebuffer)
                                    fpVar = New System.Runtime.InteropServices.VariantWrapper(_ftmprVB)

                                    ' A failed template is skipped silently and the scan moves on
                                    ' to the next row.
                                    SB100.SetEnrollData(Imid, UserID, Imid, BackupNo, privGrp, fpVar, UPas)

                                  Catch ex As Exception

                                  End Try

                                End If

                              ElseIf DB.Item("ObjEmp_Emp_ID") > Ds.Item("Emp_ID") Then
                                ' Because TblExist is sorted by employee ID, a higher ID means no
                                ' later row can belong to this employee.
                                Exit For
                              End If

                            Next

                            ' The password goes into slot 10 with an empty template argument.
                            If PasswordWritten Then
                              Dim ftmprVB As Object = Nothing
                              SB100.SetEnrollData(Imid, UserID, Imid, 10, privGrp, ftmprVB, UPas)
                            End If
                          End If


                          ' The name is set a second time after the enrollment calls, using Imid,
                          ' which holds the same value as IMAddress.
                          VarName = New System.Runtime.InteropServices.VariantWrapper(UserName)
                          SB100.SetUserName(Machineflag, Imid, UserID, Imid, VarName)


                      End Select

                    Catch ex As Exception

                    End Try

                  Case "CZ"

                    Dim zkemCZ As New zkemkeeper.CZKEM
                    Try
                      zkemCZ = CType(myargs(0), zkemkeeper.CZKEM)

                      Select Case Way
                        Case "TCP/IP", "RS232/RS485", "USB Cable"

                          Try

                            ' getAscArr gives 30 integer codes for the name. TFT models get all 30
                            ' joined back into a string, while other models take only the first 8.
                            Dim BName() As Integer = ConvertDataType.ANSIEncoding.getAscArr(UserName, 30)

                            ' TFT models use the SSR_ calls with a 30-character name; other models
                            ' use SetUserInfo and SetEnrollDataStr.
                            If zkemCZ.IsTFTMachine(Imid) Then

                              ' The name string is rebuilt from the 30 codes one ChrW at a time,
                              ' and password and privilege go in the same call.
                              zkemCZ.SSR_SetUserInfo(Imid, UserID, ChrW(BName(0)) & ChrW(BName(1)) & ChrW(BName(2)) & ChrW(BName(3)) & ChrW(BName(4)) & ChrW(BName(5)) & ChrW(BName(6)) & ChrW(BName(7)) & ChrW(BName(8)) & ChrW(BName(9)) & ChrW(BName(10)) & ChrW(BName(11)) & ChrW(BName(12)) & ChrW(BName(13)) & ChrW(BName(14)) & ChrW(BName(15)) & ChrW(BName(16)) & ChrW(BName(17)) & ChrW(BName(18)) & ChrW(BName(19)) & ChrW(BName(20)) & ChrW(BName(21)) & ChrW(BName(22)) & ChrW(BName(23)) & ChrW(BName(24)) & ChrW(BName(25)) & ChrW(BName(26)) & ChrW(BName(27)) & ChrW(BName(28)) & ChrW(BName(29)), UPas, privGrp, True)

                              If Pic = True Then

                                For Each DB As DataRow In TblExist.Rows

                                  If DB.Item("ObjEmp_Emp_ID") = Ds.Item("Emp_ID") And DB.Item("ObjEmp_Type") = FpType Then

                                    BackupNo = DB.Item("ObjEmp_BackupNo")

                                    Try
                                      bytebuffer = DB.Item("ObjEmp_Data")
                                    Catch ex As Exception
                                      bytebuffer = Nothing
                                    End Try

                                    Dim PFMP As String = Nothing
                                    If BackupNo < 10 Then
                                      ' HexEncoding turns the template bytes into a string. Only
                                      ' finger slots 0-9 are converted, so for other slots PFMP
                                      ' stays Nothing and no send happens.
                                      PFMP = ConvertDataType.HexEncoding.GetString(bytebuffer)
                                    End If

                                    Try
                                      If BackupNo < 10 Then

                                        Dim hexLen As Integer = PFMP.Length

                                        ' All but the last two characters are sent; for example, a
                                        ' 1024-character string goes out as its first 1022.
                                        zkemCZ.SSR_SetUserTmpStr(Imid, UserID, BackupNo, Mid(PFMP, 1, hexLen - 2))

                                      End If

                                    Catch ex As Exception

                                    End Try

                                  ElseIf DB.Item("ObjEmp_Emp_ID") > Ds.Item("Emp_ID") Then
                                    Exit For
                                  End If

                                Next
                              End If

                            Else

                              zkemCZ.SetUserInfo(Imid, UserID, ChrW(BName(0)) & ChrW(BName(1)) & ChrW(BName(2)) & ChrW(BName(3)) & ChrW(BName(4)) & ChrW(BName(5)) & ChrW(BName(6)) & ChrW(BName(7)), UPas, privGrp, True)

                              If Pic = True Then

                                For Each DB As DataRow In TblExist.Rows

                                  If DB.Item("ObjEmp_Emp_ID") = Ds.Item("Emp_ID") And DB.Item("ObjEmp_Type") = FpType Then

                                    BackupNo = DB.Item("ObjEmp_BackupNo")

                                    Try
                                      bytebuffer = DB.Item("ObjEmp_Data")
                                    Catch ex As Exception
                                      bytebuffer = Nothing
                                    End Try

                                    Dim PFMP As String = Nothing
                                    If BackupNo < 10 Then
                                      PFMP = ConvertDataType.HexEncoding.GetString(bytebuffer)
                                    End If

                                    Try
                                      If BackupNo < 10 Then
                                        ' Older models receive the full string together with
                                        ' privilege and password in one call.
                                        zkemCZ.SetEnrollDataStr(Imid, UserID, Imid, BackupNo, privGrp, PFMP, UPas)
                                      End If

                                    Catch ex As Exception

                                    End Try

                                  ElseIf DB.Item("ObjEmp_Emp_ID") > Ds.Item("Emp_ID") Then
                                    Exit For
                                  End If

                                Next

                              End If

                            End If

                            ' RefreshData is called once per user, after that user's info and
                            ' templates are written.
                            zkemCZ.RefreshData(Imid)

                          Catch ex As Exception
                          End Try


                        ' Both code variants build the 28-byte user record and 608-byte template
                        ' slots and differ only in where each ID goes. "9Code" puts Pin2 in the
                        ' 2-byte code field and UserID in the 4-byte PIN field; "5Code" does the
                        ' reverse.
                        Case "USB Drive(5Code)", "USB Drive(9Code)"

                          ' The time-zone text has its colons removed and is read as a number, so
                          ' "01:02" becomes 102 and is stored at offsets 22-23. A non-numeric
                          ' value throws into the CZ branch's Try.
                          TzNumber = CInt(Timez.Replace(":", ""))

                          ' Reserves the next 28 bytes. For the third user, HEc is 56 and HBuff
                          ' grows to 84 bytes (indices 0-83); Preserve keeps the earlier records.
                          HEc = datapos
                          datapos = datapos + 28
                          HBuffUB = datapos - 1
                          ReDim Preserve HBuff(HBuffUB)

                          ' NamePart only decides where the name ends; the bytes written come from
                          ' BName.
                          NamePart = Mid(UserName, 1, 8)

                          Dim BName() As Integer = ConvertDataType.ANSIEncoding.getAscArr(UserName, 8)

                          Passwd = ""
                          intCardNo = 0
                          PinCode = Pin2

                          If Way = "USB Drive(9Code)" Then
                            CodeByte = PinCode
                            PinCode = UserID
                          Else
                            CodeByte = UserID
                            PinCode = PinCode
                          End If

                          Code_Sub4Byte = BitConverter.GetBytes(CodeByte)
                          ' GetBytes yields 4 bytes, and trimming to 2 keeps the low 16 bits. For
                          ' example, 300 gives 44 and 1, low byte first on little-endian hardware.
                          ' Codes above 65535 lose their upper bits.
                          ReDim Preserve Code_Sub4Byte(1)
                          HBuff(HEc + 0) = Code_Sub4Byte(0)
                          HBuff(HEc + 1) = Code_Sub4Byte(1)
                          ' Convert.ToByte throws for a privilege outside 0-255.
                          HBuff(HEc + 2) = Convert.ToByte(privGrp)


                          ' The name fills offsets 8-15. Past the name's end, Mid returns an empty
                          ' string and CChar turns it into ChrW(0), so short names are
                          ' zero-padded.
                          For PS As Integer = 0 To 7
                            NameChars(PS) = CChar(Mid(NamePart, PS + 1, 1))

                            If NameChars(PS) = ChrW(0) Then
                              HBuff(HEc + PS + 8) = Convert.ToByte(CStr(0), 10)
                            Else
                              HBuff(HEc + PS + 8) = Convert.ToByte(ChrW(BName(PS)))
                            End If
                          Next

                          ' The group goes at offset 21 and must fit in one byte.
                          HBuff(HEc + 21) = Convert.ToByte(Grp)

                          Code_hiSub4Byte = BitConverter.GetBytes(TzNumber)
                          ReDim Preserve Code_hiSub4Byte(1)
                          HBuff(HEc + 22) = Code_hiSub4Byte(0)
                          HBuff(HEc + 23) = Code_hiSub4Byte(1)

                          ' The PIN keeps all four bytes, at offsets 24-27.
                          PinByte = BitConverter.GetBytes(PinCode)
                          ReDim Preserve PinByte(3)
                          HBuff(HEc + 24) = PinByte(0)
                          HBuff(HEc + 25) = PinByte(1)
                          HBuff(HEc + 26) = PinByte(2)
                          HBuff(HEc + 27) = PinByte(3)

                          '******Read User From DB****
                          If Pic = True Then

                            For Each DB As DataRow In TblExist.Rows

                              If DB.Item("ObjEmp_Emp_ID") = Ds.Item("Emp_ID") And DB.Item("ObjEmp_Type") = FpType Then

                                BackupNo = DB.Item("ObjEmp_BackupNo")


                                ' Only finger slots 0 through 9 get a 608-byte slot in tempB. BDL
                                ' carries on from earlier users, so all templates end up in one
                                ' image.
                                If BackupNo >= 0 And BackupNo <= 9 Then

                                  bytebuffer = DB.Item("ObjEmp_Data")

                                  Dim bytebuffer3(354) As Long

                                  baNo = BDL
                                  BDL = BDL + 608
                                  BDH = BDL - 1
                                  ReDim Preserve tempB(BDH)

                                  ' The header stores idxL, the template length minus one, as two
                                  ' bytes: a 500-byte template gives idxL 499, so low 243 and high
                                  ' 1.
                                  idxL = bytebuffer.Length - 1
                                  bufferL = idxL Mod 256
                                  bufferH = idxL \ 256


                                  ' The slot's ID follows the same rule as the record: Pin2 for
                                  ' 9Code, UserID otherwise.
                                  If Way = "USB Drive(9Code)" Then
                                    idxH = Pin2
                                  Else
                                    idxH = UserID
                                  End If


                                  ' The ID is split into low and high bytes, so 1000 gives 232 and
                                  ' 3. An ID of 65536 or more makes Convert.ToByte throw.
                                  idLow = idxH Mod 256
                                  idHigh = idxH \ 256

                                  FingerNo = BackupNo
                                  ' Each slot holds one packet, so the packet index is set to 1
                                  ' every time.
                                  PacketIndex = 1

                                  tempB(baNo + 0) = Convert.ToByte(bufferL)
                                  tempB(baNo + 1) = Convert.ToByte(bufferH)
                                  tempB(baNo + 2) = Convert.ToByte(idLow)
                                  tempB(baNo + 3) = Convert.ToByte(idHigh)
                                  tempB(baNo + 4) = Convert.ToByte(FingerNo)
                                  tempB(baNo + 5) = Convert.ToByte(PacketIndex)

                                  ' Copies the first idxL bytes of the template from offset 6
                                  ' onward, so the last stored byte is not copied. For 500 bytes
                                  ' this fills offsets 6-504.
                                  For idxDataB As Integer = 0 To idxL - 1

                                    tempB(baNo + 6 + idxDataB) = bytebuffer(idxDataB)

                                  Next

                                  ' The rest of the slot is zeroed: 608 - 499 - 6 = 103 bytes at
                                  ' offsets 505-607. Templates of up to 603 bytes fit the slot.
                                  Padding = 608 - idxL - 6
                                  For i2 As Integer = 0 To Padding - 1

                                    tempB(baNo + 6 + idxL + i2) = 0

                                  Next

                                End If
                              ElseIf DB.Item("ObjEmp_Emp_ID") > Ds.Item("Emp_ID") Then
                                Exit For
                              End If

                            Next

                            ' Password and card reach the record only when Pic is set, because
                            ' these assignments sit inside the Pic block. Otherwise they stay
                            ' empty and zero.
                            If PasswordWritten Then
                              Passwd = UPas
                            End If

                            If Card > 0 Then
                              intCardNo = Card
                            End If

                          End If

                          ' Password characters fill offsets 3-7, five at most, and are
                          ' zero-padded the same way as the name. Each character code must fit in
                          ' a byte.
                          For PS As Integer = 0 To 4

                            PasswdChars(PS) = CChar(Mid(Passwd, PS + 1, 1))


                            If PasswdChars(PS) = ChrW(0) Then
                              HBuff(HEc + PS + 3) = Convert.ToByte(CStr(0), 10)
                            Else
                              HBuff(HEc + PS + 3) = Convert.ToByte(PasswdChars(PS))
                            End If

                          Next

                          ' Growing the array to 5 bytes adds a zero high byte, so the card takes
                          ' offsets 16-20; 123456 is written as 64, 226, 1, 0, 0.
                          byteCardNo = BitConverter.GetBytes(intCardNo)
                          ReDim Preserve byteCardNo(4)

                          HBuff(HEc + 16) = byteCardNo(0)
                          HBuff(HEc + 17) = byteCardNo(1)
                          HBuff(HEc + 18) = byteCardNo(2)
                          HBuff(HEc + 19) = byteCardNo(3)
                          HBuff(HEc + 20) = byteCardNo(4)

                          Try
                            Dim USBfnam As String
                            USBfnam = USBAdr & "user.dat"
                            ' The whole buffer, with every record built so far, is rewritten after
                            ' each user, so after the last user the file holds all records. A
                            ' failed write is ignored.
                            My.Computer.FileSystem.WriteAllBytes(USBfnam, HBuff, False)
                          Catch ex As Exception

                          End Try

                          If Pic = True Then
                            Try
                              Dim USBfnam As String
                              USBfnam = USBAdr & "template.dat"

                              ' The template image is likewise rewritten in full after each user.
                              My.Computer.FileSystem.WriteAllBytes(USBfnam, tempB, False)
                            Catch ex As Exception

                            End Try
                          End If

                        Case "USB Drive"

                          If My_FpVer = "TFT" Then

                            TzNumber = CInt(Timez.Replace(":", ""))
                            ' Each user gets a 72-byte record: offsets 0-1 code, 2 privilege, 3-10
                            ' password, 11-34 name, 35-38 card, 39 group, 40-47 time zone and
                            ' 48-71 user ID as text.
                            HEc = datapos
                            datapos = datapos + 72
                            HBuffUB = datapos - 1
                            ReDim Preserve HBuff(HBuffUB)

                            NamePart = Mid(UserName, 1, 24)
                            Passwd = ""
                            intCardNo = 0
                            PinCode = Pin2
                            ' In this layout the 2-byte code field takes Pin2, and UserID goes out
                            ' as text at offsets 48-71.
                            CodeByte = PinCode
                            PinCode = UserID

                            Code_Sub4Byte = BitConverter.GetBytes(CodeByte)
                            ReDim Preserve Code_Sub4Byte(1)
                            HBuff(HEc + 0) = Code_Sub4Byte(0)
                            HBuff(HEc + 1) = Code_Sub4Byte(1)
                            HBuff(HEc + 2) = Convert.ToByte(privGrp)

                            Dim BName() As Integer = ConvertDataType.ANSIEncoding.getAscArr(NamePart, 24)

                            NameChars = New Char(23) {}
                            ' The 24 name codes fill offsets 11-34. Unlike the 28-byte layout
                            ' there is no zero check, so each value from getAscArr is written as
                            ' it is.
                            For PS As Integer = 0 To 23    'UserName
                              HBuff(HEc + PS + 11) = Convert.ToByte(ChrW(BName(PS)))
                            Next

                            HBuff(HEc + 39) = Convert.ToByte(Grp)

                            Code_hiSub4Byte = BitConverter.GetBytes(TzNumber)
                            ReDim Preserve Code_hiSub4Byte(1)
                            HBuff(HEc + 40) = Code_hiSub4Byte(0)
                            HBuff(HEc + 41) = Code_hiSub4Byte(1)
                            ' The same two time-zone bytes are repeated four times across offsets
                            ' 40-47.
                            HBuff(HEc + 42) = Code_hiSub4Byte(0)
                            HBuff(HEc + 43) = Code_hiSub4Byte(1)
                            HBuff(HEc + 44) = Code_hiSub4Byte(0)
                            HBuff(HEc + 45) = Code_hiSub4Byte(1)
                            HBuff(HEc + 46) = Code_hiSub4Byte(0)
                            HBuff(HEc + 47) = Code_hiSub4Byte(1)

                            ' UserID is turned into decimal text, and its 24 codes fill offsets
                            ' 48-71.
                            Dim BCode() As Integer = ConvertDataType.ANSIEncoding.getAscArr(CStr(PinCode), 24)

                            CHBuff = New Char(23) {}
                            For PS As Integer = 0 To 23
                              HBuff(HEc + PS + 48) = Convert.ToByte(ChrW(BCode(PS)))
                            Next

                            ' Here the template scan runs whether or not Pic is set, but a slot is
                            ' built only when Pic is set, and the slot's ID header is always Pin2.
                            For Each DB As DataRow In TblExist.Rows

                              If DB.Item("ObjEmp_Emp_ID") = Ds.Item("Emp_ID") And DB.Item("ObjEmp_Type") = FpType Then

                                BackupNo = DB.Item("ObjEmp_BackupNo")


                                If BackupNo >= 0 And BackupNo <= 9 Then

                                  If Pic = True Then

                                    bytebuffer = DB.Item("ObjEmp_Data")

                                    Dim bytebuffer3(354) As Long

                                    baNo = BDL
                                    BDL = BDL + 608
                                    BDH = BDL - 1
                                    ReDim Preserve tempB(BDH)

                                    idxL = bytebuffer.Length - 1
                                    bufferL = idxL Mod 256
                                    bufferH = idxL \ 256

                                    idxH = Pin2

                                    idLow = idxH Mod 256
                                    idHigh = idxH \ 256

                                    FingerNo = BackupNo
                                    PacketIndex = 1

                                    tempB(baNo + 0) = Convert.ToByte(bufferL)
                                    tempB(baNo + 1) = Convert.ToByte(bufferH)
                                    tempB(baNo + 2) = Convert.ToByte(idLow)
                                    tempB(baNo + 3) = Convert.ToByte(idHigh)
                                    tempB(baNo + 4) = Convert.ToByte(FingerNo)
                                    tempB(baNo + 5) = Convert.ToByte(PacketIndex)

                                    For idxDataB As Integer = 0 To idxL - 1

                                      tempB(baNo + 6 + idxDataB) = bytebuffer(idxDataB)

                                    Next

                                    Padding = 608 - idxL - 6
                                    For i2 As Integer = 0 To Padding - 1

                                      tempB(baNo + 6 + idxL + i2) = 0

                                    Next

                                  End If

                                End If
                              ElseIf DB.Item("ObjEmp_Emp_ID") > Ds.Item("Emp_ID") Then
                                Exit For
                              End If

                            Next

                            ' Unlike the 28-byte layout, password and card are filled whether or
                            ' not Pic is set.
                            If PasswordWritten Then
                              Passwd = UPas
                            End If

                            If Card > 0 Then
                              intCardNo = Card
                            End If

                            ' Eight password codes fill offsets 3-10.
                            Dim Pass8() As Integer = ConvertDataType.ANSIEncoding.getAscArr(Passwd, 8)

                            PasswdChars = New Char(7) {}
                            For PS As Integer = 0 To 7
                              HBuff(HEc + PS + 3) = Convert.ToByte(ChrW(Pass8(PS)))
                            Next

                            byteCardNo = BitConverter.GetBytes(intCardNo)
                            ' ReDim to index 3 keeps all four card bytes, which are written at
                            ' offsets 35-38.
                            ReDim Preserve byteCardNo(3)

                            HBuff(HEc + 35) = byteCardNo(0)
                            HBuff(HEc + 36) = byteCardNo(1)
                            HBuff(HEc + 37) = byteCardNo(2)
                            HBuff(HEc + 38) = byteCardNo(3)

                            Try
                              Dim USBfnam As String
                              USBfnam = USBAdr & "user.dat"
                              My.Computer.FileSystem.WriteAllBytes(USBfnam, HBuff, False)
                            Catch ex As Exception

                            End Try

                            If Pic = True Then

                              Try
                                Dim USBfnam As String
                                USBfnam = USBAdr & "template.dat"
                                My.Computer.FileSystem.WriteAllBytes(USBfnam, tempB, False)
                              Catch ex As Exception

                              End Try
                            End If

                          Else

                            ' Non-TFT models reuse the 28-byte layout. Way is "USB Drive" here, so
                            ' the 9Code test below takes the Else path: the code field comes from
                            ' UserID and the PIN field from Pin2.
                            TzNumber = CInt(Timez.Replace(":", ""))
                            HEc = datapos
                            datapos = datapos + 28
                            HBuffUB = datapos - 1
                            ReDim Preserve HBuff(HBuffUB)

                            NamePart = Mid(UserName, 1, 8)

                            ' Unlike the 5Code/9Code branch, BName here is built from the
                            ' 8-character NamePart.
                            Dim BName() As Integer = ConvertDataType.ANSIEncoding.getAscArr(NamePart, 8)

                            Passwd = ""
                            intCardNo = 0
                            PinCode = Pin2

                            If Way = "USB Drive(9Code)" Then
                              CodeByte = PinCode
                              PinCode = UserID
                            Else
                              CodeByte = UserID
                              PinCode = PinCode
                            End If

                            Code_Sub4Byte = BitConverter.GetBytes(CodeByte)
                            ReDim Preserve Code_Sub4Byte(1)
                            HBuff(HEc + 0) = Code_Sub4Byte(0)
                            HBuff(HEc + 1) = Code_Sub4Byte(1)
                            HBuff(HEc + 2) = Convert.ToByte(privGrp)


                            For PS As Integer = 0 To 7
                              NameChars(PS) = CChar(Mid(NamePart, PS + 1, 1))

                              If NameChars(PS) = ChrW(0) Then
                                HBuff(HEc + PS + 8) = Convert.ToByte(CStr(0), 10)
                              Else
                                HBuff(HEc + PS + 8) = Convert.ToByte(ChrW(BName(PS)))
                              End If
                            Next

                            HBuff(HEc + 21) = Convert.ToByte(Grp)

                            Code_hiSub4Byte = BitConverter.GetBytes(TzNumber)
                            ReDim Preserve Code_hiSub4Byte(1)
                            HBuff(HEc + 22) = Code_hiSub4Byte(0)
                            HBuff(HEc + 23) = Code_hiSub4Byte(1)

                            PinByte = BitConverter.GetBytes(PinCode)
                            ReDim Preserve PinByte(3)
                            HBuff(HEc + 24) = PinByte(0)
                            HBuff(HEc + 25) = PinByte(1)
                            HBuff(HEc + 26) = PinByte(2)
                            HBuff(HEc + 27) = PinByte(3)

                            '******Read User From DB****
                            If Pic = True Then

                              For Each DB As DataRow In TblExist.Rows

                                If DB.Item("ObjEmp_Emp_ID") = Ds.Item("Emp_ID") And DB.Item("ObjEmp_Type") = FpType Then

                                  BackupNo = DB.Item("ObjEmp_BackupNo")

                                  If BackupNo >= 0 And BackupNo <= 9 Then

                                    bytebuffer = DB.Item("ObjEmp_Data")

                                    Dim bytebuffer3(354) As Long

                                    baNo = BDL
                                    BDL = BDL + 608
                                    BDH = BDL - 1
                                    ReDim Preserve tempB(BDH)

                                    idxL = bytebuffer.Length - 1

                                    bufferL = idxL Mod 256
                                    bufferH = idxL \ 256


                                    ' Same 9Code test as above; with Way "USB Drive" the slot
                                    ' header carries UserID.
                                    If Way = "USB Drive(9Code)" Then
                                      idxH = Pin2
                                    Else
                                      idxH = UserID
                                    End If

                                    idLow = idxH Mod 256
                                    idHigh = idxH \ 256

                                    FingerNo = BackupNo
                                    PacketIndex = 1

                                    tempB(baNo + 0) = Convert.ToByte(bufferL)
                                    tempB(baNo + 1) = Convert.ToByte(bufferH)
                                    tempB(baNo + 2) = Convert.ToByte(idLow)
                                    tempB(baNo + 3) = Convert.ToByte(idHigh)
                                    tempB(baNo + 4) = Convert.ToByte(FingerNo)
                                    tempB(baNo + 5) = Convert.ToByte(PacketIndex)

                                    For idxDataB As Integer = 0 To idxL - 1

                                      tempB(baNo + 6 + idxDataB) = bytebuffer(idxDataB)

                                    Next

                                    Padding = 608 - idxL - 6
                                    For i2 As Integer = 0 To Padding - 1

                                      tempB(baNo + 6 + idxL + i2) = 0

                                    Next

                                  End If
                                ElseIf DB.Item("ObjEmp_Emp_ID") > Ds.Item("Emp_ID") Then
                                  Exit For
                                End If

                              Next

                              ' As in the other 28-byte branch, password and card are taken only
                              ' inside the Pic block.
                              If PasswordWritten Then
                                Passwd = UPas
                              End If

                              If Card > 0 Then
                                intCardNo = Card
                              End If

                            End If

                            For PS As Integer = 0 To 4

                              PasswdChars(PS) = CChar(Mid(Passwd, PS + 1, 1))

                              If PasswdChars(PS) = ChrW(0) Then
                                HBuff(HEc + PS + 3) = Convert.ToByte(CStr(0), 10)
                              Else
                                HBuff(HEc + PS + 3) = Convert.ToByte(PasswdChars(PS))
                              End If
                            Next

                            byteCardNo = BitConverter.GetBytes(intCardNo)
                            ReDim Preserve byteCardNo(4)

                            HBuff(HEc + 16) = byteCardNo(0)
                            HBuff(HEc + 17) = byteCardNo(1)
                            HBuff(HEc + 18) = byteCardNo(2)
                            HBuff(HEc + 19) = byteCardNo(3)
                            HBuff(HEc + 20) = byteCardNo(4)

                            Try
                              Dim USBfnam As String
                              USBfnam = USBAdr & "user.dat"
                              My.Computer.FileSystem.WriteAllBytes(USBfnam, HBuff, False)
                            Catch ex As Exception

                            End Try


                            If Pic = True Then

                              Try
                                Dim USBfnam As String
                                USBfnam = USBAdr & "template.dat"

                                My.Computer.FileSystem.WriteAllBytes(USBfnam, tempB, False)
                              Catch ex As Exception

                              End Try
                            End If

                          End If

                      End Select

                    Catch ex As Exception

                    End Try

                  Case "FK"

                    Try
                      FK = Nothing
                      FK = CType(myargs(0), AxFKAttendLib.AxFKAttend)

                      Select Case Way
                        ' For these ways SaveEnrollData and EnableDevice are called once after the
                        ' loop, not per user.
                        Case "TCP/IP", "RS232/RS485", "USB Cable"

                          Try
                            If Pic = True Then

                              For Each DB As DataRow In TblExist.Rows

                                If DB.Item("ObjEmp_Emp_ID") = Ds.Item("Emp_ID") And DB.Item("ObjEmp_Type") = FpType Then
                                  BackupNo = DB.Item("ObjEmp_BackupNo")

                                  Try
                                    bytebuffer = DB.Item("ObjEmp_Data")
                                  Catch ex As Exception
                                    bytebuffer = Nothing
                                  End Try

                                  Dim FPMP As String = Nothing
                                  Try
                                    If BackupNo < 10 Then
                                      ' Templates are hex-string encoded and sent for finger slots
                                      ' below 10.
                                      FPMP = ConvertDataType.HexEncoding.GetString(bytebuffer)
                                      FK.PutEnrollDataWithString(UserID, BackupNo, privGrp, FPMP)
                                    End If

                                  Catch ex As Exception

                                  End Try

                                ElseIf DB.Item("ObjEmp_Emp_ID") > Ds.Item("Emp_ID") Then
                                  Exit For
                                End If

                              Next

                              ' UPas is converted to a number for these comparisons. The password
                              ' goes to slot 10 when it is above 0 or below -1, so 0 and -1 are
                              ' not sent. A non-numeric password throws into the surrounding Try.
                              If UPas > 0 Or UPas < -1 Then
                                FK.PutEnrollData(UserID, 10, privGrp, 0, UPas)
                              End If

                              ' A positive card number goes to slot 11.
                              If Card > 0 Then
                                FK.PutEnrollData(UserID, 11, privGrp, 0, Card)
                              End If

                            End If

                            FK.SetFontName("Angsana New")

                            ' The name is sent after the font is set, whether or not Pic is set.
                            FK.SetUserName(UserID, UserName)

                          Catch ex As Exception
                            ' On any failure the device is re-enabled and the rest of this user's
                            ' calls are skipped.
                            FK.EnableDevice(1)
                          End Try

                        Case "USB Drive"

                          Dim RtnV As Integer = 0
                          ' ViewMaxValue is a module-level value, set to 50000 here for each user.
                          ViewMaxValue = 50000
                          Try

                            ' The file name carries the machine address padded to three digits:
                            ' address 5 gives AFP_005.dat under NowIPAddress. fnam keeps this path
                            ' for the write after the loop.
                            fnam = Var_Grobal.NowIPAddress & "AFP_" & IMAddress.ToString("000") & ".dat"
                            Try
                              Kill(fnam)
                            Catch ex As Exception

                            End Try

                            ' The read call is made on the same path right after the attempt to
                            ' delete it.
                            RtnV = FK.USBReadAllEnrollDataFromFile_Color(fnam)

                            ' Mapping "-1" to "0" keeps the slot-10 test below from sending it.
                            If UPas = "-1" Then
                              UPas = "0"
                            End If

                            For Each DB As DataRow In TblExist.Rows

                              If DB.Item("ObjEmp_Emp_ID") = Ds.Item("Emp_ID") And DB.Item("ObjEmp_Type") = FpType Then
                                BackupNo = DB.Item("ObjEmp_BackupNo")

                                Try
                                  bytebuffer = DB.Item("ObjEmp_Data")
                                Catch ex As Exception
                                  bytebuffer = Nothing
                                End Try

                                Try
                                  If BackupNo < 10 Then

                                    Dim FPMP As String = Nothing
                                    FPMP = ConvertDataType.HexEncoding.GetString(bytebuffer)
                                    ' Each template is added together with the user's name.
                                    RtnV = FK.USBSetOneEnrollDataWithString_Color(UserID, BackupNo, privGrp, FPMP, 1, UserName, 1)

                                  End If

                                Catch ex As Exception

                                End Try

                              ElseIf DB.Item("ObjEmp_Emp_ID") > Ds.Item("Emp_ID") Then
                                Exit For
                              End If

                            Next

                            ' Same rule as the networked FK path: only numbers above 0 or below -1
                            ' go to slot 10.
                            If UPas > 0 Or UPas < -1 Then
                              RtnV = FK.USBSetOneEnrollData_Color(UserID, 10, privGrp, 0, UPas, 1, UserName, 1)
                            End If

                            If Card > 0 Then
                              RtnV = FK.USBSetOneEnrollData_Color(UserID, 11, privGrp, 0, Card, 1, UserName, 1)
                            End If

                          Catch ex As Exception

                          End Try

                      End Select

                    Catch ex As Exception

                    End Try
                End Select

                ' Counts once per matched employee, whatever the type or way, even when the branch
                ' sent nothing or failed.
                SetNowValue += 1

                ' SetNowValue is passed as the percent argument and SetMaxValue as the user state,
                ' so the handler receives the raw count and the total rather than a percentage.
                bwSetUser.ReportProgress(SetNowValue, SetMaxValue)

              End If
            Next

          End If

        Next

        ' For FK over cable or network, the data is saved once after all users, and after a 100 ms
        ' pause the device is re-enabled.
        If Type = "FK" And Way <> "USB Drive" Then

          Dim SaveResult As Integer

          SaveResult = FK.SaveEnrollData()

          System.Threading.Thread.Sleep(100)
          FK.EnableDevice(1)

        ElseIf Type = "FK" And Way = "USB Drive" Then

          ' For FK over USB, everything loaded and added is written to the last fnam path built in
          ' the loop.
          FK.USBWriteAllEnrollDataToFile_Color(fnam, 1)
          System.Threading.Thread.Sleep(100)

        End If

      Catch ex As Exception
        ' Throw without an argument rethrows and keeps the original stack trace.
        Throw
      End Try

    End Sub
#End Region


  End Module

End Namespace
