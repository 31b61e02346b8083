' Shows and edits one employee's salary periods and special-fix entries in the employee dialog,
' keyed by DBE_EmpID. The refresh routines query the database into DT_EmpIncomeTable and
' DT_EmpSpecialFixTable and copy those rows into a ListView and a DataGridView. Selecting a salary
' item reads its row back from DT_EmpIncomeTable into the form fields, so the table must already
' be loaded. Special-fix edits go through add or edit, then save, which writes every grid row back
' and reloads. EnableSalaryButton and EnableSpecialFixButton switch between browse mode and edit
' mode, where Save is the only enabled button.
Imports System.IO
Imports ObnoLio.SytaToDatabase
Partial Public Class DialogBoxEmployee
    Inherits System.Windows.Forms.Form

#Region " Dim "

#End Region

#Region " Private Function "

    Private Sub refreshListviewSalary()

        ' Rows come newest first by Emp_No and stay in DT_EmpIncomeTable, which
        ' ListViewDateSalary_SelectedIndexChanged searches later.
        QuerySelectCommand.GetTable("*", "ALL_EmployeeIncome", "WHERE Emp_ID = " & DBE_EmpID & " ORDER By Emp_No DESC", DT_EmpIncomeTable, EmpIncomeNFlag)

        Dim DstDate, DendDate As Date

        ListViewDateSalary.BeginUpdate()

        ListViewDateSalary.Items.Clear()

        Dim ReadCount As Integer = 0

        For Each Drow As DataRow In DT_EmpIncomeTable.Rows

            ' Each value goes through ToString and is then converted to Date implicitly, so a
            ' DBNull date becomes an empty string that cannot be converted, and the loop stops
            ' there.
            DstDate = Drow.Item("Emp_DateBegin").ToString
            DendDate = Drow.Item("Emp_DateEnd").ToString

            ' The item text holds Emp_No, which the selection handler uses to find the matching
            ' data row.
            Dim objlsv As New ListViewItem(Drow.Item("Emp_No").ToString)

            objlsv.SubItems.Add(DstDate.ToString("dd/MM/yyyy"))
            objlsv.SubItems.Add(DendDate.ToString("dd/MM/yyyy"))

            ListViewDateSalary.Items.Add(objlsv)

        Next

        ListViewDateSalary.EndUpdate()

        ' After a reload the salary buttons are in browse mode: add, edit and delete are on, and
        ' save is off.
        EnableSalaryButton(True, True, True, False)

    End Sub

    Private Sub RefreshListviewSpecialFix()

        ' The grid is cleared first so that repeated refreshes do not append duplicate rows.
        DataGridView_FixValue.Rows.Clear()

        QuerySelectCommand.GetTable("*", "ALL_EmployeeSpecialFix", "WHERE Emp_ID = " & DBE_EmpID, DT_EmpSpecialFixTable, EmpSpecialFixNFlag)

        For Each Drow As DataRow In DT_EmpSpecialFixTable.Rows

            ' Str(5) has six slots, 0 to 5, one for each of Column1 to Column6, which
            ' SaveSpecialFix_Click reads back. The type is shown as a name and turned back into an
            ' id with ReturnSpFixTypeID when saving.
            Dim Str(5) As Object
            Str(0) = Drow.Item("SpecialFix_ID").ToString
            Str(1) = Drow.Item("SpecialFix_Topic").ToString
            Str(2) = Drow.Item("SpecialFix_Value").ToString
            Str(3) = ReturnSpFixTypeName(CInt(Drow.Item("SpecialFix_Type")))
            Str(4) = CBool(Drow.Item("SpecialFix_Sos"))
            Str(5) = CBool(Drow.Item("SpecialFix_Enable"))

            DataGridView_FixValue.Rows.Add(Str)

        Next

        EnableSpecialFixButton(True, True, True, False)

    End Sub

    ''' <summary>
    ''' Reads the whole file into an array sized from the stream length, so a 2048-byte file gives
    ''' indexes 0 to 2047. Because the function is Shared, it can be called without a dialog
    ''' instance.
    ''' </summary>
    Public Shared Function GetPhoto(ByVal filePath As String) As Byte()

        Dim photo As Byte()
        Dim stream As New FileStream(filePath, FileMode.Open, FileAccess.Read)
        ReDim photo(CInt(stream.Length) - 1)
        stream.Read(photo, 0, photo.Length)
        stream.Close()
        Return photo

    End Function

    Private Sub AddSpecialFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSpecialFix.Click

        EnableSpecialFixButton(False, False, False, True)

        ' A blank record (empty topic, zero value and type, both flags False) is written to the
        ' database at once. The reload then shows it as a grid row that the user fills in and
        ' saves.
        If QueryAllEmployee.AddNewSpecialFix(DBE_EmpID, "", 0, 0, False, False) Then
            RefreshListviewSpecialFix()
        Else
            MessageBox.Show(LangText("Save failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' RefreshListviewSpecialFix puts the buttons back in browse mode, so edit mode is set
        ' again here after the reload.
        DataGridView_FixValue.ReadOnly = False
        EnableSpecialFixButton(False, False, False, True)

    End Sub

    Private Sub EditSpecialFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSpecialFix.Click

        EnableSpecialFixButton(False, False, False, True)
        DataGridView_FixValue.ReadOnly = False

    End Sub

    Private Sub SaveSpecialFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSpecialFix.Click

        For Each rowGrid As DataGridViewRow In DataGridView_FixValue.Rows

            ' Every row is written, changed or not. Cell values pass through ToString before CInt
            ' or CBool, so an empty cell throws. CInt rounds half to even, so a value of "2.5" is
            ' stored as 2.
            QueryAllEmployee.UpdateSpecialFix(CInt(rowGrid.Cells("Column1").Value.ToString), DBE_EmpID, rowGrid.Cells("Column2").Value.ToString, CInt(rowGrid.Cells("Column3").Value.ToString), ReturnSpFixTypeID(rowGrid.Cells("Column4").Value.ToString), CBool(rowGrid.Cells("Column5").Value.ToString), CBool(rowGrid.Cells("Column6").Value.ToString))

        Next

        DataGridView_FixValue.ReadOnly = True

        EnableSpecialFixButton(True, True, True, False)
        RefreshListviewSpecialFix()

    End Sub

    Private Sub DeleteSpecialFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSpecialFix.Click

        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Delete"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            ' The grid is reloaded after either result so that it matches the database.
            If QueryAllEmployee.DeleteSpecialFix(NowSpecialFixID) = True Then
                MessageBox.Show(LangText("Delete successfully"), LangText("Delete"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(LangText("Delete failed"), LangText("Delete"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            RefreshListviewSpecialFix()

        End If

        ' This runs even when the user answers No, which leaves edit mode and turns Save off.
        EnableSpecialFixButton(True, True, True, False)

    End Sub

    Private Sub EnableSpecialFixButton(ByVal BtnAdd As Boolean, ByVal BtnEdit As Boolean, ByVal BtnDelete As Boolean, ByVal BtnSave As Boolean)

        AddSpecialFix.Enabled = BtnAdd
        EditSpecialFix.Enabled = BtnEdit
        DeleteSpecialFix.Enabled = BtnDelete
        SaveSpecialFix.Enabled = BtnSave

    End Sub

    Private Sub BtnSalary_AddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalary_AddNew.Click

        ' Only the form is reset here and nothing is written. TabSalaryFlag records the add mode
        ' for whichever code handles saving.
        DTP_DateBegin.Value = Now
        DTP_DateEnd.Value = Now

        Emp_SalaryTextBox.Text = "0"
        ' Here the type is reset through SelectedValue, but the selection handler sets it through
        ' Text.
        Emp_LE_TypeComboBox.SelectedValue = 0
        Emp_LE_ValueTextBox.Text = "0"
        Emp_AbsentDecTextBox.Text = "0"
        Emp_OT_Hr10TextBox.Text = "0"
        Emp_OT_Hr15TextBox.Text = "0"
        Emp_OT_Hr20TextBox.Text = "0"
        Emp_OT_Hr25TextBox.Text = "0"
        Emp_OT_Hr30TextBox.Text = "0"
        Emp_OT_Hr35TextBox.Text = "0"

        Emp_Hr_DivCheckBox.Checked = False
        Emp_Cal_SelectCheckBox.Checked = False
        Emp_cal_sosCheckBox.Checked = False
        Emp_Sos_BaseCheckBox.Checked = False

        ' The text boxes become writable, and the pickers, combo box and check boxes are enabled
        ' for new input.
        EnableSalaryText(True, False)
        EnableSalaryButton(False, False, False, True)

        TabSalaryFlag = "AddNew"

    End Sub

    ''' <summary>
    ''' Two flags are needed because the pickers, combo box and check boxes are locked through
    ''' Enabled, while the text boxes are locked through ReadOnly. View mode is (False, True) and
    ''' entry mode is (True, False).
    ''' </summary>
    Private Sub EnableSalaryText(ByVal EnableFlag As Boolean, ByVal ReadonlyFlag As Boolean)

        DTP_DateBegin.Enabled = EnableFlag
        DTP_DateEnd.Enabled = EnableFlag
        Emp_SalaryTextBox.ReadOnly = ReadonlyFlag
        Emp_LE_TypeComboBox.Enabled = EnableFlag
        Emp_LE_ValueTextBox.ReadOnly = ReadonlyFlag
        Emp_AbsentDecTextBox.ReadOnly = ReadonlyFlag
        Emp_OT_Hr10TextBox.ReadOnly = ReadonlyFlag
        Emp_OT_Hr15TextBox.ReadOnly = ReadonlyFlag
        Emp_OT_Hr20TextBox.ReadOnly = ReadonlyFlag
        Emp_OT_Hr25TextBox.ReadOnly = ReadonlyFlag
        Emp_OT_Hr30TextBox.ReadOnly = ReadonlyFlag
        Emp_OT_Hr35TextBox.ReadOnly = ReadonlyFlag
        Emp_Hr_DivCheckBox.Enabled = EnableFlag
        Emp_Cal_SelectCheckBox.Enabled = EnableFlag
        Emp_cal_sosCheckBox.Enabled = EnableFlag
        Emp_Sos_BaseCheckBox.Enabled = EnableFlag

    End Sub

    Private Sub EnableSalaryButton(ByVal BtnAdd As Boolean, ByVal BtnEdit As Boolean, ByVal BtnDelete As Boolean, ByVal BtnSave As Boolean)

        BtnSalary_AddNew.Enabled = BtnAdd
        BtnSalary_Edit.Enabled = BtnEdit
        BtnSalary_del.Enabled = BtnDelete
        BtnSalary_Save.Enabled = BtnSave

    End Sub

    Private Sub ListViewDateSalary_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewDateSalary.SelectedIndexChanged

        ' SelectedIndexChanged also fires when the selection is cleared. In that case no item is
        ' selected, so the fields keep their current values.
        If ListViewDateSalary.Items.Count <> 0 Then

            For index As Integer = 0 To ListViewDateSalary.Items.Count - 1

                If ListViewDateSalary.Items.Item(index).Selected Then

                    For Each Dr As DataRow In DT_EmpIncomeTable.Rows
                        ' The row is matched by comparing Emp_No with the item text. When several
                        ' items are selected, Exit Sub means only the first match is loaded.
                        If Dr.Item("Emp_No") = ListViewDateSalary.Items.Item(index).Text Then
                            NowSalaryID = Dr.Item("Emp_No")
                            DTP_DateBegin.Value = Dr.Item("Emp_DateBegin")
                            DTP_DateEnd.Value = Dr.Item("Emp_DateEnd")
                            ' A DBNull numeric column is shown as "0". IIf evaluates both branches
                            ' before choosing one.
                            Emp_SalaryTextBox.Text = IIf(IsDBNull(Dr.Item("Emp_Salary")), "0", Dr.Item("Emp_Salary"))
                            Emp_LE_TypeComboBox.Text = Dr.Item("Emp_LE_Type")
                            Emp_LE_ValueTextBox.Text = IIf(IsDBNull(Dr.Item("Emp_LE_Value")), "0", Dr.Item("Emp_LE_Value"))
                            Emp_AbsentDecTextBox.Text = IIf(IsDBNull(Dr.Item("Emp_AbsentDec")), "0", Dr.Item("Emp_AbsentDec"))
                            Emp_OT_Hr10TextBox.Text = IIf(IsDBNull(Dr.Item("Emp_OT_Hr10")), "0", Dr.Item("Emp_OT_Hr10"))
                            Emp_OT_Hr15TextBox.Text = IIf(IsDBNull(Dr.Item("Emp_OT_Hr15")), "0", Dr.Item("Emp_OT_Hr15"))
                            Emp_OT_Hr20TextBox.Text = IIf(IsDBNull(Dr.Item("Emp_OT_Hr20")), "0", Dr.Item("Emp_OT_Hr20"))
                            Emp_OT_Hr25TextBox.Text = IIf(IsDBNull(Dr.Item("Emp_OT_Hr25")), "0", Dr.Item("Emp_OT_Hr25"))
                            Emp_OT_Hr30TextBox.Text = IIf(IsDBNull(Dr.Item("Emp_OT_Hr30")), "0", Dr.Item("Emp_OT_Hr30"))
                            Emp_OT_Hr35TextBox.Text = IIf(IsDBNull(Dr.Item("Emp_OT_Hr35")), "0", Dr.Item("Emp_OT_Hr35"))
                            Emp_Hr_DivCheckBox.Checked = Dr.Item("Emp_Hr_Div")
                            Emp_Cal_SelectCheckBox.Checked = Dr.Item("Emp_Cal_Select")
                            Emp_cal_sosCheckBox.Checked = Dr.Item("Emp_cal_sos")
                            Emp_Sos_BaseCheckBox.Checked = Dr.Item("Emp_Sos_Base")
                            ' A loaded period is shown read-only until the user starts an edit.
                            EnableSalaryText(False, True)
                            Exit Sub
                        End If
                    Next

                End If

            Next

        End If

    End Sub

#End Region

End Class
