Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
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
        ' Each test starts the program's windows anew, as a new start does: the default instances
        ' (My.Forms) that earlier tests left, made on other threads of the runner, are dropped.
        Dim Forms As Object = ObnoLio.My.MyProject.Forms
        For Each Field As FieldInfo In Forms.GetType().GetFields().Where(Function(f) f.Name.StartsWith("m_"))
            Dim Window As Form = TryCast(Field.GetValue(Forms), Form)
            If Window IsNot Nothing Then
                Window.Dispose()
                Field.SetValue(Forms, Nothing)
            End If
        Next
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
    ''' Runs Action as a click does; each modal window it shows, also from inside another one, is
    ''' handed to Reply once each time it is shown (with its text: a message box's text, else the
    ''' title); Reply works it as the user would and returns True, or False to have it closed. What
    ''' Reply throws closes its window and is thrown here. Gives the texts of the windows met.
    ''' </summary>
    Public Function Answering(ByVal Action As Action, Optional ByVal Reply As Func(Of Form, String, Boolean) = Nothing) As List(Of String)
        Dim Met As New List(Of String)
        Dim Seen As New HashSet(Of Form)
        Dim Failure As Exception = Nothing
        Using Clock As New Timer With {.Interval = 50}
            AddHandler Clock.Tick, Sub()
                                       For Each Dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso Seen.Add(f)).ToArray()
                                           ' Hidden, it is a new window when shown again.
                                           Dim Hidden As EventHandler = Nothing
                                           Hidden = Sub()
                                                        If Dialog.Visible Then Exit Sub
                                                        Seen.Remove(Dialog)
                                                        RemoveHandler Dialog.VisibleChanged, Hidden
                                                    End Sub
                                           AddHandler Dialog.VisibleChanged, Hidden
                                           Dim Field As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           Dim Text As String = If(Field Is Nothing, Dialog.Text, CStr(Field.GetValue(Dialog)))
                                           Met.Add(Text)
                                           ' Answered from the dialog's own loop, where the clock goes on ticking.
                                           Dialog.BeginInvoke(Sub()
                                                                  Try
                                                                      If Reply Is Nothing OrElse Not Reply(Dialog, Text) Then Dialog.Close()
                                                                  Catch ex As Exception
                                                                      Failure = If(Failure, ex)
                                                                      Dialog.Close()
                                                                  End Try
                                                              End Sub)
                                       Next
                                   End Sub
            Clock.Start()
            Action()
        End Using
        If Failure IsNot Nothing Then Throw New Exception("Answering a dialog failed", Failure)
        Return Met
    End Function

    ''' <summary>
    ''' Answering as a user who agrees: the program's message boxes are answered Yes (or OK), every
    ''' other window goes to Answer, and one that Answer leaves open is closed.
    ''' </summary>
    Public Sub Answering(ByVal Action As Action, ByVal Answer As Action(Of Form))
        Answering(Action, Function(Dialog As Form, Text As String)
                              Dim Agree As Button = Dialog.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Yes" OrElse b.Text = "OK")
                              If Dialog.GetType().Name = "MessageBoxForm" AndAlso Agree IsNot Nothing Then
                                  Agree.PerformClick()
                              Else
                                  Answer(Dialog)
                              End If
                              Return Not Dialog.Visible
                          End Function)
    End Sub

    ''' <summary>
    ''' A Reply for Answering that hands the windows met to Answers in turn, one each; the windows
    ''' after them are closed.
    ''' </summary>
    Public Function InTurn(ByVal ParamArray Answers() As Action(Of Form)) As Func(Of Form, String, Boolean)
        Dim Queue As New Queue(Of Action(Of Form))(Answers)
        Return Function(Dialog As Form, Text As String)
                   If Queue.Count = 0 Then Return False
                   Queue.Dequeue()(Dialog)
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' The rows of the program's table Name as its own queries read them (Condition: WHERE, ORDER BY).
    ''' </summary>
    Public Function Table(ByVal Name As String, Optional ByVal Condition As String = "") As DataTable
        Dim DT As DataTable = Nothing
        ObnoLio.SytaToDatabase.QuerySelectCommand.ReadTable("*", Name, Condition, DT)
        Return DT
    End Function

    ''' <summary>
    ''' Runs the program's messages until Done holds or Seconds have passed; tells whether Done holds.
    ''' </summary>
    Public Function WaitFor(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Integer = 30) As Boolean
        Dim Deadline As Date = Now.AddSeconds(Seconds)
        Do Until Done() OrElse Now > Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return Done()
    End Function

    ''' <summary>
    ''' Runs the form's own handler, as its button (or with e, the mouse) does.
    ''' </summary>
    Public Sub Press(ByVal Form As Form, ByVal Handler As String, Optional ByVal e As EventArgs = Nothing)
        Form.GetType().GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, New Object() {Form, If(e, EventArgs.Empty)})
    End Sub

End Module
