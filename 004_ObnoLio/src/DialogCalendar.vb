Public Class DialogCalendar
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' A date picked by the user closes the dialog at once with Cancel; the chosen date stays in
    ''' MonthCalendar1 for the caller.
    ''' </summary>
    Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The caller sets Calendar_Showdate and the screen position Calendar_x, Calendar_y before
    ''' showing.
    ''' </summary>
    Private Sub DialogCalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        MonthCalendar1.SelectionStart = Calendar_Showdate
        Me.Location = New System.Drawing.Point(Calendar_x, Calendar_y)
    End Sub
End Class
