' Dialog for adding or editing a work schedule entry, exchanging its values through the shared
' DlgWorkTime array. On load it fills the type combo with two fixed choices and the day-table
' combo from ATT_DayTable rows. It then either clears the fields or loads slots 1 to 5, depending
' on whether slot 6 holds "Add". OK validates the entry, marks the first failing control red, and
' on success writes the five values back and closes with OK. Type 0 keeps both date pickers
' disabled, a rule applied on load and on each type change.
Option Explicit On

Imports System.Data.OleDb

Public Class DlgAddEditWorkTable

    Dim DT_EventViewCombo1 As New System.Data.DataTable 'ประกาศตัวแปร เก็บตารางแบบทั่วไป/ชั่วคราว
    Dim DT_EventViewCombo2 As New System.Data.DataTable 'ประกาศตัวแปร เก็บตารางวัน
    Dim DT_DayTable As System.Data.DataTable 'ประกาศตัวแปร เก็บตารางวัน
    Dim DT_DayTableFlag As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If Not IsDate(DtpDate1.Value) Or Not IsDate(DtpDate2.Value) Then
            MessageBox.Show(LangText("Please enter complete information"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim DateStart As Date = CDate(DtpDate1.Value)
        Dim DateEnd As Date = CDate(DtpDate2.Value)

        ' Restore normal colours on every checked control first, so a red mark from an earlier
        ' failed attempt does not linger when a different field is now at fault.
        WnameTextBox.BackColor = Color.White
        WnameTextBox.ForeColor = Color.Black
        cmbtype.BackColor = Color.White
        cmbtype.ForeColor = Color.Black
        CmbDayTable.BackColor = Color.White
        CmbDayTable.ForeColor = Color.Black
        DtpDate1.BackColor = Color.White
        DtpDate1.ForeColor = Color.Black
        DtpDate2.BackColor = Color.White
        DtpDate2.ForeColor = Color.Black

        If WnameTextBox.Text = "" Then
            WnameTextBox.BackColor = Color.Red
            WnameTextBox.ForeColor = Color.White
            MessageBox.Show(LangText("Please enter complete information"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Value 0 is the blank entry placed at index 0 of the day list on load, so it means no day
        ' table was chosen.
        If CmbDayTable.SelectedValue = 0 Then
            CmbDayTable.BackColor = Color.Red
            CmbDayTable.ForeColor = Color.White
            MessageBox.Show(LangText("Please enter complete information"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Start must not be after end, and equal dates pass. This order is checked in both modes.
        If (DateStart > DateEnd) Then
            DtpDate1.BackColor = Color.Red
            DtpDate1.ForeColor = Color.White
            DtpDate2.BackColor = Color.Red
            DtpDate2.ForeColor = Color.White
            MessageBox.Show(LangText("Select date is invalid. End date must be greater than start date"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' Results go into fixed slots: 1 name, 2 type ID, 3 day ID, 4 and 5 dates as
            ' dd/MM/yyyy text. The load code reads the same slots back in edit mode, converting
            ' the dates with CDate.
            DlgWorkTime(1) = WnameTextBox.Text
            DlgWorkTime(2) = cmbtype.SelectedValue
            DlgWorkTime(3) = CmbDayTable.SelectedValue
            DlgWorkTime(4) = DateStart.ToString("dd/MM/yyyy")
            DlgWorkTime(5) = DateEnd.ToString("dd/MM/yyyy")

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


#Region "Event DlgAddEditWorkTable_Load"
    Private Sub DlgAddEditWorkTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DtpDate1.LanguageType = Var_Language
        DtpDate1.CalendarFormat = Var_ShortDate
        DtpDate1.YearShow = Var_Year
        DtpDate1.Value = Today.ToString
        DtpDate2.LanguageType = Var_Language
        DtpDate2.CalendarFormat = Var_ShortDate
        DtpDate2.YearShow = Var_Year
        DtpDate2.Value = Today.ToString
        ' The pickers start disabled and only become editable when a type other than 0 is
        ' selected.
        DtpDate1.Enabled = False
        DtpDate2.Enabled = False

        ' These two-slot arrays hold the fixed type choices, ID 0 and ID 1, passed with a count of
        ' 2.
        Dim LaText(1) As String
        Dim TypeIDs(1) As Integer

        LaText(0) = LangText("Ever")
        TypeIDs(0) = 0
        LaText(1) = LangText("Temporary")
        TypeIDs(1) = 1

        DT_EventViewCombo1 = New System.Data.DataTable
        GenDataComboBoxFromDB(2, TypeIDs, LaText, DT_EventViewCombo1)
        cmbtype.DataSource = DT_EventViewCombo1
        cmbtype.DisplayMember = "Combo_Text"
        cmbtype.ValueMember = "Combo_ID"
        cmbtype.DropDownStyle = ComboBoxStyle.DropDownList

        LaText(0) = ""
        TypeIDs(0) = 0

        ' Both arrays keep slot 0 empty with ID 0 as the blank choice, and rows are stored from
        ' index 1. For example, three rows leave i at 3, so a count of 4 is passed: the blank
        ' entry plus three days.
        Dim DayNames() As String
        Dim DayIDs() As Integer
        Dim i As Integer = 0
        ReDim DayNames(0)
        ReDim DayIDs(0)
        ' If the query returns False, DT_EventViewCombo2 is still the empty table from its
        ' declaration, so the day combo is bound with no rows.
        If SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_DayTable", "", DT_DayTable, DT_DayTableFlag) Then
            Dim R As DataRow
            For Each R In DT_DayTable.Rows
                i += 1
                ReDim Preserve DayNames(i)
                ReDim Preserve DayIDs(i)
                DayNames(i) = R.Item("Day_Name")
                DayIDs(i) = R.Item("Day_ID")
            Next
            DT_EventViewCombo2 = New System.Data.DataTable
            GenDataComboBoxFromDB(i + 1, DayIDs, DayNames, DT_EventViewCombo2)
        End If

        CmbDayTable.DataSource = DT_EventViewCombo2
        CmbDayTable.DisplayMember = "Combo_Text"
        CmbDayTable.ValueMember = "Combo_ID"
        CmbDayTable.DropDownStyle = ComboBoxStyle.DropDownList

        OK_Button.Text = LangText("OK")
        Cancel_Button.Text = LangText("Cancel")
        Label1.Text = LangText("Name")
        Label4.Text = LangText("Type")
        Label5.Text = LangText("Day table")
        Label3.Text = LangText("Date start")
        Label2.Text = LangText("Date stop")

        Me.Text = LangText("Work schedule")

        ' Any value other than "Add" is treated as edit mode. That mode loads the stored values
        ' and locks the type so it cannot be changed.
        If DlgWorkTime(6) = "Add" Then
            WnameTextBox.Text = ""
            cmbtype.SelectedValue = 0
            CmbDayTable.SelectedValue = 0
            DtpDate1.Value = Today
            DtpDate2.Value = Today
            cmbtype.Enabled = True
        Else
            WnameTextBox.Text = DlgWorkTime(1)
            cmbtype.SelectedValue = CInt(DlgWorkTime(2))
            CmbDayTable.SelectedValue = CInt(DlgWorkTime(3))
            DtpDate1.Value = CDate(DlgWorkTime(4))
            DtpDate2.Value = CDate(DlgWorkTime(5))
            cmbtype.Enabled = False
            ' Because the type combo is locked in edit mode, the date enable state is set here
            ' from the stored type, using the same rule as the type change handler.
            If CInt(DlgWorkTime(2)) = 0 Then
                DtpDate1.Enabled = False
                DtpDate2.Enabled = False
            Else
                DtpDate1.Enabled = True
                DtpDate2.Enabled = True
            End If
        End If

    End Sub
#End Region


#Region "Event cmbtype"

    Private Sub cmbtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtype.SelectedIndexChanged
        Try
            ' This handler can fire while the combo is still being bound, when SelectedValue may
            ' be a row object that cannot be compared with 0. The catch then falls back to
            ' disabled dates.
            If cmbtype.SelectedValue = 0 Then
                DtpDate1.Enabled = False
                DtpDate2.Enabled = False
            Else
                DtpDate1.Enabled = True
                DtpDate2.Enabled = True
            End If
        Catch ex As Exception
            DtpDate1.Enabled = False
            DtpDate2.Enabled = False
        End Try
    End Sub
#End Region

End Class
