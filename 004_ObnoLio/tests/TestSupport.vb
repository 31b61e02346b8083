Imports System.IO
Imports Mono.Data.Sqlite

' The program keeps its state in globals (connection string, logged-in administrator): one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared set-up for the tests: a fresh copy of the program's database for each test that asks.
''' </summary>
Public Module TestSupport

    ''' <summary>
    ''' Makes a new database file from SytaToDB.sql (the schema and first rows that ship with the
    ''' program) and points the program's connection string, and the config file's as read, at
    ''' it, as the splash screen does.
    ''' </summary>
    Public Function FreshDatabase() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "obnolio-tests")
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, Guid.NewGuid().ToString("N") & ".mdb")
        Dim sql As String = System.IO.File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SytaToDB.sql"))
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ObnoLio.App_strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file & ";Jet OLEDB:Database Password=;"
        ' The forms that read the config file's connection string (as the splash screen leaves it)
        ' get it from where Mono keeps the file once read.
        Dim Setting As Configuration.ConnectionStringSettings = Configuration.ConfigurationManager.ConnectionStrings("ObnoLio.My.MySettings.SytaToConnectionString")
        If Setting Is Nothing Then
            Configuration.ConfigurationManager.ConnectionStrings.Add(New Configuration.ConnectionStringSettings("ObnoLio.My.MySettings.SytaToConnectionString", ObnoLio.App_strConnection))
        Else
            Setting.ConnectionString = ObnoLio.App_strConnection
        End If
        Return file
    End Function

    ''' <summary>
    ''' A fresh database and the seeded administrator logged in by the login form's own success
    ''' path (CheckUser, VerifyDatabaseVersion, Var_NowAdmin), behind the licence check.
    ''' </summary>
    Public Sub LogIn(Optional ByVal Name As String = "admin", Optional ByVal Password As String = "admin")
        FreshDatabase()
        ObnoLio.LoadLanguage()
        Dim Login As String = "", Privilege() As Boolean = Nothing
        Assert.True(ObnoLio.SytaToDatabase.QuerySelectCompare.CheckUser(Name, Password, Login, Privilege))
        ObnoLio.VerifyDatabaseVersion()
        ObnoLio.Var_NowAdmin = Login
    End Sub

    ''' <summary>
    ''' Runs action while a timer answers each modal window it brings up: by reply (given the
    ''' window and its text) where reply takes it, else by closing it. Gives the texts of the
    ''' windows met: a message box's text, else the title.
    ''' </summary>
    Public Function Answering(ByVal action As Action, Optional ByVal reply As Func(Of Windows.Forms.Form, String, Boolean) = Nothing) As List(Of String)
        Dim Met As New List(Of String)
        Using t As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Where(Function(x) x.Modal).ToArray()
                                       Dim Text As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       Met.Add(If(Text Is Nothing, f.Text, CStr(Text.GetValue(f))))
                                       If reply Is Nothing OrElse Not reply(f, Met.Last()) Then f.Close()
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return Met
    End Function

End Module
