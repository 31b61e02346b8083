' Lets the user choose an Access .mdb file and its password, check that it opens, and store it in
' the application's configuration file as the connection string. Load reads the saved connection
' string back into the text boxes by fixed character offsets and decrypts the password with
' StringCrypt.RDeCrypt. Save writes the password through StringCrypt.RCrypt, so the two calls must
' round-trip. Test and Save both open the file and read ATT_TimeTable, and Save writes the file
' only after that read succeeds, then logs the change and restarts. While VarUnKnowDB is True,
' closing or cancelling ends the application instead of returning to it.
Imports Microsoft.Win32
Imports ObnoLio.SytaToCrypt
Imports System.Data.OleDb
Imports System.Configuration
Imports System.IO

Public Class Form_SET_Database
    Dim connectionStr As String = ""
    Dim StrPathDatabaseAll As String = ""
    Dim StrPathDatabase As String = ""
    Dim StrPasswordDatabase As String = ""
    ''' <summary>
    ''' Lengths and offsets into the stored connection string, filled in by Load.
    ''' </summary>
    Dim StrLength As Integer = 0
    Dim Splitcount As Integer = 0
    Dim Pathcount As Integer = 0
    Dim Passcount As Integer = 0
    Private Sub Form_SET_Database_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' With no usable database known, this form is the only way forward, so closing it by any
        ' route ends the program.
        If VarUnKnowDB = True Then
            Application.Exit()
        End If
    End Sub
    Private Sub Form_SET_Database_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The splash opens this form before the login has loaded the texts that Save logs with.
        LoadLanguage()
        ' The string is expected as the 45-character Jet prefix ending in "Data Source=", then the
        ' path, then ";Jet OLEDB:Database Password=", the encrypted password and a final ";".
        ' Splitcount is the 0-based start of "Database Password=". The path begins at 1-based
        ' position 46 and has Splitcount-56 characters. The password begins at Splitcount+19, and
        ' its length leaves out the trailing ";". For example, path C:\a.mdb gives Splitcount 64
        ' and Mid(s, 46, 8).
        StrPathDatabaseAll = System.Configuration.ConfigurationManager.ConnectionStrings("ObnoLio.My.MySettings.SytaToConnectionString").ConnectionString
        StrLength = StrPathDatabaseAll.Length
        Splitcount = StrPathDatabaseAll.LastIndexOf("Database Password=")
        Pathcount = Splitcount - 46
        Passcount = Splitcount + 19
        StrPathDatabase = Mid(StrPathDatabaseAll, 46, Pathcount - 10)
        StrPasswordDatabase = Mid(StrPathDatabaseAll, Passcount, StrLength - Passcount)
        TextBoxConn.Text = StrPathDatabase
        ' The config stores the encrypted form, so the box shows the plain password.
        TextBoxPass.Text = StringCrypt.RDeCrypt(StrPasswordDatabase)

        'Catch tranlate
        Me.Text = LangText("Select the database file")
        Label1.Text = LangText("Location")
        Label2.Text = LangText("Password")
        BTN_TEST.Text = LangText("Test")
        Button_Path.Text = LangText("Open file")
        BTN_Save.Text = LangText("Save")
        BTN_Cancel.Text = LangText("Cancel")

    End Sub
    Private Sub BTN_TEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_TEST.Click
        ' Tests what is typed, with the password in plain form, and saves nothing.
        connectionStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBoxConn.Text & ";Jet OLEDB:Database Password=" & TextBoxPass.Text & ";"
        Dim connection As New OleDbConnection(connectionStr)
        Dim dataAdapter As New OleDbDataAdapter()
        Dim ds As New DataSet()
        Dim sqlstr As String
        Try
            ds.Clear()
            sqlstr = "select * from ATT_TimeTable"
            dataAdapter.SelectCommand = New OleDbCommand(sqlstr, connection)
            connection.Open()
            Try
                ' A successful Fill shows that the file opens with this password and has an
                ' ATT_TimeTable table.
                dataAdapter.Fill(ds, "Table_testcon")
                MsgBox(LangText("Connected"), MsgBoxStyle.Information, LangText("Test database connection"))
            Catch ex As Exception
                ' Exit Sub still runs the outer Finally, so the connection is disposed.
                MsgBox(LangText("Connection failed"), MsgBoxStyle.Critical, LangText("Test database connection")) : Exit Sub
            End Try
            connection.Close()

        Catch ex As Exception
            MsgBox(LangText("Connection failed"), MsgBoxStyle.Critical, LangText("Test database connection"))
        Finally
            connection.Dispose()
        End Try

    End Sub
    Private Sub BTN_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Save.Click
        connectionStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBoxConn.Text & ";Jet OLEDB:Database Password=" & TextBoxPass.Text & ";"
        Dim connection As New OleDbConnection(connectionStr)
        Dim dataAdapter As New OleDbDataAdapter()
        Dim ds As New DataSet()
        Dim sqlstr As String
        Try
            ds.Clear()
            sqlstr = "select * from ATT_TimeTable"
            dataAdapter.SelectCommand = New OleDbCommand(sqlstr, connection)
            connection.Open()
            Try
                dataAdapter.Fill(ds, "Table_testcon")
                ' Built again with the password encrypted, because Load decrypts whatever it reads
                ' from the config.
                connectionStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBoxConn.Text & ";Jet OLEDB:Database Password=" & StringCrypt.RCrypt(TextBoxPass.Text) & ";"
                Try
                    Dim config As Configuration
                    config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
                    config.ConnectionStrings.ConnectionStrings("ObnoLio.My.MySettings.SytaToConnectionString").ConnectionString = connectionStr
                    ' Modified mode writes only the changed settings back to the exe's .config
                    ' file.
                    config.Save(ConfigurationSaveMode.Modified)
                Catch exConfig As Exception
                    MsgBox(exConfig.Message, MsgBoxStyle.Critical, LangText("Save")) : Exit Sub
                End Try
                ' Drops the cached section so later ConfigurationManager reads see the new string.
                ConfigurationManager.RefreshSection("connectionStrings")
                MsgBox(LangText("Save Completed"))
                ' The log call needs a user name, and none is logged in while the database is
                ' unknown.
                If VarUnKnowDB = True Then : Var_NowAdmin = "Unknow user" : End If
                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Change location database"), TextBoxConn.Text)
                ' Var_CheckLogOff is cleared before the restart, just as Cancel clears it before
                ' exiting.
                MsgBox(LangText("Restart program"))
                Var_CheckLogOff = False
                Application.Restart()
            Catch ex As Exception
                MsgBox(LangText("Connection failed"), MsgBoxStyle.Critical, LangText("Test database connection")) : Exit Sub
            End Try
            connection.Close()

        Catch ex As Exception
            MsgBox(LangText("Connection failed"), MsgBoxStyle.Critical, LangText("Test database connection"))
        Finally
            connection.Dispose()
        End Try

    End Sub

    Private Sub BTN_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        ' Cancel exits the whole program while no database is known, and otherwise just closes
        ' this form.
        If VarUnKnowDB = True Then : Var_CheckLogOff = False : Application.Exit() : Else : Me.Close() : End If
    End Sub

    ''' <summary>
    ''' Opens the file picker, limited to .mdb files that must exist.
    ''' </summary>
    Private Sub Button_Path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Path.Click
        OFD1.InitialDirectory = "c:"
        OFD1.Title = LangText("Select the database file")
        OFD1.Filter = "Access Files (*.mdb)|*.mdb"
        OFD1.DefaultExt = ".mdb"
        OFD1.FileName = ""
        OFD1.CheckFileExists = True
        OFD1.CheckPathExists = True
        OFD1.ValidateNames = False
        If OFD1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBoxConn.Text = OFD1.FileName
            ' A newly picked file clears the password, so the previous file's password is not
            ' carried over.
            TextBoxPass.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Right-clicking the path box opens the same picker, but unlike Button_Path it keeps the
    ''' password.
    ''' </summary>
    Private Sub TextBoxConn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxConn.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            OFD1.InitialDirectory = "c:"
            OFD1.Title = LangText("Select the database file")
            OFD1.Filter = "Access Files (*.mdb)|*.mdb"
            OFD1.DefaultExt = ".mdb"
            OFD1.FileName = ""
            OFD1.CheckFileExists = True
            OFD1.CheckPathExists = True
            OFD1.ValidateNames = False
            If OFD1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TextBoxConn.Text = OFD1.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' No Handles clause here. New String(6) {} creates seven empty slots, indices 0 to 6.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Var_SuggestString = New String(6) {}

    End Sub
End Class
