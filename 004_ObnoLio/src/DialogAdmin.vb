''' <summary>
''' New administrator (App_Administrator): a name and a password entered twice. The new
''' administrator starts without privileges and departments; FormAdminManage's trees give them.
''' </summary>
Public Class DialogAdmin

    Private Sub DialogAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtName.Text = ""
        TxtPassword.Text = ""
        TxtAgain.Text = ""
        Label1.Text = LangText("Username")
        Label2.Text = LangText("Password")
        Label3.Text = LangText("Again")
        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")
        Me.Text = LangText("Administrator")
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim ErrorText As String = SaveAdmin()
        If ErrorText = "" Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show(ErrorText, LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns "" once the administrator is saved, otherwise the reason it was refused.
    ''' </summary>
    Friend Function SaveAdmin() As String
        Dim ErrorText As String = CheckAdminName(TxtName.Text, 0)
        If ErrorText <> "" Then Return ErrorText
        If Len(TxtPassword.Text) = 0 Then Return LangText("Please enter complete information")
        If TxtPassword.Text <> TxtAgain.Text Then Return LangText("Password is incorrect")
        ' One slot per privilege node Tag, as FormAdminManage saves them; slot 0 of the viewer
        ' list holds the companies.
        Dim AdminPriv(255) As Boolean
        Dim ViewDepart() As String = {"Comp0"}
        If Not SytaToDatabase.QueryAllAdministrator.AddNewAdmin(TxtName.Text, TxtPassword.Text, AdminPriv, ViewDepart) Then
            Return LangText("Save failed")
        End If
        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Administrator"), LangTextID("Add"))
        Return ""
    End Function

    ''' <summary>
    ''' Administrators are found by their name (FormAdminManage, login), so a name must be given,
    ''' in English, and not be used by another administrator than AdminID.
    ''' </summary>
    Friend Shared Function CheckAdminName(ByVal AdminName As String, ByVal AdminID As Integer) As String
        If Len(Trim(AdminName)) = 0 Then Return LangText("Please enter complete information")
        For Each NameChar As Char In AdminName
            If AscW(NameChar) > 127 Then Return LangText("Administrator must be in English only")
        Next
        Dim DT_Admin As DataTable = Nothing
        Dim DT_AdminFlag As Boolean
        SytaToDatabase.QuerySelectCommand.GetTable("*", "App_Administrator", "", DT_Admin, DT_AdminFlag)
        For Each DR As DataRow In DT_Admin.Rows
            If CInt(DR("Admin_ID")) <> AdminID AndAlso ConvertDataType.ObjectByteArrayConverter.ByteArrayToObject(DR("Admin_Name")) = AdminName Then
                Return LangText("Items already")
            End If
        Next
        Return ""
    End Function

End Class
