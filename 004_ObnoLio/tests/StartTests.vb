Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Mono.Data.Sqlite
Imports ObnoLio.SytaToDatabase

''' <summary>
''' The start (login with the licence check, the main window behind it), the database jobs
''' (select, backup, take data from another .mdb), the application log, log off and the
''' window menu, run as a user runs them. Modal windows are answered by a timer.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' The login form opened as the splash screen opens it, in the culture the program starts
    ''' with, with Register chosen in the registration dialog; TrialOffered tells whether Trial
    ''' could be chosen.
    ''' </summary>
    Private Shared Function UnregisteredLogin(ByRef TrialOffered As Boolean) As ObnoLio.Form_PRL_Login
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Dim Login As New ObnoLio.Form_PRL_Login
        Dim Trial As Boolean = True
        Answering(Sub() Login.Show(), Function(f, Text)
                                           If Not TypeOf f Is ObnoLio.DialogRegistration Then Return False
                                           Trial = CType(f, ObnoLio.DialogRegistration).ButtonTrial.Enabled
                                           Return CloseWith(CType(f, ObnoLio.DialogRegistration).ButtonReg)
                                       End Function)
        Threading.Thread.CurrentThread.CurrentCulture = Culture
        TrialOffered = Trial
        Return Login
    End Function

    ''' <summary>
    ''' FormMain as the login opens it for the seeded administrator, the splash screen left hidden
    ''' and its timer gone, as the start leaves them. A window an earlier test opened loads again
    ''' for this login, without the windows left in it.
    ''' </summary>
    Private Shared Function MainWindow(Optional ByVal Main As ObnoLio.FormMain = Nothing) As ObnoLio.FormMain
        LogIn()
        ObnoLio.My.MyProject.Forms.Form_SplashScreen.Timer1.Dispose()
        If Main Is Nothing Then Main = ObnoLio.My.MyProject.Forms.FormMain
        Dim Loaded As Boolean = Main.IsHandleCreated
        Main.Show()
        If Loaded Then Press(Main, "FormMain_Load")
        Press(Main, "ToolStripMenuItem64_Click")
        Return Main
    End Function

    Private Shared Function Table(ByVal Name As String, Optional ByVal Connection As String = Nothing) As DataTable
        Dim DT As DataTable = Nothing
        Dim Empty As Boolean
        If Connection Is Nothing Then Connection = ObnoLio.App_strConnection
        QuerySelectCommand.GetTable2(Connection, "*", Name, "", DT, Empty)
        Return DT
    End Function

    ' Start: without registration the program offers only to register (the trial ended); the
    ' login box stays shut, the register box shows this machine's code, and a wrong register code
    ' is refused with the program's message and stored nowhere.
    <Fact>
    Public Sub StartOffersOnlyToRegisterAndRefusesAWrongCode()
        FreshDatabase()
        Dim Trial As Boolean
        Using Login As ObnoLio.Form_PRL_Login = UnregisteredLogin(Trial)
            Assert.False(Trial)
            Assert.False(Login.GB_Login.Enabled)
            Assert.True(Login.GB_Register.Enabled)
            Assert.Matches("^[0-9A-F]+$", Login.MC1.Text)
            Login.MC2_1.Text = "0123" : Login.MC2_2.Text = "4567" : Login.MC2_3.Text = "89AB" : Login.MC2_4.Text = "CDEF"
            Assert.Equal({ObnoLio.LangText("Registration code is invalid")}, Answering(Sub() Press(Login, "Btn_Reg_Click")))
            Assert.False(QuerySelectCompare.CheckRegister("Unregister", "0123456789ABCDEF"))
            Login.Hide()
        End Using
    End Sub

    ' Login: a wrong password is refused (both boxes emptied and marked, no main window, the
    ' failed login logged); "*admin#" twice shows the rescue code: this machine's code / a number.
    <Fact>
    Public Sub LoginRefusesAWrongPasswordAndShowsTheRescueCode()
        FreshDatabase()
        ObnoLio.Var_NowAdmin = ""
        Using Login As ObnoLio.Form_PRL_Login = UnregisteredLogin(Nothing)
            Login.txtlogin_admin.Text = "admin" : Login.txtlogin_pass.Text = "wrong"
            Press(Login, "OK_Click")
            Assert.Equal("", Login.txtlogin_admin.Text & Login.txtlogin_pass.Text)
            Assert.Equal(Drawing.Color.Red, Login.txtlogin_pass.BackColor)
            Assert.Equal("", ObnoLio.Var_NowAdmin)
            Assert.Equal(ObnoLio.LangTextID("Login"), CInt(Table("ALL_LogData").Rows(0)("Log_Action")))
            Login.txtlogin_admin.Text = "*admin#" : Login.txtlogin_pass.Text = "*admin#"
            Press(Login, "OK_Click")
            Assert.Matches("^" & Login.MC1.Text & "/\d+$", Login.lblRescuePassWord.Text)
            Assert.Equal("*admin#" & Login.MC1.Text, Login.txtlogin_admin.Text)
            Login.Hide()
        End Using
    End Sub

    ' Behind the licence check: the administrator's FormMain shows every menu and side-bar item
    ' but the payroll ones and the three device items that stay greyed, each of them opens its
    ' window inside the main window's free area, and the automatic download does not start with
    ' AutoConnect off.
    <Fact>
    Public Sub AdministratorsMainWindowOpensEachOfItsForms()
        Dim Main As ObnoLio.FormMain = MainWindow()
        Assert.Contains("admin", Main.Label_AdminName.Text)
        Assert.False(Main.bgWTimer.IsBusy)
        Assert.True(Main.Controls.OfType(Of MdiClient).Single().Width > Main.ClientSize.Width / 2)
        Dim Items As New List(Of Object)
        For Each Top As ToolStripMenuItem In Main.MS_Menu.Items
            If Top IsNot Main.MainMenu_Windows Then Items.AddRange(Top.DropDownItems.Cast(Of Object))
        Next
        Items.AddRange(Main.TSMainMenu.Items.OfType(Of ToolStripButton).Where(Function(b) b IsNot Main.BtnMain_LogOut))
        Items.AddRange(Main.PanelSideBar.Controls.Cast(Of Control).SelectMany(Function(p) p.Controls.OfType(Of Button)))
        Dim Shut As New List(Of String), NothingOpened As New List(Of String)
        For Each Item As Object In Items
            Dim Name As String = Item.Name
            If Not (If(TypeOf Item Is ToolStripItem, Item.Available, Item.Visible) And Item.Enabled) Then Shut.Add(Name) : Continue For
            Press(Main, "ToolStripMenuItem64_Click")
            If Answering(Sub() Item.PerformClick()).Count + Main.MdiChildren.Length = 0 Then NothingOpened.Add(Name)
        Next
        Assert.Empty(NothingOpened)
        Assert.Equal({"Menu2_DeviceInfo", "Menu2_UserInfo", "Menu2_ReadAttlog", "Menu5_Payid", "Menu5_IncOther", "Menu5_CalSalary",
                      "Menu5_ResultSal", "Menu5_ReportSal", "BtnMain_CalSalary", "BtnMain_ReportPayroll"}, Shut)
        Assert.Equal(50, Items.Count)
        Press(Main, "ToolStripMenuItem64_Click")
        Main.Hide()
    End Sub

    ' Window menu: cascade steps each window down from the one before; "Clear all" closes them.
    <Fact>
    Public Sub WindowMenuCascadesAndClosesTheWindows()
        Dim Main As ObnoLio.FormMain = MainWindow()
        Main.Menu3_Company.PerformClick()
        Main.Menu6_ProgRec.PerformClick()
        Main.Menu7_Cascade.PerformClick()
        Dim Windows() As Form = Main.MdiChildren
        Assert.Equal(2, Windows.Length)
        Assert.True(Windows(1).Top > Windows(0).Top And Windows(1).Left > Windows(0).Left)
        Main.Menu7_Clear.PerformClick()
        Assert.Empty(Main.MdiChildren)
        Main.Hide()
    End Sub

    ' Log off: cancelled, the main window stays; confirmed, the backup is offered and, even when
    ' skipped, the program closes. Closing the window without the log-off button asks for the
    ' backup first and stays open when it is skipped. (A main window of its own: the device code
    ' keeps the first one.)
    <Fact>
    Public Sub LogOffAsksThenOffersTheBackupAndCloses()
        Dim Main As ObnoLio.FormMain = MainWindow(New ObnoLio.FormMain)
        ObnoLio.Var_CheckLogOff = True
        Dim Skip As Func(Of Form, String, Boolean) = Function(f, Text) TypeOf f Is ObnoLio.Form_PRL_Database AndAlso CloseWith(CType(f, ObnoLio.Form_PRL_Database).btn_cancel_dir1)
        Assert.Equal({ObnoLio.LangText("Backup database")}, Answering(Sub() Main.Close(), Skip))
        Assert.True(Main.Visible)
        Answering(Sub() Press(Main, "BtnMain_LogOut_Click"), Function(f, Text) TypeOf f Is ObnoLio.DialogLogOffApplication AndAlso CloseWith(CType(f, ObnoLio.DialogLogOffApplication).Cancel_Button))
        Assert.True(Main.Visible)
        Assert.Equal({"DialogLogOffApplication", ObnoLio.LangText("Backup database")},
                     Answering(Sub() Press(Main, "BtnMain_LogOut_Click"), Function(f, Text) If(TypeOf f Is ObnoLio.DialogLogOffApplication, CloseWith(CType(f, ObnoLio.DialogLogOffApplication).OK_Button), Skip(f, Text))))
        Assert.True(Main.IsDisposed)
    End Sub

    ' Application log: it lists the month's failed login; deleting the month (the verify window
    ' answered by the administrator, the question by Yes) leaves only the deletion's own entry.
    <Fact>
    Public Sub ApplicationLogListsALoginAndDeletesTheMonth()
        Dim Main As ObnoLio.FormMain = MainWindow()
        Using Login As ObnoLio.Form_PRL_Login = UnregisteredLogin(Nothing)
            Login.txtlogin_admin.Text = "admin" : Login.txtlogin_pass.Text = "wrong"
            Press(Login, "OK_Click")
            Login.Hide()
        End Using
        Main.Menu6_ProgRec.PerformClick()
        Dim Log As ObnoLio.Form_SoftwareLogInfo = Main.MdiChildren.OfType(Of ObnoLio.Form_SoftwareLogInfo).Single()
        Log.TSB_Find.PerformClick()
        Assert.Equal(ObnoLio.LangText("Login") & ObnoLio.LangText("Failed"), Log.DataGridViewLog.Rows(0).Cells(2).Value)
        Dim Met As List(Of String) = Answering(Sub() Log.TSMI_Del.PerformClick(), Function(f, Text)
                                                                                      If TypeOf f Is ObnoLio.FormVerifyAction Then
                                                                                          CType(f, ObnoLio.FormVerifyAction).txtlogin_admin.Text = "admin"
                                                                                          CType(f, ObnoLio.FormVerifyAction).txtlogin_pass.Text = "admin"
                                                                                          Return CloseWith(CType(f, ObnoLio.FormVerifyAction).OK)
                                                                                      End If
                                                                                      If Text.EndsWith(ObnoLio.LangText("Yes or No?")) Then f.DialogResult = DialogResult.Yes
                                                                                      Return False
                                                                                  End Function)
        Assert.Equal(ObnoLio.LangText("Delete successfully"), Met.Last())
        Assert.Equal({ObnoLio.LangText("Delete application log")}, Log.DataGridViewLog.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value))
        Main.Menu7_Clear.PerformClick()
        Main.Hide()
    End Sub

    ' Verify privilege, as the application log's delete asks it: an empty or wrong password is
    ' refused (no question, the log stays); the administrator's own goes on to the question.
    <Fact>
    Public Sub VerifyPrivilegeRefusesAWrongPassword()
        Dim Main As ObnoLio.FormMain = MainWindow()
        Main.Menu6_ProgRec.PerformClick()
        Dim Log As ObnoLio.Form_SoftwareLogInfo = Main.MdiChildren.OfType(Of ObnoLio.Form_SoftwareLogInfo).Single()
        Log.TSB_Find.PerformClick()
        Dim Rows As Integer = Log.DataGridViewLog.Rows.Count
        For Each Password As String In {"", "wrongpw", "admin"}
            Dim Met As List(Of String) = Answering(Sub() Log.TSMI_Del.PerformClick(), Function(f, Text)
                                                                                          If Not TypeOf f Is ObnoLio.FormVerifyAction Then Return False
                                                                                          CType(f, ObnoLio.FormVerifyAction).txtlogin_admin.Text = "admin"
                                                                                          CType(f, ObnoLio.FormVerifyAction).txtlogin_pass.Text = Password
                                                                                          Return CloseWith(CType(f, ObnoLio.FormVerifyAction).OK)
                                                                                      End Function)
            Assert.Equal(Password = "admin", Met.Last().EndsWith(ObnoLio.LangText("Yes or No?")))
        Next
        Log.TSB_Find.PerformClick()
        Assert.Equal(Rows, Log.DataGridViewLog.Rows.Count)
        Main.Menu7_Clear.PerformClick()
        Main.Hide()
    End Sub

    ' Select database: the window shows the database the program uses and its test connects to
    ' it; a file that is not the program's database is refused.
    <Fact>
    Public Sub SelectDatabaseShowsAndTestsTheDatabase()
        Dim Main As ObnoLio.FormMain = MainWindow()
        Main.Menu1_SetDatabase.PerformClick()
        Dim SetDb As ObnoLio.Form_SET_Database = Main.MdiChildren.OfType(Of ObnoLio.Form_SET_Database).Single()
        Assert.Equal(ObnoLio.App_strConnection, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SetDb.TextBoxConn.Text & ";Jet OLEDB:Database Password=" & SetDb.TextBoxPass.Text & ";")
        Assert.Equal({ObnoLio.LangText("Connected")}, Answering(Sub() SetDb.BTN_TEST.PerformClick()))
        SetDb.TextBoxConn.Text = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SytaToDB.sql")
        Assert.Equal({ObnoLio.LangText("Connection failed")}, Answering(Sub() SetDb.BTN_TEST.PerformClick()))
        Main.Menu7_Clear.PerformClick()
        Main.Hide()
    End Sub

    ' Backup: the folder chosen, the copy is named after today and keeps the database as it was
    ' when a row is added afterwards.
    <Fact>
    Public Sub BackupKeepsTheDatabaseAsItWas()
        Dim Main As ObnoLio.FormMain = MainWindow()
        Assert.True(QueryAllCompany.AddNewCompany(Enumerable.Repeat("Earlier Co", 13).ToArray(), Nothing))
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "obnolio-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Main.Menu1_Backup.PerformClick()
        Dim Backup As ObnoLio.Form_PRL_Database = Main.MdiChildren.OfType(Of ObnoLio.Form_PRL_Database).Single()
        Backup.Folder_PRL.SelectedPath = Folder
        Answering(Sub() Backup.BTN_Show_dir1.PerformClick(), InTurn(Sub(Dialog) Dialog.AcceptButton.PerformClick()))
        Assert.Equal("Backup" & Now.ToString("ddMMyyyy") & ".mdb", Backup.TB_File_Name.Text)
        Assert.StartsWith(ObnoLio.LangText("Backup database successfully"), Answering(Sub() Backup.Btn_Save_db.PerformClick()).Single())
        Dim Copy As String = Path.Combine(Folder, "Backup" & Now.ToString("ddMMyyyy") & ".mdb")
        Assert.True(QueryAllCompany.AddNewCompany(Enumerable.Repeat("Later Co", 13).ToArray(), Nothing))
        Assert.Equal(2, Table("ALL_Company").Rows.Count)
        Assert.Equal(1, Table("ALL_Company", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Copy & ";Jet OLEDB:Database Password=;").Rows.Count)
        Main.Menu7_Clear.PerformClick()
        Main.Hide()
    End Sub

    ' Upgrade at the login: a database whose step 2 added Emp_AdminEvent (Emp_AdminText never
    ' was) goes on past step 4.
    <Fact>
    Public Sub UpgradeGoesOnPastStepFour()
        LogIn()
        QueryConfiguration.Update("Database_Version", "db4")
        Answering(Sub() ObnoLio.VerifyDatabaseVersion())
        Assert.NotEqual("db4", Table("App_SoftSetting").Select("Cf_Name = 'Database_Version'")(0)("Cf_Value1"))
    End Sub

    ' Another .mdb: its users become employees of the first department (SSN, else badge number),
    ' then its check records become time records of those employees, in and out.
    <Fact>
    Public Sub OtherDatabaseGivesEmployeesAndTimeRecords()
        LogIn()
        QueryAllCompany.AddNewCompany(Enumerable.Repeat("Co", 13).ToArray(), Nothing)
        QueryAllDepartment.AddNewDepartment("First", CInt(Table("ALL_Company").Rows(0)("Company_ID")), 0)
        Dim Other As String = Path.Combine(Path.GetTempPath(), "obnolio-tests", Guid.NewGuid().ToString("N") & ".mdb")
        Using cn As New SqliteConnection("Data Source=" & Other)
            cn.Open()
            Using cmd As New SqliteCommand("CREATE TABLE USERINFO(USERID INT, Badgenumber TEXT, SSN TEXT, Name TEXT);" &
                                           "CREATE TABLE CHECKINOUT(USERID INT, CHECKTIME DATETIME, CHECKTYPE TEXT, VERIFYCODE INT);" &
                                           "INSERT INTO USERINFO VALUES (1, '101', 'S101', 'Ann'), (2, '102', NULL, 'Bob');" &
                                           "INSERT INTO CHECKINOUT VALUES (1, '2024-03-04 08:01:00', 'I', 1), (2, '2024-03-04 17:30:00', 'O', 1);", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Using Delegate_ As New ObnoLio.FormDelegateMDB
            Delegate_.Show()
            Delegate_.txtFilePath.Text = Other
            For Each Import As Button In {Delegate_.btnSync, Delegate_.btnAtt}
                Import.PerformClick()
                WaitFor(Function() Delegate_.lblStatus.Text.Contains("completed"))
            Next
        End Using
        Assert.Equal({"S101/Ann", "102/Bob"}, Table("ALL_Employee").Rows.Cast(Of DataRow).Select(Function(r) r("Emp_SN") & "/" & r("Emp_Name")))
        Assert.Equal({"S101 08:01 0", "102 17:30 1"}, Table("ATT_InOut").Rows.Cast(Of DataRow).Select(Function(r) r("Emp_ID") & " " & CDate(r("Emp_InOut")).ToString("HH:mm") & " " & r("Emp_dwInOutMode")))
    End Sub

    Private Shared Function CloseWith(ByVal Button As Button) As Boolean
        Button.PerformClick()
        Return True
    End Function
End Class
