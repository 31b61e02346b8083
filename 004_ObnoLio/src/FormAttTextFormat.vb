' Maintains the import settings whose file type is "Att", letting the user add, edit and delete
' them. refresh_dgv reloads DT_Text and the grid, and refresh_Panel copies one cached row into the
' edit controls, so after any database change the grid reload must come before the panel refresh.
' NowTxtID holds the selected id and AddNewFlag holds the mode, and together they decide what Save
' and Delete act on. Each add, save, delete or cancel ends by reloading, resetting the id to 0 and
' clearing the mode.
Imports TeamNet.Data
Public Class FormAttTextFormat
    ''' <summary>
    ''' Cached copy of the "Att" rows. refresh_Panel reads from it instead of querying, so it is
    ''' only as current as the last refresh_dgv call.
    ''' </summary>
    Dim DT_Text As DataTable
    Dim DT_TextFlag As Boolean
    ''' <summary>
    ''' Id of the row shown in the panel. 0 means none, which makes refresh_Panel blank the fields.
    ''' </summary>
    Dim NowTxtID As Integer
    ''' <summary>
    ''' Holds "" when no write is pending, "Add" after TSB_AddNew and "Edit" after a grid click.
    ''' TSB_Save branches on it.
    ''' </summary>
    Dim AddNewFlag As String
    Private Sub FormAttTextFormat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        refresh_dgv()
        NowTxtID = 0
        refresh_Panel(NowTxtID)
        dgvTextFile.Enabled = True
        AddNewFlag = ""
    End Sub
    Private Sub refresh_dgv()
        ' DT_Text and DT_TextFlag are passed to GetTable, and the loop below reads DT_Text for the
        ' returned rows, ordered by id.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "App_ImportSetting", "WHERE txt_FileType ='Att' Order By txt_id ASC", DT_Text, DT_TextFlag)
        dgvTextFile.Rows.Clear()
        Dim textRow As DataRow
        For Each textRow In DT_Text.Rows
            ' Three slots are allocated but only the id and name are filled, so the grid gets
            ' those two values per setting.
            Dim row1(2) As Object
            row1(0) = textRow("txt_id")
            row1(1) = textRow("txt_Name")
            dgvTextFile.Rows.Add(row1)
        Next
    End Sub
    Private Sub refresh_Panel(ByVal txtid As Integer)

        Try
            ' Both conditions are tested with Or. Either an empty cache or id 0 clears the panel
            ' and enables every button.
            If DT_Text.Rows.Count = 0 Or txtid = 0 Then
                txtName.Text = ""
                txtcode1.Text = ""
                txtCode2.Text = ""
                cbCode3.Checked = False
                cbCode4.Checked = False
                txtYear1.Text = ""
                txtYear2.Text = ""
                cbYear3.Checked = False
                cbYear4.Checked = False
                txtMonth1.Text = ""
                txtMonth2.Text = ""
                txtDay1.Text = ""
                txtDay2.Text = ""
                txtHour1.Text = ""
                txtHour2.Text = ""
                txtMinute1.Text = ""
                txtMinute2.Text = ""
                txtType1.Text = ""
                txtType2.Text = ""
                txtType3.Text = ""
                txtType4.Text = ""
                btnEnable(True, True, True)
                Exit Sub
            End If

            Dim textRow As DataRow
            ' If no cached row has the given id, the loop ends with the panel and buttons
            ' unchanged.
            For Each textRow In DT_Text.Rows
                ' If a column is DBNull or cannot be converted, the exception stops filling
                ' partway. The panel keeps the values set so far, and Save is disabled.
                If textRow("txt_id") = txtid Then
                    txtName.Text = textRow("txt_Name")
                    txtcode1.Text = textRow("txt_No01_P")
                    txtCode2.Text = textRow("txt_No01_C")
                    cbCode3.Checked = textRow("txt_No02_P")
                    cbCode4.Checked = textRow("txt_No02_C")
                    txtYear1.Text = textRow("txt_No03_P")
                    txtYear2.Text = textRow("txt_No03_C")
                    cbYear3.Checked = textRow("txt_No04_P")
                    cbYear4.Checked = textRow("txt_No04_C")
                    txtMonth1.Text = textRow("txt_No05_P")
                    txtMonth2.Text = textRow("txt_No05_C")
                    txtDay1.Text = textRow("txt_No06_P")
                    txtDay2.Text = textRow("txt_No06_C")
                    txtHour1.Text = textRow("txt_No07_P")
                    txtHour2.Text = textRow("txt_No07_C")
                    txtMinute1.Text = textRow("txt_No08_P")
                    txtMinute2.Text = textRow("txt_No08_C")
                    txtType1.Text = textRow("txt_No09_P")
                    txtType2.Text = textRow("txt_No09_C")
                    txtType3.Text = textRow("txt_No10_P")
                    txtType4.Text = textRow("txt_No10_C")
                    btnEnable(True, True, True)
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' Only Save is disabled here. Add and Delete keep whatever state they already had.
            btnEnable(True, True, False)
        End Try
    End Sub
    Private Sub TSB_AddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_AddNew.Click
        txtName.Text = ""
        txtcode1.Text = "0"
        txtCode2.Text = "0"
        cbCode3.Checked = False
        ' Setting cbCode4 to True raises its CheckedChanged handler, which sets cbCode3 to False,
        ' so each pair starts with the second box chosen.
        cbCode4.Checked = True
        txtYear1.Text = "0"
        txtYear2.Text = "0"
        cbYear3.Checked = False
        cbYear4.Checked = True
        txtMonth1.Text = "0"
        txtMonth2.Text = "0"
        txtDay1.Text = "0"
        txtDay2.Text = "0"
        txtHour1.Text = "0"
        txtHour2.Text = "0"
        txtMinute1.Text = "0"
        txtMinute2.Text = "0"
        txtType1.Text = "0"
        txtType2.Text = "0"
        txtType3.Text = "I"
        txtType4.Text = "O"
        ' Only Save is enabled and the grid is locked, so a row click cannot switch the mode to
        ' "Edit" in the middle of an add. btnEnable does not touch TSB_Cancel.
        btnEnable(False, False, True)
        dgvTextFile.Enabled = False
        AddNewFlag = "Add"
    End Sub
    Private Sub btnEnable(ByVal addFlag As Boolean, ByVal delFlag As Boolean, ByVal saveFlag As Boolean)
        TSB_AddNew.Enabled = addFlag
        TSB_Delete.Enabled = delFlag
        TSB_Save.Enabled = saveFlag
    End Sub
    Private Sub TSB_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Delete.Click

        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, _
          MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' NowTxtID is the row last clicked, or 0 after load, cancel, save or an earlier
            ' delete.
            SytaToDatabase.QueryTextImport.Delete(NowTxtID)
            refresh_dgv()
            NowTxtID = 0
            refresh_Panel(0)
            AddNewFlag = ""
        End If
        ' This runs whether or not the user confirmed, so answering No during an add unlocks the
        ' grid while AddNewFlag stays "Add".
        dgvTextFile.Enabled = True

    End Sub
    ''' <summary>
    ''' An empty name returns with no message. With AddNewFlag still "" (after load, cancel, delete or
    ''' a new add), nothing is written.
    ''' </summary>
    Private Sub TSB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Save.Click
        Dim StrData(39) As String
        If Len(txtName.Text) = 0 Then
            Exit Sub
        End If
        ' Slots 20 to 39 have no control behind them and are sent as "0".
        For i = 0 To 39
            StrData(i) = "0"
        Next
        StrData(0) = txtcode1.Text
        StrData(1) = txtCode2.Text
        ' Assigning a Boolean to a String gives "True" or "False". For example, with cbCode3
        ' checked, slot 2 becomes "True" and slot 3 becomes "False".
        StrData(2) = cbCode3.Checked
        StrData(3) = cbCode4.Checked
        StrData(4) = txtYear1.Text
        StrData(5) = txtYear2.Text
        StrData(6) = cbYear3.Checked
        StrData(7) = cbYear4.Checked
        StrData(8) = txtMonth1.Text
        StrData(9) = txtMonth2.Text
        StrData(10) = txtDay1.Text
        StrData(11) = txtDay2.Text
        StrData(12) = txtHour1.Text
        StrData(13) = txtHour2.Text
        StrData(14) = txtMinute1.Text
        StrData(15) = txtMinute2.Text
        StrData(16) = txtType1.Text
        StrData(17) = txtType2.Text
        StrData(18) = txtType3.Text
        StrData(19) = txtType4.Text
        If AddNewFlag = "Add" Then
            SytaToDatabase.QueryTextImport.AddNew(txtName.Text, "Att", StrData)
            refresh_dgv()
            NowTxtID = 0
            refresh_Panel(0)
            dgvTextFile.Enabled = True
            AddNewFlag = ""
            MsgBox(LangText("Add completed"))
            ' On a form opened with ShowDialog, setting DialogResult closes it and returns Yes to
            ' the caller.
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        ElseIf AddNewFlag = "Edit" Then
            SytaToDatabase.QueryTextImport.Update(NowTxtID, txtName.Text, "Att", StrData)
            refresh_dgv()
            NowTxtID = 0
            refresh_Panel(0)
            dgvTextFile.Enabled = True
            AddNewFlag = ""
            MsgBox(LangText("Update completed"))
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        End If

    End Sub
    Private Sub TSB_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Cancel.Click

        refresh_dgv()
        NowTxtID = 0
        refresh_Panel(NowTxtID)
        dgvTextFile.Enabled = True
        AddNewFlag = ""
    End Sub
    Private Sub dgvTextFile_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvTextFile.CellMouseDown
        ' The header row reports RowIndex -1, so clicks there are ignored.
        If e.RowIndex >= 0 Then
            ' The cell value is converted implicitly to Integer. The panel is filled before the
            ' mode changes to "Edit".
            NowTxtID = dgvTextFile.Rows(e.RowIndex).Cells("Columnid").Value
            refresh_Panel(NowTxtID)
            AddNewFlag = "Edit"
        End If
    End Sub
    ''' <summary>
    ''' The two handlers of each pair keep the boxes opposite. Checking cbCode3 sets cbCode4 to
    ''' False, and cbCode4's handler then sets cbCode3 to True. Because cbCode3 is already True, no
    ''' further event is raised and the chain stops.
    ''' </summary>
    Private Sub cbCode3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCode3.CheckedChanged
        If cbCode3.Checked Then
            cbCode4.Checked = False
        Else
            cbCode4.Checked = True
        End If
    End Sub
    Private Sub cbCode4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCode4.CheckedChanged
        If cbCode4.Checked Then
            cbCode3.Checked = False
        Else
            cbCode3.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' The year boxes follow the same opposite-pair rule: unchecking cbYear3 checks cbYear4, and
    ''' checking it unchecks cbYear4.
    ''' </summary>
    Private Sub cbYear3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbYear3.CheckedChanged
        If cbYear3.Checked Then
            cbYear4.Checked = False
        Else
            cbYear4.Checked = True
        End If
    End Sub
    Private Sub cbYear4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbYear4.CheckedChanged
        If cbYear4.Checked Then
            cbYear3.Checked = False
        Else
            cbYear3.Checked = True
        End If
    End Sub
End Class
