''' <summary>
''' Shows a splash screen that works out the database connection on load, then steps a progress bar
''' on a timer before opening the login form. Load cuts the Jet connection string from the exe
''' config into a path and a password by fixed offsets. A |DataDirectory| path is rewritten as an
''' absolute path with an encrypted password, and the program restarts; any other path has its
''' password decrypted into App_strConnection. When the bar reaches 20, ReadConfig loads the
''' App_SoftSetting rows into shared settings. If that fails, Form_SET_Database opens and the
''' program ends; if it succeeds, the final tick shows Form_PRL_Login.
''' </summary>
Public NotInheritable Class Form_SplashScreen
    Dim FolderBrowser_open_prl As String = ""
    Dim File_Restore_prl As String = ""
    Dim connectionStr As String = ""
    Dim StrPathDatabaseAll As String = ""
    Dim StrPathDatabase As String = ""
    Dim StrPasswordDatabase As String = ""
    Dim StrLength As Integer = 0
    Dim Splitcount As Integer = 0
    Dim Pathcount As Integer = 0
    Dim Passcount As Integer = 0
    Dim BK_first As Boolean = True
    Private Sub Form_SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ProcessChk As Process
        For Each ProcessChk In Process.GetProcesses()
            ' A process that ends while the list is read has no name any more.
            Try
                ' Comparing Ids skips the current process, so only another process with this name
                ' asks the application to exit.
                If ProcessChk.ProcessName.ToLower = "sytato software" AndAlso ProcessChk.Id <> Process.GetCurrentProcess().Id Then
                    Application.Exit()
                End If
            Catch ex As InvalidOperationException
            End Try
        Next

        Label3.Text = "CopyRight@ " & LangText(ObnoLio_Name)
        StrPathDatabaseAll = System.Configuration.ConfigurationManager.ConnectionStrings("ObnoLio.My.MySettings.SytaToConnectionString").ConnectionString
        StrLength = StrPathDatabaseAll.Length
        ' The offsets below assume the exact layout written by Form_SET_Database and by the
        ' |DataDirectory| branch below, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=<path>;Jet
        ' OLEDB:Database Password=<pwd>;". Any other layout gives a wrong path and password.
        Splitcount = StrPathDatabaseAll.LastIndexOf("Database Password=")
        ' For Data Source=C:\a.mdb (8 characters), "Database Password=" sits at index 64, so
        ' Pathcount is 18 and Mid below takes 18 - 10 = 8 characters starting at position 46.
        Pathcount = Splitcount - 46
        ' Adding 19 steps past the 18-character key and turns the 0-based index into the 1-based
        ' position Mid expects.
        Passcount = Splitcount + 19
        ' If the key is missing, LastIndexOf returns -1, this length becomes -57 and Mid throws an
        ' ArgumentException.
        StrPathDatabase = Mid(StrPathDatabaseAll, 46, Pathcount - 10)
        ' The length stops one short of the end, which drops the trailing semicolon; with password
        ' "xyz" and the path above, the string is 86 long, Passcount is 83 and Mid takes 3
        ' characters.
        StrPasswordDatabase = Mid(StrPathDatabaseAll, Passcount, StrLength - Passcount)
        ' Only the unresolved |DataDirectory| path is rewritten. Any other path is taken to
        ' already hold an encrypted password and is decrypted by the RDeCrypt call at the end of
        ' this Load.
        If Trim(StrPathDatabase) = "|DataDirectory|\SytaToDB.mdb" Then

            ' This drops the 15-character "|DataDirectory|" and keeps "\SytaToDB.mdb".
            Dim Path As String = Mid(StrPathDatabase, 16)
            ' The password is stored encrypted from here on, which is why the RDeCrypt call below
            ' decrypts it.
            Dim Password As String = SytaToCrypt.StringCrypt.RCrypt(StrPasswordDatabase)
            ' Application.StartupPath has no trailing backslash, so the kept "\SytaToDB.mdb" joins
            ' it into a full file path.
            StrPathDatabase = Application.StartupPath & Path
            connectionStr = ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & StrPathDatabase & ";Jet OLEDB:Database Password=" & Password & ";")
            ' Saving with ConfigurationSaveMode.Modified writes only the changed connection string
            ' back to the exe's .config file, and RefreshSection makes later reads in this process
            ' see the new value instead of the cached one.
            Dim config As System.Configuration.Configuration = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
            config.ConnectionStrings.ConnectionStrings("ObnoLio.My.MySettings.SytaToConnectionString").ConnectionString = connectionStr
            config.Save(System.Configuration.ConfigurationSaveMode.Modified)
            System.Configuration.ConfigurationManager.RefreshSection("connectionStrings")

            Var_CheckLogOff = False

            ' After the restart the stored path is absolute, so the next Load skips this branch
            ' and decrypts the password it just stored.
            Application.Restart()
        End If
        ' The decrypted password and the parsed path form the shared App_strConnection, and
        ' VarUnKnowDB set to False lets the last timer tick open the login form.
        Dim PasswordOK As String = SytaToCrypt.StringCrypt.RDeCrypt(StrPasswordDatabase)
        App_strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & StrPathDatabase & ";Jet OLEDB:Database Password=" & PasswordOK & ";"
        VarUnKnowDB = False
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick adds 10, so from a start of 0 the bar reads 10, 20 and so on up to 100; only
        ' the tick that lands exactly on 20 runs the database check, so it runs once, and a start
        ' or step that skips 20 skips the check.
        ProgressBar1.Value = ProgressBar1.Value + 10
        If ProgressBar1.Value <= 19 Then
            Loading.Text = "Initialized Application ....."
        ElseIf ProgressBar1.Value = 20 Then
            Loading.Text = "Checking Database Path ....."
            If ReadConfig() = False Then
                VarUnKnowDB = True
                Form_SET_Database.ShowDialog()
                ' Closing the dialog restarts or ends the program, but under Mono the quit that
                ' Application.Exit posts from the dialog never reaches this loop.
                End
            End If
        ElseIf ProgressBar1.Value <= 40 Then
            Loading.Text = "Loading Algorithm....."

        ElseIf ProgressBar1.Value <= 60 Then
            Loading.Text = "Loading Forms......"
        ElseIf ProgressBar1.Value <= 80 Then
            Loading.Text = "Checking Registration....."
        ElseIf ProgressBar1.Value <= 100 Then
            Loading.Text = "Please Wait ....."
        End If

        If ProgressBar1.Value >= 100 Then
            ' Disposing the timer at 100 stops further ticks, so this block runs once and the bar
            ' is never pushed past 100.
            Timer1.Dispose()
            Me.Visible = False
            If VarUnKnowDB = False Then
                Form_PRL_Login.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns False only when GetTable reports failure, and True otherwise, even for an empty
    ''' table. Rows are matched by Cf_Name, unlisted names are ignored, and a repeated name
    ''' overwrites the earlier row's values.
    ''' </summary>
    Private Function ReadConfig() As Boolean

        Dim UserDataTable As DataTable = Nothing
        ' Resetting both flags before the query keeps them False when their rows are absent.
        Var_AutoConnect = False
        Var_AutoConnectExport = False
        Dim ResultFlag As Boolean = False
        If SytaToDatabase.QuerySelectCommand.GetTable("*", "App_SoftSetting", "", UserDataTable, ResultFlag) Then
            Dim srow As DataRow
            For Each srow In UserDataTable.Rows
                Select Case srow("Cf_Name").ToString
                    Case "Color_Holiday"
                        ' FromWin32 reads the integer as 0x00BBGGRR, so "255" gives red and
                        ' "16711680" gives blue; the text is converted implicitly, so a
                        ' non-numeric value throws rather than falling back.
                        BackColorConFig_Holiday = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value1").ToString)
                        ForeColorConFig_Holiday = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value2").ToString)
                    Case "Color_DayOff"
                        BackColorConFig_DayOff = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value1").ToString)
                        ForeColorConFig_DayOff = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value2").ToString)
                    Case "Color_Leave"
                        BackColorConFig_Leave = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value1").ToString)
                        ForeColorConFig_Leave = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value2").ToString)

                    Case "Color_Late"
                        BackColorConFig_Late = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value1").ToString)
                        ForeColorConFig_Late = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value2").ToString)
                    Case "Color_Early"
                        BackColorConFig_Early = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value1").ToString)
                        ForeColorConFig_Early = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value2").ToString)
                    Case "Color_UnDefine"
                        BackColorConFig_UnDefine = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value1").ToString)
                        ForeColorConFig_UnDefine = System.Drawing.ColorTranslator.FromWin32(srow("Cf_Value2").ToString)
                    Case "Software_Language"
                        Var_Language = srow("Cf_Value1").ToString
                    Case "Software_ShortDate"
                        Var_ShortDate = srow("Cf_Value1").ToString
                    Case "Software_LongDate"
                        Var_LongDate = srow("Cf_Value1").ToString
                    Case "Software_DateYear"
                        Var_Year = srow("Cf_Value1").ToString
                    Case "Transaction_TextExport"
                        Var_AttTransactionExport = srow("Cf_Value2").ToString
                        Var_AttTransactionExportPath = srow("Cf_Value1").ToString

                    Case "AutoConnect_Time"
                        If srow("Cf_Value1").ToString = "Yes" Then
                            Var_AutoConnect = True
                        Else
                            Var_AutoConnect = False
                        End If
                        Var_AutoConnectTime = srow("Cf_Value2").ToString
                        ' Non-numeric text in Cf_Value3 or Cf_Value4 falls back to 0, and numeric
                        ' text is converted on assignment.
                        If IsNumeric(srow("Cf_Value3").ToString) = False Then
                            Var_AutoConnectClearAtt = 0
                        Else
                            Var_AutoConnectClearAtt = srow("Cf_Value3")
                        End If
                        If IsNumeric(srow("Cf_Value4").ToString) = False Then
                            Var_AutoConnectDayLoad = 0
                        Else
                            Var_AutoConnectDayLoad = srow("Cf_Value4")
                        End If
                        ' An empty Cf_Value5 clears all eight day flags, indexes 0 to 7.
                        If srow("Cf_Value5").ToString = "" Then
                            Dim i As Integer
                            For i = 0 To 7
                                Var_AutoConnectDayofWeek(i) = False
                            Next
                        Else
                            ' The text needs at least eight slash-separated parts because indexes
                            ' 0 to 7 are read; "0/1/1/1/1/1/0/0" sets indexes 1 to 5 True, and
                            ' fewer parts throw an IndexOutOfRangeException.
                            Dim Config_DayofWeek = Split(srow("Cf_Value5").ToString, "/")
                            Dim i As Integer
                            For i = 0 To 7
                                If Config_DayofWeek(i) = "1" Then
                                    Var_AutoConnectDayofWeek(i) = True
                                Else
                                    Var_AutoConnectDayofWeek(i) = False
                                End If
                            Next
                        End If
                    Case "AutoConnect_Export"
                        If srow("Cf_Value1").ToString = "Yes" Then
                            Var_AutoConnectExport = True
                        Else
                            Var_AutoConnectExport = False
                        End If
                        ' The export id defaults to 0 and is replaced only when Cf_Value2 is
                        ' numeric.
                        Var_AutoConnectExportID = 0
                        If IsNumeric(srow("Cf_Value2").ToString) = True Then
                            Var_AutoConnectExportID = srow("Cf_Value2").ToString
                        End If

                        Var_AutoConnectExportNameF = srow("Cf_Value3").ToString

                        If IsNumeric(srow("Cf_Value4").ToString) = False Then
                            Var_AutoConnectExportFileNameID = 0
                        Else
                            Var_AutoConnectExportFileNameID = srow("Cf_Value4")
                        End If
                        If IsNumeric(srow("Cf_Value5").ToString) = False Then
                            Var_AutoConnectExportAppendID = 0
                        Else
                            Var_AutoConnectExportAppendID = srow("Cf_Value5")
                        End If
                End Select
            Next
            Return True
        Else
            Return False
        End If
    End Function
End Class
