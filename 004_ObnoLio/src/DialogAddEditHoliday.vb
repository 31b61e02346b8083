''' <summary>
''' Adds a new holiday or edits an existing one. The shared Var_Grobal.Var_Holiday_Status value
''' ("Add" or "Edit") selects the mode in both the load and OK handlers. On load the form shows
''' defaults, or the ALL_Holiday row for Var_Holiday_ID split into a date and two times. On OK the
''' picked date is joined with each time to form begin and end Dates, saved through SytaToDatabase
''' and logged. The caller reads the outcome from DialogResult: OK on a saved change, Abort on a
''' failed save, Cancel on cancel.
''' </summary>
Public Class DialogAddEditHoliday

    Dim StrHName As String = ""
    Dim strHDate1 As String = ""
    Dim strHDate2 As String = ""
    Dim Hdate1 As Date
    Dim Hdate2 As Date
    ''' <summary>
    ''' Records whether both time strings parsed. It decides whether the time boxes are marked red.
    ''' </summary>
    Dim ConvertFlag As Boolean = True
    Dim DT_Hol As DataTable = Nothing
    Dim DT_HolFlag As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        StrHName = TextHolidayName.Text
        Dim PickedDate As Date = CDate(DateTimePickerDate.Value)
        ' The date and time are joined as text. For example, 5 March 2024 with HTime1 "08:30"
        ' gives "05/03/2024 08:30:00", which CDate then parses.
        strHDate1 = PickedDate.ToString("dd/MM/yyyy") & " " & HTime1.Text & ":00"
        strHDate2 = PickedDate.ToString("dd/MM/yyyy") & " " & HTime2.Text & ":00"
        ' If either time fails to parse, for example "25:00", CDate throws and the Catch clears
        ' ConvertFlag instead of letting the error escape.
        Try
            Hdate1 = CDate(strHDate1)
            Hdate2 = CDate(strHDate2)
            ConvertFlag = True
        Catch ex As Exception
            ConvertFlag = False
        End Try

        ' Colors are reset on every click so red marks from an earlier failed attempt don't
        ' remain.
        TextHolidayName.BackColor = Color.White
        HTime1.BackColor = Color.White
        HTime2.BackColor = Color.White
        ' If the name is empty, HTime1 is empty or the conversion failed, the dialog stays open
        ' and the bad fields are marked.
        If (Len(StrHName) <> 0 And Len(HTime1.Text) <> 0 And ConvertFlag = True) Then

            Select Case Var_Grobal.Var_Holiday_Status
                Case "Add"
                    If SytaToDatabase.QueryAllHoliday.AddNewHoliday(StrHName, Hdate1, Hdate2) = True Then
                        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_Grobal.Var_NowAdmin, LangTextID("Holiday"), CStr(LangTextID("Add")))
                        ' The begin year of the saved holiday is written to the shared
                        ' Var_Holiday_NowYear.
                        Var_Grobal.Var_Holiday_NowYear = Hdate1.Year
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                    End If
                Case "Edit"
                    If SytaToDatabase.QueryAllHoliday.UpdateHoliday(Var_Grobal.Var_Holiday_ID, StrHName, Hdate1, Hdate2) = True Then
                        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_Grobal.Var_NowAdmin, LangTextID("Holiday"), CStr(LangTextID("Edit")))
                        Var_Grobal.Var_Holiday_NowYear = Hdate1.Year
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                    End If
            End Select
            ' Close runs after both a successful and a failed save, so an Abort result also
            ' reaches the caller.
            Me.Close()
        Else
            MessageBox.Show(LangText("Please enter complete information"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            If (Len(StrHName) = 0) Then
                TextHolidayName.BackColor = Color.Red
            End If
            If (ConvertFlag = False) Then
                HTime1.BackColor = Color.Red
                HTime2.BackColor = Color.Red
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogAddEditHoliday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePickerDate.LanguageType = Var_Grobal.Var_Language
        DateTimePickerDate.CalendarFormat = Var_Grobal.Var_ShortDate
        DateTimePickerDate.YearShow = Var_Grobal.Var_Year

        Select Case Var_Grobal.Var_Holiday_Status
            Case "Add"
                TextHolidayName.Text = ""
                DateTimePickerDate.Value = CStr(Date.Today)
                HTime1.Text = "00:00"
                HTime2.Text = "23:59"
                Me.Text = LangText("Add holiday")
            Case "Edit"
                ' GetTable fills DT_Hol and DT_HolFlag by reference. The controls are filled from
                ' the first row only when the call returns True and DT_HolFlag is False. Otherwise
                ' they keep their designer values.
                If SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Holiday", "WHERE Holiday_ID = " & CStr(Var_Grobal.Var_Holiday_ID), DT_Hol, DT_HolFlag) Then
                    If DT_HolFlag = False Then

                        TextHolidayName.Text = CStr(DT_Hol.Rows(0)("Holiday_Name"))
                        ' These locals shadow the class fields. Only the date part goes to the
                        ' picker and only HH:mm goes to each time box, matching how OK rebuilds
                        ' the values.
                        Dim Hdate1 As Date = CDate(DT_Hol.Rows(0)("Holiday_DateBegin"))
                        Dim Hdate2 As Date = CDate(DT_Hol.Rows(0)("Holiday_DateEnd"))
                        DateTimePickerDate.Value = CStr(Hdate1.Date)
                        HTime1.Text = Hdate1.ToString("HH:mm")
                        HTime2.Text = Hdate2.ToString("HH:mm")

                        Me.Text = LangText("Edit holiday")
                    End If

                End If

        End Select

        ' Labels and buttons are localized in both modes.
        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")
        Label1.Text = LangText("Holiday name")
        Label2.Text = LangText("Date")
        Label3.Text = LangText("Time")
        Label4.Text = LangText("To")
    End Sub
End Class
