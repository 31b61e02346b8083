''' <summary>
''' Backs up the application's database file by copying it into a folder the user picks. On load it
''' cuts the file path and password out of the configured connection string. The browse button sets
''' the target folder and proposes a file name. The backup button copies the file, logs the action
''' and closes the form with a result for the caller.
''' </summary>
Public Class Form_PRL_Database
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

    Private Sub BTN_Show_dir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Show_dir1.Click
        If Folder_PRL.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        FolderBrowser_open_prl = Folder_PRL.SelectedPath
        TB_File.Text = FolderBrowser_open_prl
        ' Proposes a default name built from the day, month and year, such as Backup05032024.mdb.
        TB_File_Name.Text = "Backup" & Now.ToString("ddMMyyyy") & ".mdb"

    End Sub

    Private Sub Btn_Save_db_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save_db.Click
        Try

            ' The True flag overwrites an existing backup of the same name. If no folder was
            ' chosen, the target becomes a path beginning with a backslash.
            System.IO.File.Copy(StrPathDatabase, FolderBrowser_open_prl & "\" & TB_File_Name.Text, True)
            SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_Grobal.Var_NowAdmin, LangTextID("Backup database"), FolderBrowser_open_prl & "\" & TB_File_Name.Text)
            MessageBox.Show(LangText("Backup database successfully") & ":" & FolderBrowser_open_prl & "\" & TB_File_Name.Text, LangText("Database Backup"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' Yes is returned and Var_CheckLogOff is cleared only when the form was not opened as
            ' a backup call; otherwise the result is No.
            If Var_Grobal.Var_BackUpCall = False Then
                Var_Grobal.Var_CheckLogOff = False
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Else
                Me.DialogResult = Windows.Forms.DialogResult.No
            End If
            Me.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        FolderBrowser_open_prl = ""
        TB_File.Text = FolderBrowser_open_prl
        TB_File_Name.Text = ""
    End Sub

    Private Sub Form_PRL_Database_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        StrPathDatabaseAll = System.Configuration.ConfigurationManager.ConnectionStrings("ObnoLio.My.MySettings.SytaToConnectionString").ConnectionString
        StrLength = StrPathDatabaseAll.Length
        Splitcount = StrPathDatabaseAll.LastIndexOf("Database Password=")

        Pathcount = Splitcount - 46
        Passcount = Splitcount + 19

        ' The path starts at character 46 and its length is Splitcount minus 56.
        StrPathDatabase = Mid(StrPathDatabaseAll, 46, Pathcount - 10)
        ' The password starts just after the 18-character marker, at 0-based index plus 19, and
        ' stops one character before the end of the string.
        StrPasswordDatabase = Mid(StrPathDatabaseAll, Passcount, StrLength - Passcount)

        Me.Text = LangText("Backup database")
        Label1.Text = LangText("Folder backup")
        Label2.Text = LangText("Database name")
        BTN_Show_dir1.Text = LangText("Open file")
        btn_cancel_dir1.Text = LangText("Cancel")
        Btn_Save_db.Text = LangText("Backup")
    End Sub

    Private Sub btn_cancel_dir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel_dir1.Click
        Me.Close()
    End Sub
End Class
