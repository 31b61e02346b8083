Imports System.Management
Imports ObnoLio.SytaToDatabase

Imports ObnoLio.SytaToDatabase.QuerySelectCommand
Imports ObnoLio.SytaToDatabase.QuerySelectCompare
Imports ObnoLio.SytaToDatabase.QuerySelect
Imports ObnoLio.SytaToDatabase.QueryRegistration
Imports ObnoLio.SytaToDatabase.QueryAllAdministrator
Imports ObnoLio.SytaToDatabase.QueryAllSoftConfig
Imports ObnoLio.SytaToDatabase.QueryAllLogData

''' <summary>
''' Decides how the user gets past the start-up window and into FormMain. On load it builds a
''' machine code from the C: drive serial number and hashes it. It then asks CheckRegister whether
''' this machine is registered; if not, it checks the trial period against the newest
''' time-attendance record and lets DialogRegistration choose between the registration panel and a
''' trial login. Registration compares the four typed code boxes with that same hash, saves them
''' through QueryRegistration.Update and restarts the application. Login runs CheckUser, then
''' VerifyDatabaseVersion, then shows FormMain; the public bufPrivilege shows FormMain's menus and
''' buttons by privilege number. Machine_id, Machine_id2 and RandomNum are set in Load and read
''' later by registration and by the two-step admin reset in OK_Click, so Load must run first.
''' </summary>
Public Class Form_PRL_Login
    Dim disk As ManagementClass = New ManagementClass("Win32_PhysicalMedia")

    Dim DT_Reg As DataTable = Nothing
    ''' <summary>
    ''' Filled by GetTable in Load with the newest ATT_INOUT time; the code reads it only when
    ''' DT_ATTFlag comes back False.
    ''' </summary>
    Dim DT_ATT As DataTable = Nothing
    Dim DT_Login As DataTable = Nothing
    Dim DT_RegFlag As Boolean
    Dim DT_ATTFlag As Boolean
    Dim DT_LoginFlag As Boolean

    Dim DtCmbRegTypeFlag As Boolean
    ''' <summary>
    ''' Holds every ALL_Registration row for the computer-type combo box; the combo's text is what
    ''' Btn_Reg_Click saves as the registration type.
    ''' </summary>
    Dim DtCmbRegType As DataTable = Nothing

    ''' <summary>
    ''' MD5 of the salted machine string, passed to CheckRegister in Load; it is the same value the
    ''' user must type as the registration code.
    ''' </summary>
    Dim Reg_login As String = ""
    ''' <summary>
    ''' Hex text of the absolute C: drive serial number, the first part of the salted string.
    ''' </summary>
    Dim Machine_id As String = ""
    ''' <summary>
    ''' Hex of the serial number plus 93019, shown to the user as the computer code and used as the
    ''' suffix of the admin reset username; for a serial of 1000 this is 94019, giving "16F43",
    ''' while Machine_id is "3E8".
    ''' </summary>
    Dim Machine_id2 As String = ""
    ''' <summary>
    ''' Set when admin reset step one starts and appended in decimal to the hash that step two
    ''' expects; reset to 0 after each step-two attempt, so each code works for one shown number
    ''' only.
    ''' </summary>
    Private RandomNum As Integer
    Private RandomClass As New Random
    ''' <summary>
    ''' Receives the login name from CheckUser and is copied to Var_NowAdmin after a successful
    ''' login.
    ''' </summary>
    Dim NowUserLogin As String
    Dim NowUserPrivilege() As Boolean

    ''' <summary>
    ''' Any close that did not come from Application.Exit ends the whole application, so Btn_Cancel
    ''' and the Close after a restart also exit; a successful login must therefore Hide this form,
    ''' not Close it.
    ''' </summary>
    Private Sub Form_PRL_Login_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit closes this form again; Mono has no guard against that re-entry.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub

    ''' <summary>
    ''' Enter on the form acts like the Login button, the same as the Enter handlers on both text
    ''' boxes.
    ''' </summary>
    Private Sub Form_PRL_Login_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            OK_Click(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub Form_PRL_Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadLanguage has to run before the LangText calls below so the captions come from the
        ' loaded language.
        LoadLanguage()
        UsernameLabel.Text = LangText("Username")
        PasswordLabel.Text = LangText("Password")
        OK.Text = LangText("Login")
        Cancel.Text = LangText("Cancel")
        lbllicencetype.Text = LangText("Computer type")
        lblMcCode.Text = LangText("Computer code")
        lblRegisterCode.Text = LangText("Register code")
        Btn_Reg.Text = LangText("Register")
        Btn_Cancel.Text = LangText("Cancel")


        '------ ใส่ ข้อมูล รูปแบบ Hard core ในตัว combo box 
        GetTable("*", "ALL_Registration", "Order By Reg_id ASC", DtCmbRegType, DtCmbRegTypeFlag)
        CbComType.DataSource = DtCmbRegType
        CbComType.DisplayMember = "Reg_id"

        ''''----Check License----'''''
        lblRescuePassWord.Text = ""
        ' Both panels start disabled; the licence branch below enables exactly one of them or
        ' exits.
        GB_Login.Enabled = False
        GB_Register.Enabled = False


        ' FileSystemObject is created late-bound through COM, so these variables stay untyped and
        ' the property calls are resolved at run time.
        Dim fs, f ' Create a variable.
        fs = New Object ' Create a variable.
        fs = CreateObject("Scripting.FileSystemObject") ' Create a FileSystemObject.
        f = fs.GetDrive("c")

        Dim tmp As Double
        ' The drive's volume serial number; Math.Abs below keeps a negative serial from producing
        ' a sign in the hex text, and Hex rounds the Double to a whole number.
        tmp = f.SerialNumber
        Machine_id = Hex(Math.Abs(tmp))

        tmp = Math.Abs(tmp) + 93019
        Machine_id2 = Hex(tmp)

        ' The salted string is rebuilt the same way in Btn_Reg_Click and in the admin reset check;
        ' all three must stay identical or codes made for one will fail in the others.
        Dim MachineID As String = Machine_id & "SALT_PART_A" & Machine_id2 & "SALT_PART_B"

        ' ASCII encoding turns the salted string into bytes before hashing; the resulting text is
        ' what CheckRegister looks for.
        Reg_login = CalculateMD5(MachineID, New System.Text.ASCIIEncoding)

        ' A True result skips the trial and dialog steps and goes straight to the login panel.
        If CheckRegister(NetworkName, Reg_login) Then
            GB_Register.SendToBack()
            GB_Register.Visible = False
            GB_Register.Enabled = False

            GB_Login.BringToFront()
            GB_Login.Enabled = True
            GB_Login.Visible = True

        Else
            '----------------- ตรวจสอบ Trial Version-----'
            Dim TodayDate As Date = Today
            ' BufDate defaults to today, so an empty table or a read error leaves the comparison
            ' on today's date alone.
            Dim BufDate As Date = TodayDate
            ' The trial flag is set to True before DialogRegistration is shown and cleared only
            ' when the trial has expired.
            Var_Reg_TrialFlag = True
            'เอาวันสุดท้ายที่ลงเวลา
            GetTable("Max(Emp_InOut)as MaxDate", "ATT_INOUT", "", DT_ATT, DT_ATTFlag)
            If Not DT_ATTFlag Then
                Try
                    If Not IsDBNull(DT_ATT.Rows(0).Item("MaxDate")) Then
                        Dim BufDate2 As Date = DT_ATT.Rows(0).Item("MaxDate")
                        BufDate = BufDate2
                    End If
                Catch ex As Exception
                    BufDate = TodayDate
                End Try
            End If
            'เปรียบเทียบ วันสุดท้าย ลงเวลา กับ วันนี้
            If BufDate > DateExpire Or TodayDate > DateExpire Then
                Var_Reg_TrialFlag = False
            End If

            ' Yes opens the registration panel, No opens the trial login panel, and any other
            ' result, such as closing the dialog, exits the application.
            Dim MsgHDBox As DialogResult = DialogRegistration.ShowDialog()
            '----------------------------'
            If MsgHDBox = Windows.Forms.DialogResult.Yes Then
                Me.Text = LangText("Enter code registration program")
                GB_Login.SendToBack()
                GB_Login.Enabled = False
                GB_Login.Visible = False

                GB_Register.BringToFront()
                GB_Register.Enabled = True
                GB_Register.Visible = True

                ' Shows Machine_id2 as the computer code and clears the four code boxes for entry.
                MC1.Text = Machine_id2
                MC2_1.Text = ""
                MC2_2.Text = ""
                MC2_3.Text = ""
                MC2_4.Text = ""

            ElseIf MsgHDBox = Windows.Forms.DialogResult.No Then
                Me.Text = LangText("Enter a name / password to log in. (trial)")

                GB_Register.SendToBack()
                GB_Register.Visible = False
                GB_Register.Enabled = False

                GB_Login.BringToFront()
                GB_Login.Enabled = True
                GB_Login.Visible = True

            Else
                ' Exits while the form is still loading, so neither panel is ever enabled.
                Application.Exit()
            End If

        End If

    End Sub

    Private Sub Btn_Reg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Reg.Click
        Dim BulStr As String
        ' All four boxes must be non-empty; if any is empty the user is asked for the number
        ' instead of being told the code is invalid.
        If Not Len(MC2_1.Text) = 0 And Not Len(MC2_2.Text) = 0 _
            And Not Len(MC2_3.Text) = 0 And Not Len(MC2_4.Text) = 0 Then

            ' Recomputes the same hash that Load sent to CheckRegister; a valid registration code
            ' is that hash typed across the four boxes in order.
            Dim MachineID As String = Machine_id & "SALT_PART_A" & Machine_id2 & "SALT_PART_B"
            BulStr = CalculateMD5(MachineID, New System.Text.ASCIIEncoding)
            ' Plain string equality, so the typed code must match the hash text exactly, including
            ' letter case.
            If BulStr = MC2_1.Text & MC2_2.Text & MC2_3.Text & MC2_4.Text Then
                Dim dee As Boolean
                ' Saves the chosen computer type and the typed code; when Update returns False no
                ' message is shown and the form stays open.
                dee = QueryRegistration.Update(CbComType.Text, MC2_1.Text & MC2_2.Text & MC2_3.Text & MC2_4.Text)
                If dee Then

                    MessageBox.Show(LangText("Registered successfully"), LangText("Register"), _
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    AddNewSoftlog("", LangTextID("Register"), LangTextID("Success"))
                    ' Restart starts a new instance whose Load runs CheckRegister again, which now
                    ' finds the stored code; Close then ends this instance through FormClosing.
                    System.Windows.Forms.Application.Restart()
                    Me.Close()
                End If
            Else
                MessageBox.Show(LangText("Registration code is invalid"), LangText("Warning"), _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ' Reached when at least one of the four boxes is empty.
            MessageBox.Show(LangText("Please enter your registration number"), LangText("Warning"), _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Btn_Cancel_Click(sender As Object, e As EventArgs) Handles Btn_Cancel.Click
        Me.Close()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' Clears any shown reset number on each attempt; RandomNum itself is kept until step two
        ' runs.
        lblRescuePassWord.Text = ""
        ' Both fields must be filled; otherwise the else branch turns each empty field red and the
        ' filled one white.
        If Not Len(txtlogin_admin.Text) = 0 And Not Len(txtlogin_pass.Text) = 0 Then
            Dim txt1 As String = ""
            Dim txt2 As String = ""
            Dim vl1 As String = ""
            Dim vl2 As String = ""
            Dim bulstr As String = "NOT MATCH"

            txt1 = txtlogin_admin.Text
            txt2 = txtlogin_pass.Text


            vl1 = txt1
            vl2 = txt2

            ' CheckUser checks the name and password and fills NowUserLogin and NowUserPrivilege
            ' used after a successful login.
            If CheckUser(vl1, vl2, NowUserLogin, NowUserPrivilege) Then

                ' Hide, not Close, because closing this form would exit the application through
                ' FormClosing.
                Me.Hide()
                ' The database version is checked before FormMain is shown and before the login is
                ' logged.
                VerifyDatabaseVersion()

                Var_NowAdmin = NowUserLogin
                FormMain.Show()
                AddNewSoftlog(Var_NowAdmin, LangTextID("Login"), LangTextID("Success"))
            Else
                ' Failed attempts are logged with the username as typed.
                AddNewSoftlog(vl1, LangTextID("Login"), LangTextID("Failed"))
                txt1 = ""
                txt2 = ""
                txtlogin_admin.BackColor = Color.Red
                txtlogin_pass.BackColor = Color.Red

                ' Admin reset step one. Typing "*admin#" in both fields, which fails CheckUser,
                ' draws a random number, shows it with Machine_id2, and puts "*admin#" plus
                ' Machine_id2 in the username box to mark step two.
                If txtlogin_admin.Text = "*admin#" And txtlogin_pass.Text = "*admin#" Then
                    RandomNum = RandomClass.Next
                    lblRescuePassWord.Text = Machine_id2 & "/" & RandomNum
                    txtlogin_admin.Text = "*admin#" & Machine_id2
                    txtlogin_pass.Text = ""

                ElseIf txtlogin_admin.Text = "*admin#" & Machine_id2 Then

                    ' Admin reset step two, reached when the username is "*admin#" followed by
                    ' Machine_id2 and CheckUser has failed.
                    Dim WStr As String = ""
                    ' The password may be split into groups with hyphens; at most the first four
                    ' groups are joined, so "AB-CD-EF-GH-IJ" gives "ABCDEFGH", and text with no
                    ' hyphen is used whole.
                    Dim SplitVer As String() = Split(txtlogin_pass.Text, "-")
                    Dim Vstr As String
                    Dim SplitStr2 As String = ""
                    For i As Integer = 0 To Math.Min(3, UBound(SplitVer))
                        SplitStr2 = SplitStr2 & SplitVer(i)
                    Next


                    ' The expected code is the salted machine string with RandomNum appended in
                    ' decimal, so it only matches the number shown in step one; if step one never
                    ' ran, RandomNum is 0.
                    Vstr = Machine_id & "SALT_PART_A" & Machine_id2 & "SALT_PART_B" & RandomNum
                    WStr = CalculateMD5(Vstr, New System.Text.ASCIIEncoding)


                    ' On a match, user 1 is reset to admin/admin with viewer list {"0"}, and the
                    ' fields are filled in so the next Login click signs in as admin.
                    If SplitStr2 = WStr Then
                        UpdateAdminUser(1, "admin", "admin")
                        Dim FDT() As String = {"0"}
                        UpdateAdminViewer(1, FDT)

                        txtlogin_admin.Text = "admin"
                        txtlogin_pass.Text = "admin"
                    Else
                        txtlogin_pass.Text = ""
                        txtlogin_admin.Text = ""
                    End If
                    ' Cleared after every step-two attempt, so a wrong code means starting again
                    ' from step one with a new number.
                    lblRescuePassWord.Text = ""
                    RandomNum = 0
                Else
                    ' Any other failed login empties both fields; they stay red until the next
                    ' attempt with an empty field.
                    txtlogin_pass.Text = ""
                    txtlogin_admin.Text = ""
                End If
            End If
        Else
            txtlogin_admin.BackColor = Color.White
            txtlogin_pass.BackColor = Color.White
            ' After both fields are reset to white, only the empty ones are marked red.
            If Len(txtlogin_admin.Text) = 0 Then txtlogin_admin.BackColor = Color.Red
            If Len(txtlogin_pass.Text) = 0 Then txtlogin_pass.BackColor = Color.Red

        End If

    End Sub


    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click, PB_Close.Click
        ' Cancel and PB_Close both end the application, not only this form.
        Application.Exit()
    End Sub
    Private Sub txtlogin_pass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlogin_pass.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the password box submits the login.
            OK_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' First hides and disables every FormMain menu, toolbar button, panel and sidebar button, then
    ''' enables them again by privilege number. A whole group is shown when any number in its range
    ''' is granted, and each item is shown when any of its own numbers is granted, so a later user
    ''' never keeps an earlier user's items.
    ''' </summary>
    Public Sub bufPrivilege()
        Dim TitleForm As String = ""
        Dim strFlag As String = ""

        Dim i As Integer

        ' The date is formatted with Var_enCultureInfo and a fixed pattern, so the title does not
        ' follow the system culture.
        TitleForm = LangText("Date") & " " & Today.ToString("dd/MM/yyyy", Var_enCultureInfo) & "  " & LangText("Administrator") & " : " & Var_NowAdmin
        FormMain.Label_AdminName.Text = TitleForm

        FormMain.TSMainMenu.Enabled = True
        FormMain.MS_Menu.Enabled = True

        ' Reset section: every item starts hidden and disabled, and only the privilege checks
        ' below turn items back on.
        FormMain.BtnMain_Connection.Enabled = False
        FormMain.BtnMain_Connection.Visible = False
        FormMain.MainSep1.Visible = False

        FormMain.BtnMain_Employee.Enabled = False
        FormMain.BtnMain_Employee.Visible = False
        FormMain.MainSep2.Visible = False

        FormMain.BtnMain_TimeStamp.Enabled = False
        FormMain.BtnMain_TimeStamp.Visible = False
        FormMain.MainSep3.Visible = False

        FormMain.BtnMain_TimeShift.Enabled = False
        FormMain.BtnMain_TimeShift.Visible = False
        FormMain.MainSep4.Visible = False

        FormMain.BtnMain_CalSalary.Enabled = False
        FormMain.BtnMain_CalSalary.Visible = False
        FormMain.MainSep5.Visible = False

        FormMain.BtnMain_ReportPayroll.Enabled = False
        FormMain.BtnMain_ReportPayroll.Visible = False
        FormMain.MainSep6.Visible = False

        FormMain.BtnMain_LogOut.Enabled = False
        FormMain.BtnMain_LogOut.Visible = False
        FormMain.MainSep7.Visible = False

        FormMain.MainMenu_Config.Enabled = False
        FormMain.MainMenu_Config.Visible = False

        FormMain.Menu1_SetDatabase.Enabled = False
        FormMain.Menu1_SetDatabase.Visible = False

        FormMain.Menu1_Admin.Enabled = False
        FormMain.Menu1_Admin.Visible = False

        FormMain.Menu1_Backup.Enabled = False
        FormMain.Menu1_Backup.Visible = False

        FormMain.Menu1_Config.Enabled = False
        FormMain.Menu1_Config.Visible = False

        FormMain.MainMenu_Connnect.Enabled = False
        FormMain.MainMenu_Connnect.Visible = False

        FormMain.Menu2_DeviceConnect.Enabled = False
        FormMain.Menu2_DeviceConnect.Visible = False

        FormMain.Menu2_SetDevice.Enabled = False
        FormMain.Menu2_SetDevice.Visible = False

        FormMain.Menu2_DeviceInfo.Enabled = False
        FormMain.Menu2_DeviceInfo.Visible = False

        FormMain.Menu2_UserInfo.Enabled = False
        FormMain.Menu2_UserInfo.Visible = False

        FormMain.Menu2_ReadAttlog.Enabled = False
        FormMain.Menu2_ReadAttlog.Visible = False

        FormMain.Menu2_UserTimezone.Enabled = False
        FormMain.Menu2_UserTimezone.Visible = False

        FormMain.MainMenu_Hr.Enabled = False
        FormMain.MainMenu_Hr.Visible = False

        FormMain.Menu3_Company.Enabled = False
        FormMain.Menu3_Company.Visible = False

        FormMain.Menu3_Dept.Enabled = False
        FormMain.Menu3_Dept.Visible = False

        FormMain.Menu3_Employee.Enabled = False
        FormMain.Menu3_Employee.Visible = False

        FormMain.Menu3_Holiday.Enabled = False
        FormMain.Menu3_Holiday.Visible = False

        FormMain.Menu3_Leave.Enabled = False
        FormMain.Menu3_Leave.Visible = False

        FormMain.MainMenu_TimeShift.Enabled = False
        FormMain.MainMenu_TimeShift.Visible = False

        FormMain.Menu4_TimeTable.Enabled = False
        FormMain.Menu4_TimeTable.Visible = False
        FormMain.Menu4_DayTable.Enabled = False
        FormMain.Menu4_DayTable.Visible = False
        FormMain.Menu4_WorkTable.Enabled = False
        FormMain.Menu4_WorkTable.Visible = False
        FormMain.Menu4_Schedule.Enabled = False
        FormMain.Menu4_Schedule.Visible = False
        FormMain.Menu4_TimeStamp.Enabled = False
        FormMain.Menu4_TimeStamp.Visible = False
        FormMain.Menu4_CalTime.Enabled = False
        FormMain.Menu4_CalTime.Visible = False

        FormMain.MainMenu_Payroll.Enabled = False
        FormMain.MainMenu_Payroll.Visible = False

        FormMain.Menu5_Payid.Enabled = False
        FormMain.Menu5_Payid.Visible = False

        FormMain.Menu5_IncOther.Enabled = False
        FormMain.Menu5_IncOther.Visible = False

        FormMain.Menu5_CalSalary.Enabled = False
        FormMain.Menu5_CalSalary.Visible = False

        FormMain.Menu5_ResultSal.Enabled = False
        FormMain.Menu5_ResultSal.Visible = False

        FormMain.Menu5_ReportSal.Enabled = False
        FormMain.Menu5_ReportSal.Visible = False

        FormMain.MainMenu_info.Enabled = False
        FormMain.MainMenu_info.Visible = False

        FormMain.Menu6_ProgRec.Enabled = False
        FormMain.Menu6_ProgRec.Visible = False

        FormMain.TSMI_Update.Enabled = False
        FormMain.TSMI_Update.Visible = False

        FormMain.PanelTopExpand1.Visible = False
        FormMain.PanelTopExpand2.Visible = False
        FormMain.PanelTopExpand3.Visible = False
        FormMain.PanelTopExpand4.Visible = False

        FormMain.PanelExpand1.Visible = False
        FormMain.PanelExpand2.Visible = False
        FormMain.PanelExpand3.Visible = False
        FormMain.PanelExpand4.Visible = False

        FormMain.BtnSideBar1.Visible = False
        FormMain.BtnSideBar2.Visible = False
        FormMain.BtnSideBar3.Visible = False
        FormMain.BtnSideBar4.Visible = False
        FormMain.BtnSideBar5.Visible = False
        FormMain.BtnSideBar6.Visible = False
        FormMain.BtnSideBar7.Visible = False
        FormMain.BtnSideBar8.Visible = False
        FormMain.BtnSideBar9.Visible = False
        FormMain.BtnSideBar10.Visible = False
        FormMain.BtnSideBar16.Visible = False
        FormMain.BtnSideBar17.Visible = False
        FormMain.BtnSideBar18.Visible = False
        FormMain.BtnSideBar19.Visible = False
        FormMain.BtnSideBar20.Visible = False
        FormMain.BtnSideBar21.Visible = False

        FormMain.PanelTopExpand1.Enabled = False
        FormMain.PanelTopExpand2.Enabled = False
        FormMain.PanelTopExpand3.Enabled = False
        FormMain.PanelTopExpand4.Enabled = False

        FormMain.PanelExpand1.Enabled = False
        FormMain.PanelExpand2.Enabled = False
        FormMain.PanelExpand3.Enabled = False
        FormMain.PanelExpand4.Enabled = False

        FormMain.BtnSideBar1.Enabled = False
        FormMain.BtnSideBar2.Enabled = False
        FormMain.BtnSideBar3.Enabled = False
        FormMain.BtnSideBar4.Enabled = False
        FormMain.BtnSideBar5.Enabled = False
        FormMain.BtnSideBar6.Enabled = False
        FormMain.BtnSideBar7.Enabled = False
        FormMain.BtnSideBar8.Enabled = False
        FormMain.BtnSideBar9.Enabled = False
        FormMain.BtnSideBar10.Enabled = False
        FormMain.BtnSideBar16.Enabled = False
        FormMain.BtnSideBar17.Enabled = False
        FormMain.BtnSideBar18.Enabled = False
        FormMain.BtnSideBar19.Enabled = False
        FormMain.BtnSideBar20.Enabled = False
        FormMain.BtnSideBar21.Enabled = False

        'ตั้งค่าโปรแกรม
        For i = 1 To 29
            ' Privileges 1 to 29 control the configuration group; the first granted number shows
            ' the menu and panel 1, and Exit For stops the scan.
            If GetPrivilege(i) = True Then
                FormMain.MainMenu_Config.Enabled = True
                FormMain.MainMenu_Config.Visible = True
                FormMain.PanelTopExpand1.Enabled = True
                FormMain.PanelTopExpand1.Visible = True
                FormMain.PanelExpand1.Enabled = True
                FormMain.PanelExpand1.Visible = True
                Exit For
            End If
        Next

        '  การเชื่อมต่อ
        For i = 30 To 59
            ' Privileges 30 to 59 control the connection group and panel 3.
            If GetPrivilege(i) = True Then
                FormMain.MainMenu_Connnect.Enabled = True
                FormMain.MainMenu_Connnect.Visible = True
                FormMain.PanelTopExpand3.Enabled = True
                FormMain.PanelTopExpand3.Visible = True
                FormMain.PanelExpand3.Enabled = True
                FormMain.PanelExpand3.Visible = True
                Exit For
            End If
        Next

        '   ทรัพยากรบุคคล
        For i = 60 To 89
            ' Privileges 60 to 89 control the HR group; besides panel 2 this also shows
            ' PanelTopExpand5.
            If GetPrivilege(i) = True Then
                FormMain.MainMenu_Hr.Enabled = True
                FormMain.MainMenu_Hr.Visible = True
                FormMain.PanelTopExpand2.Enabled = True
                FormMain.PanelTopExpand2.Visible = True

                FormMain.PanelTopExpand5.Enabled = True
                FormMain.PanelTopExpand5.Visible = True

                FormMain.PanelExpand2.Enabled = True
                FormMain.PanelExpand2.Visible = True
                Exit For
            End If
        Next

        '   เวลาเข้า - ออก
        For i = 90 To 119
            ' Privileges 90 to 119 control the time group and panel 4.
            If GetPrivilege(i) = True Then
                FormMain.MainMenu_TimeShift.Enabled = True
                FormMain.MainMenu_TimeShift.Visible = True

                FormMain.PanelTopExpand4.Enabled = True
                FormMain.PanelTopExpand4.Visible = True
                FormMain.PanelExpand4.Enabled = True
                FormMain.PanelExpand4.Visible = True
                Exit For
            End If
        Next

        '   ระเบียนโปรแกรม
        For i = 120 To 159
            ' Privileges 120 to 159 control the program-record menu and also show the Update menu
            ' item.
            If GetPrivilege(i) = True Then
                FormMain.MainMenu_info.Enabled = True
                FormMain.MainMenu_info.Visible = True
                FormMain.TSMI_Update.Enabled = True
                FormMain.TSMI_Update.Visible = True

                Exit For
            End If
        Next

        ' เรียงตามอันดับต่างๆ ในฐานข้อมูล
        For i = 1 To 200
            'ตั้งค่าฐานที่เก็บข้อมูล
            If i = 3 Or i = 4 Then
                ' Each item is enabled when any one of its listed numbers is granted; numbers that
                ' are not listed, such as 5 or 9, change nothing.
                If GetPrivilege(i) = True Then
                    FormMain.Menu1_SetDatabase.Enabled = True
                    FormMain.Menu1_SetDatabase.Visible = True

                    FormMain.BtnSideBar1.Enabled = True
                    FormMain.BtnSideBar1.Visible = True

                End If

                'ตั้งค่าผู้ดูแลระบบ
            ElseIf i = 6 Or i = 7 Then
                If GetPrivilege(i) = True Then
                    FormMain.Menu1_Admin.Enabled = True
                    FormMain.Menu1_Admin.Visible = True

                    FormMain.BtnSideBar2.Enabled = True
                    FormMain.BtnSideBar2.Visible = True
                End If

            ElseIf i = 8 Then

                ' Backup depends only on privilege 8.
                If GetPrivilege(i) = True Then
                    FormMain.Menu1_Backup.Enabled = True
                    FormMain.Menu1_Backup.Visible = True

                    FormMain.BtnSideBar3.Enabled = True
                    FormMain.BtnSideBar3.Visible = True
                End If

            ElseIf i = 10 Or i = 11 Then
                If GetPrivilege(i) = True Then
                    FormMain.Menu1_Config.Enabled = True
                    FormMain.Menu1_Config.Visible = True
                    FormMain.BtnSideBar4.Enabled = True
                    FormMain.BtnSideBar4.Visible = True
                End If


            ElseIf i = 32 Or i = 33 Then
                ' The device settings menu item has no sidebar button.
                If GetPrivilege(i) = True Then
                    FormMain.Menu2_SetDevice.Enabled = True
                    FormMain.Menu2_SetDevice.Visible = True
                End If
            ElseIf i = 35 Or i = 36 Or i = 37 Then
                If GetPrivilege(i) = True Then
                    FormMain.Menu2_DeviceInfo.Enabled = False
                    FormMain.Menu2_DeviceInfo.Visible = True
                End If

            ElseIf i = 39 Or i = 40 Then

                If GetPrivilege(i) = True Then
                    FormMain.Menu2_UserInfo.Enabled = False
                    FormMain.Menu2_UserInfo.Visible = True
                End If
            ElseIf i = 41 Then

                If GetPrivilege(i) = True Then
                    FormMain.Menu2_ReadAttlog.Enabled = False
                    FormMain.Menu2_ReadAttlog.Visible = True
                End If

            ElseIf i = 42 Then
                ' Privilege 42 alone enables device connection, its toolbar button with separator,
                ' and sidebar button 10.
                If GetPrivilege(i) = True Then
                    FormMain.Menu2_DeviceConnect.Enabled = True
                    FormMain.Menu2_DeviceConnect.Visible = True

                    FormMain.BtnMain_Connection.Enabled = True
                    FormMain.BtnMain_Connection.Visible = True
                    FormMain.MainSep1.Visible = True

                    FormMain.BtnSideBar10.Enabled = True
                    FormMain.BtnSideBar10.Visible = True
                End If

            ElseIf i = 43 Then
                If GetPrivilege(i) = True Then
                    ' The user timezone menu item depends only on privilege 43.
                    FormMain.Menu2_UserTimezone.Enabled = True
                    FormMain.Menu2_UserTimezone.Visible = True

                End If

            ElseIf i = 62 Or i = 63 Then
                If GetPrivilege(i) = True Then
                    FormMain.Menu3_Company.Enabled = True
                    FormMain.Menu3_Company.Visible = True

                    FormMain.BtnSideBar5.Enabled = True
                    FormMain.BtnSideBar5.Visible = True

                End If

            ElseIf i = 65 Or i = 66 Then
                If GetPrivilege(i) = True Then
                    FormMain.Menu3_Dept.Enabled = True
                    FormMain.Menu3_Dept.Visible = True

                    FormMain.BtnSideBar6.Enabled = True
                    FormMain.BtnSideBar6.Visible = True

                End If

            ElseIf i = 68 Or i = 69 Or i = 70 Or i = 71 Or i = 72 Or i = 73 Or i = 74 Then

                ' Any of privileges 68 to 74 enables the employee menu, its toolbar button and
                ' separator, and sidebar button 7.
                If GetPrivilege(i) = True Then
                    FormMain.Menu3_Employee.Enabled = True
                    FormMain.Menu3_Employee.Visible = True
                    FormMain.BtnMain_Employee.Enabled = True
                    FormMain.BtnMain_Employee.Visible = True
                    FormMain.MainSep2.Visible = True

                    FormMain.BtnSideBar7.Enabled = True
                    FormMain.BtnSideBar7.Visible = True
                End If
            ElseIf i = 76 Or i = 77 Then
                If GetPrivilege(i) = True Then
                    FormMain.Menu3_Holiday.Enabled = True
                    FormMain.Menu3_Holiday.Visible = True

                    FormMain.BtnSideBar8.Enabled = True
                    FormMain.BtnSideBar8.Visible = True
                End If
            ElseIf i = 79 Or i = 80 Or i = 81 Or i = 82 Then
                ' Any of privileges 79 to 82 enables the leave menu and sidebar button 9.
                If GetPrivilege(i) = True Then
                    FormMain.Menu3_Leave.Enabled = True
                    FormMain.Menu3_Leave.Visible = True
                    FormMain.BtnSideBar9.Enabled = True
                    FormMain.BtnSideBar9.Visible = True
                End If

            ElseIf i = 92 Or i = 93 Then
                ' Privileges 92 to 102 come in pairs, each pair enabling one time menu item and
                ' its sidebar button 16 to 19.
                If GetPrivilege(i) = True Then
                    FormMain.Menu4_TimeTable.Enabled = True
                    FormMain.Menu4_TimeTable.Visible = True

                    FormMain.BtnSideBar16.Enabled = True
                    FormMain.BtnSideBar16.Visible = True
                End If

            ElseIf i = 95 Or i = 96 Then
                If GetPrivilege(i) = True Then
                    FormMain.Menu4_DayTable.Enabled = True
                    FormMain.Menu4_DayTable.Visible = True

                    FormMain.BtnSideBar17.Enabled = True
                    FormMain.BtnSideBar17.Visible = True
                End If
            ElseIf i = 98 Or i = 99 Then
                If GetPrivilege(i) = True Then
                    FormMain.Menu4_WorkTable.Enabled = True
                    FormMain.Menu4_WorkTable.Visible = True

                    FormMain.BtnSideBar18.Enabled = True
                    FormMain.BtnSideBar18.Visible = True
                End If

            ElseIf i = 101 Or i = 102 Then
                If GetPrivilege(i) = True Then

                    FormMain.Menu4_Schedule.Enabled = True
                    FormMain.Menu4_Schedule.Visible = True

                    FormMain.BtnSideBar19.Enabled = True
                    FormMain.BtnSideBar19.Visible = True
                End If

            ElseIf i = 111 Or i = 112 Or i = 113 Then
                ' This branch sits before the 104 to 109 branch, which is harmless because the
                ' number sets do not overlap and each branch is reached only by its own values.
                If GetPrivilege(i) = True Then
                    FormMain.Menu4_TimeStamp.Enabled = True
                    FormMain.Menu4_TimeStamp.Visible = True
                    FormMain.BtnMain_TimeStamp.Enabled = True
                    FormMain.BtnMain_TimeStamp.Visible = True
                    FormMain.MainSep3.Visible = True

                    FormMain.BtnSideBar20.Enabled = True
                    FormMain.BtnSideBar20.Visible = True
                End If


            ElseIf i = 104 Or i = 105 Or i = 106 Or i = 107 Or i = 108 Or i = 109 Then
                ' Any of privileges 104 to 109 enables time calculation, its toolbar button with
                ' separator, and sidebar button 21.
                If GetPrivilege(i) = True Then
                    FormMain.Menu4_CalTime.Enabled = True
                    FormMain.Menu4_CalTime.Visible = True
                    FormMain.BtnMain_TimeShift.Enabled = True
                    FormMain.BtnMain_TimeShift.Visible = True
                    FormMain.MainSep4.Visible = True
                    FormMain.BtnSideBar21.Enabled = True
                    FormMain.BtnSideBar21.Visible = True
                End If


            ElseIf i = 123 Or i = 124 Or i = 125 Then
                ' Privileges 123 to 125 enable the program-record item; numbers from 126 up to the
                ' loop end of 200 match no branch.
                If GetPrivilege(i) = True Then
                    FormMain.Menu6_ProgRec.Enabled = True
                    FormMain.Menu6_ProgRec.Visible = True
                End If
            End If
        Next

        'ออกจากระบบ
        FormMain.BtnMain_LogOut.Enabled = True
        ' Log out is always shown, whatever privileges the user has.
        FormMain.BtnMain_LogOut.Visible = True
        FormMain.MainSep7.Visible = True

    End Sub

    Private Sub txtlogin_admin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlogin_admin.KeyDown
        ' Enter in the username box submits the login.
        If e.KeyCode = Keys.Enter Then
            OK_Click(Me, EventArgs.Empty)
        End If
    End Sub

End Class
