''' <summary>
''' Company list (ALL_Company). The detail grid holds one row per text field, in the order that
''' QueryAllCompany takes them in DataStrStack; the picture box holds the logo. A double-click on
''' the picture box loads a logo from a file.
''' </summary>
Public Class FormCompany

    Private DT_Company As DataTable = Nothing
    Private DT_CompanyFlag As Boolean
    ''' <summary>
    ''' 0 while a new company is entered; otherwise the Company_ID shown in the detail grid, which
    ''' Save and Delete act on.
    ''' </summary>
    Private NowCompanyID As Integer = 0
    ''' <summary>
    ''' Bytes of the logo that Save sends. ShowCompany fills it from Company_Logo, a double-click on
    ''' the picture box replaces it, and NewCompany clears it. It is Nothing when the shown company
    ''' has no logo.
    ''' </summary>
    Private NowLogo As Byte() = Nothing
    ''' <summary>
    ''' FieldName and FieldText are parallel arrays. Index i gives both the ALL_Company column and
    ''' the caption of detail row i. Save reads detail rows 0 to 12 in this order. All 13 entries
    ''' must therefore stay aligned with each other and with the order QueryAllCompany expects.
    ''' Index 0, the company name, is the field that Save requires and checks for duplicates.
    ''' </summary>
    Private FieldName() As String = {"Company_Name", "Company_Address", "Company_Name_EN", "Company_Address_EN", "Company_tel", "Company_Fax", "Company_Email", "Company_Website", "Company_Bank_Acc_Name", "Company_Bank_Acc_Bank", "Company_Bank_Acc_Local", "Company_Bank_Acc_Type", "Company_Bank_Acc_No"}
    Private FieldText() As String = {"Company name", "Address", "Company name (EN)", "Address (EN)", "Tel", "Fax", "Email", "Website", "Acc name", "Bank", "Branch", "Acc type", "Acc No"}

    ''' <summary>
    ''' The 13 detail rows are built before RefreshCompany runs, because ShowCompany writes into
    ''' dgvDetail.Rows(i) by index.
    ''' </summary>
    Private Sub FormCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To FieldName.Length - 1
            dgvDetail.Rows.Add(LangText(FieldText(i)), "")
        Next
        ' Without privilege 63 the list can only be viewed.
        TSBar.Enabled = GetPrivilege(63)

        TSB_Add.Text = LangText("Add")
        TSB_Save.Text = LangText("Save")
        TSB_Delete.Text = LangText("Delete")
        Company_ID.HeaderText = LangText("Id")
        Company_Name.HeaderText = LangText("Company name")
        Detail_Item.HeaderText = LangText("Item")
        tsbl_txt.Text = LangText("Status :")
        tsbl_prefix.Text = LangText("Ready")
        Me.Text = LangText("Company")

        RefreshCompany()
    End Sub

    ''' <summary>
    ''' Reloads the list and selects the company that was shown before, if it still exists.
    ''' </summary>
    Private Sub RefreshCompany()
        ' The ID is kept first because NewCompany below resets NowCompanyID to 0. For example,
        ' after company 5 is edited, the row whose Company_ID is 5 is selected again.
        Dim KeepID As Integer = NowCompanyID
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Company", "ORDER BY Company_ID ASC", DT_Company, DT_CompanyFlag)
        dgvCompany.Rows.Clear()
        For Each DR As DataRow In DT_Company.Rows
            dgvCompany.Rows.Add(DR("Company_ID"), DR("Company_Name"))
        Next
        dgvCompany.ClearSelection()
        NewCompany()
        ' Setting Selected may raise SelectionChanged. ShowCompany is also called directly, so the
        ' details appear either way.
        For Each row As DataGridViewRow In dgvCompany.Rows
            If CInt(row.Cells("Company_ID").Value) = KeepID Then
                row.Selected = True
                ShowCompany()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns to the new-entry state: with NowCompanyID 0, Save adds instead of updating. Only
    ''' column 1 is cleared, so the captions stay.
    ''' </summary>
    Private Sub NewCompany()
        NowCompanyID = 0
        NowLogo = Nothing
        PB_Logo.Image = Nothing
        For Each row As DataGridViewRow In dgvDetail.Rows
            row.Cells(1).Value = ""
        Next
    End Sub

    ''' <summary>
    ''' Starts from the blank state, so with no selected row the form shows an empty new company.
    ''' Each selected grid row is matched to DT_Company by Company_ID, and detail row i is filled
    ''' from column FieldName(i).
    ''' </summary>
    Private Sub ShowCompany()
        NewCompany()
        For Each row As DataGridViewRow In dgvCompany.SelectedRows
            For Each DR As DataRow In DT_Company.Rows
                If CInt(DR("Company_ID")) = CInt(row.Cells("Company_ID").Value) Then
                    NowCompanyID = CInt(DR("Company_ID"))
                    For i As Integer = 0 To FieldName.Length - 1
                        dgvDetail.Rows(i).Cells(1).Value = DR(FieldName(i)).ToString
                    Next
                    ' A DBNull logo leaves NowLogo as Nothing and the picture box empty, as
                    ' NewCompany set them.
                    If Not IsDBNull(DR("Company_Logo")) Then
                        NowLogo = DR("Company_Logo")
                        PB_Logo.Image = Byte2Image(NowLogo)
                    End If
                    Exit For
                End If
            Next
        Next
    End Sub

    Private Sub dgvCompany_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCompany.SelectionChanged
        ShowCompany()
    End Sub

    Private Sub TSB_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Add.Click
        dgvCompany.ClearSelection()
        NewCompany()
        tsbl_prefix.Text = LangText("Ready")
    End Sub

    Private Sub TSB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Save.Click
        ' EndEdit commits a value still in the cell editor, so the text being typed is included in
        ' DataStrStack.
        dgvDetail.EndEdit()
        Dim DataStrStack(12) As String
        For i As Integer = 0 To 12
            DataStrStack(i) = CStr(dgvDetail.Rows(i).Cells(1).Value)
        Next
        ' Trim only blocks a name made of spaces; the stored name is not trimmed. The duplicate
        ' check compares the untrimmed text, so "ABC " and "ABC" count as different names.
        If Trim(DataStrStack(0)) = "" Then
            tsbl_prefix.Text = LangText("Please enter") & " " & LangText("Company name")
            Exit Sub
        End If
        ' The trees of the other screens find a company by its name, so a name is used once.
        For Each DR As DataRow In DT_Company.Rows
            ' The row with the company's own ID is skipped, so saving an unchanged name on an edit
            ' passes.
            If CStr(DR("Company_Name")) = DataStrStack(0) And CInt(DR("Company_ID")) <> NowCompanyID Then
                tsbl_prefix.Text = LangText("Items already")
                Exit Sub
            End If
        Next

        Dim IsNew As Boolean = (NowCompanyID = 0)
        Dim SaveOK As Boolean = False
        If IsNew Then
            SaveOK = SytaToDatabase.QueryAllCompany.AddNewCompany(DataStrStack, NowLogo)
        Else
            ' An exception from UpdateCompany is turned into the "Save failed" status.
            Try
                SaveOK = SytaToDatabase.QueryAllCompany.UpdateCompany(DataStrStack, NowLogo, NowCompanyID)
            Catch ex As Exception
                SaveOK = False
            End Try
        End If
        If SaveOK Then
            SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Company"), LangTextID(IIf(IsNew, "Add", "Edit")))
            ' RefreshCompany reselects an edited company by its kept ID. For a new company
            ' NowCompanyID was 0, so the block below selects it instead.
            RefreshCompany()
            ' A new company has the highest ID, so it is the last row of the list.
            If IsNew And dgvCompany.Rows.Count > 0 Then
                dgvCompany.Rows(dgvCompany.Rows.Count - 1).Selected = True
                ShowCompany()
            End If
            tsbl_prefix.Text = LangText("Save successfully")
        Else
            tsbl_prefix.Text = LangText("Save failed")
        End If
    End Sub

    Private Sub TSB_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Delete.Click
        ' In the new-entry state there is nothing to delete. Button2 makes No the default answer.
        If NowCompanyID = 0 Then Exit Sub
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            DeleteCompany()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the shown company. A company that still has departments stays.
    ''' </summary>
    Friend Sub DeleteCompany()
        ' DeleteCompany asks no confirmation itself. It reads Company_ID from every department
        ' row, and any one match stops the delete.
        Dim DT_Dept As DataTable = Nothing
        Dim DT_DeptFlag As Boolean
        SytaToDatabase.QuerySelectCommand.GetTable("Company_ID", "ALL_Department", "", DT_Dept, DT_DeptFlag)
        For Each DR As DataRow In DT_Dept.Rows
            If CInt(DR("Company_ID")) = NowCompanyID Then
                tsbl_prefix.Text = LangText("Also contains information on department. Not allowed to delete.")
                Exit Sub
            End If
        Next
        ' After a delete, RefreshCompany finds no row with the old ID, so the form falls back to
        ' the blank new-company state.
        If SytaToDatabase.QueryAllCompany.DeleteCompany(NowCompanyID) Then
            SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Company"), LangTextID("Delete"))
            RefreshCompany()
            tsbl_prefix.Text = LangText("Delete successfully")
        Else
            tsbl_prefix.Text = LangText("Delete failed")
        End If
    End Sub

    ''' <summary>
    ''' The chosen file is held only in NowLogo and the picture box until Save writes it. Cancelling
    ''' the dialog keeps the current logo.
    ''' </summary>
    Private Sub PB_Logo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_Logo.DoubleClick
        Dim OFD As New OpenFileDialog
        OFD.Title = LangText("Select image file")
        OFD.Filter = "Image Files (*.jpg;*.gif;*.bmp;*.png)|*.jpg;*.gif;*.bmp;*.png"
        If OFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            NowLogo = GetPhoto(OFD.FileName)
            PB_Logo.Image = Byte2Image(NowLogo)
        End If
    End Sub

End Class
