' Fills a grid with the time zones read through FormGetUserTzGz.GetDtTz and labels its headers and
' captions through LangText. Each time zone's packed value string is cut into seven day blocks.
' The Device_TimeZone table is then searched for the same TZ_ID. The stored name is shown only
' when that table row also holds the same seven day strings. Otherwise the name cell is left
' blank.
Imports ObnoLio.SytaToDatabase
Public Class FormGetTimeZone
    Private Dt_Tz As DataTable
    Private Dt_Tzflag As Boolean
    Private Sub FormGetTimeZone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        refreshTzView()
        TZ_ID.HeaderText = LangText("Id")
        TZ_Name.HeaderText = LangText("Name")
        TZ_Monday.HeaderText = LangText("Monday")
        TZ_Tuesday.HeaderText = LangText("Tuesday")
        TZ_Wendesday.HeaderText = LangText("Wendesday")
        TZ_Thursday.HeaderText = LangText("Thursday")
        TZ_Friday.HeaderText = LangText("Friday")
        TZ_Saturday.HeaderText = LangText("Saturday")
        TZ_Sunday.HeaderText = LangText("Sunday")
        lbltext.Text = LangText("Status :")
        lblprefix.Text = LangText("Ready")
        Me.Text = LangText("Time zone")
    End Sub

    Private Sub refreshTzView()
        dgv_TZ.Rows.Clear()
        ' Loads every Device_TimeZone row, ordered by TZ_ID, into Dt_Tz, which the matching loop
        ' below reads.
        QuerySelectCommand.GetTable("*", "Device_TimeZone", "ORDER By TZ_ID ASC", Dt_Tz, Dt_Tzflag)
        For Each row As DataRow In FormGetUserTzGz.GetDtTz.Rows
            Dim flag As Boolean = False
            ' Index 0 holds Sunday and indexes 1 to 6 hold Monday to Saturday, so the grid columns
            ' are filled as 1..6 and then 0.
            Dim day() As String = ExtractDay1Sun(row("Tz_ValueStr"))

            For Each row1 As DataRow In Dt_Tz.Rows
                If row1("TZ_ID") = row("Tz_ID") Then
                    If row1("TZ_Monday") = day(1) AndAlso row1("TZ_Tuesday") = day(2) AndAlso row1("TZ_Wendesday") = day(3) AndAlso _
                        row1("TZ_Thursday") = day(4) AndAlso row1("TZ_Friday") = day(5) AndAlso row1("TZ_Saturday") = day(6) AndAlso _
                        row1("TZ_Sunday") = day(0) Then
                        flag = True
                        dgv_TZ.Rows.Add(row("TZ_ID"), row1("TZ_Name"), SplitTzDay(day(1)), SplitTzDay(day(2)), SplitTzDay(day(3)), SplitTzDay(day(4)), SplitTzDay(day(5)), SplitTzDay(day(6)), _
                                        SplitTzDay(day(0)))
                    End If
                    ' The search stops at the first row with the same ID, even if its days differ.
                    ' In that case flag stays False and the row gets a blank name.
                    Exit For
                End If
            Next
            If flag = False Then
                dgv_TZ.Rows.Add(row("TZ_ID"), "", SplitTzDay(day(1)), SplitTzDay(day(2)), SplitTzDay(day(3)), SplitTzDay(day(4)), SplitTzDay(day(5)), SplitTzDay(day(6)), _
                                SplitTzDay(day(0)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the string as two HHMM times. For example, "08301730" becomes "08:30 - 17:30", and
    ''' "0830" becomes "08:30 - :".
    ''' </summary>
    Private Shared Function SplitTzDay(ByVal TimeStr As String) As String
        Dim retTime As String = Nothing
        Try
            Dim in1 As String = Mid(TimeStr, 1, 2)
            Dim in2 As String = Mid(TimeStr, 3, 2)
            Dim out1 As String = Mid(TimeStr, 5, 2)
            Dim out2 As String = Mid(TimeStr, 7, 2)
            retTime = in1 & ":" & in2 & " - " & out1 & ":" & out2

        Catch ex As Exception
            retTime = ""
        End Try

        Return retTime
    End Function
    ''' <summary>
    ''' Cuts the value into seven consecutive 8-character blocks at positions 1, 9, …, 49. A shorter
    ''' string leaves the trailing blocks empty.
    ''' </summary>
    Private Function ExtractDay1Sun(ByVal dateStr As String) As String()
        Dim day(6) As String
        day(0) = Mid(dateStr, 1, 8)
        day(1) = Mid(dateStr, 9, 8)
        day(2) = Mid(dateStr, 17, 8)
        day(3) = Mid(dateStr, 25, 8)
        day(4) = Mid(dateStr, 33, 8)
        day(5) = Mid(dateStr, 41, 8)
        day(6) = Mid(dateStr, 49, 8)
        Return day
    End Function
End Class
