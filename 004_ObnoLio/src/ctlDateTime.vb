''' <summary>
''' A composite date-and-time entry control built from a date text box, a picker, an optional time
''' box and an optional long-date text box, laid out in a row. ShowLongDate and ShowTime together
''' pick one of four fixed widths (90, 140, 291, 341). Each width is locked by setting equal minimum
''' and maximum sizes. Value reads and writes the date and time boxes as one Date, while the picker
''' and text-change handlers fill the boxes and keep the long-date text in step. Validating handlers
''' keep focus in a box until its entry is blank or well formed.
''' </summary>
Public Class ctlDateTime

    Public Property ShowLongDate() As Boolean
        Get
            Return txtLongDate.Visible
        End Get
        Set(ByVal Value As Boolean)
            ' Hiding the long date moves the date box, picker and time box about 200 pixels left,
            ' so they start at the control's edge. The width is 140 with the time box and 90
            ' without; the 50-pixel difference is the time box's room.
            If Not Value Then
                txtLongDate.Visible = False
                txtDate.Left = 1
                dtp.Left = 67
                txtTime.Left = 88

                ' Setting minimum and maximum to the same size pins the width, so the control
                ' can't be resized.
                If txtTime.Visible Then
                    Me.MinimumSize = New System.Drawing.Size(140, CSng(26))
                    Me.MaximumSize = New System.Drawing.Size(140, CSng(26))
                    Me.Width = 140
                Else
                    Me.Width = 90
                    Me.MinimumSize = New System.Drawing.Size(90, CSng(26))
                    Me.MaximumSize = New System.Drawing.Size(90, CSng(26))
                End If


            Else
                ' With the long date shown the widths are 341 or 291, again 50 apart for the time
                ' box, and the other controls sit to the right of the long date.
                If txtTime.Visible Then
                    Me.MinimumSize = New System.Drawing.Size(341, CSng(26))
                    Me.MaximumSize = New System.Drawing.Size(341, CSng(26))
                    Me.Width = 341
                Else
                    Me.Width = 291
                    Me.MinimumSize = New System.Drawing.Size(291, CSng(26))
                    Me.MaximumSize = New System.Drawing.Size(291, CSng(26))
                End If
                txtDate.Left = 201
                dtp.Left = 268
                txtTime.Left = 289

                txtLongDate.Visible = True
            End If
        End Set
    End Property

    Public Property ShowTime() As Boolean
        Get
            Return txtTime.Visible
        End Get
        Set(ByVal Value As Boolean)
            ' Each setter reads the other property's visibility, so setting ShowLongDate and
            ' ShowTime in either order ends at the same width.
            If Not txtLongDate.Visible Then
                If Not Value Then
                    txtTime.Visible = False
                    Me.Width = 90
                    Me.MinimumSize = New System.Drawing.Size(90, CSng(26))
                    Me.MaximumSize = New System.Drawing.Size(90, CSng(26))
                Else
                    txtTime.Visible = True
                    Me.Width = 140
                    Me.MinimumSize = New System.Drawing.Size(140, CSng(26))
                    Me.MaximumSize = New System.Drawing.Size(140, CSng(26))
                End If
            Else
                If txtLongDate.Visible = True Then
                    If Not Value Then
                        txtTime.Visible = False
                        Me.Width = 291
                        Me.MinimumSize = New System.Drawing.Size(291, CSng(26))
                        Me.MaximumSize = New System.Drawing.Size(291, CSng(26))
                    Else
                        txtTime.Visible = True
                        Me.Width = 341
                        Me.MinimumSize = New System.Drawing.Size(341, CSng(26))
                        Me.MaximumSize = New System.Drawing.Size(341, CSng(26))
                    End If
                End If
            End If

            ' A hidden time box is dropped from the tab order so Tab never lands on it.
            txtTime.TabStop = txtTime.Visible

        End Set
    End Property

    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return txtDate.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            txtDate.BackColor = Value
            txtTime.BackColor = Value
        End Set
    End Property
    Public Property Value() As Object
        Get
            ' The text "  /  /" counts as a blank date, the same as empty text; either one makes
            ' the getter return Nothing.
            If Not txtDate.Text = "" And Not txtDate.Text = "  /  /" Then

                If txtTime.Visible Then
                    ' The date is normalised through ToShortDateString, joined to the time text
                    ' and parsed again, so a date plus "14:30:00" gives that day at 14:30.
                    Return CDate(CDate(txtDate.Text).ToShortDateString & " " & txtTime.Text)
                Else

                    ' Without a visible time box the result is midnight of the entered day.
                    Return CDate(CDate(txtDate.Text).ToShortDateString)

                End If

            Else
                Return Nothing
            End If

        End Get
        Set(ByVal dtDate As Object)
            Try
                If Not IsNothing(dtDate) Then

                    ' A non-date jumps to the catch, which shows a message instead of raising to
                    ' the caller, and the boxes keep their old text.
                    If Not IsDate(dtDate) Then Throw New Exception
                    ' The format writes ten characters, which is the length the date handlers
                    ' check for.
                    txtDate.Text = String.Format("{0:MM/dd/yyyy}", CDate(dtDate))

                    If txtTime.Visible Then
                        txtTime.Text = String.Format("{0:HH:mm:ss}", CDate(dtDate).TimeOfDay.ToString())
                    End If

                Else

                    ' Nothing clears both boxes; the long-date text is left as it was.
                    txtDate.Text = ""
                    txtTime.Text = ""

                End If

                Me.Refresh()
            Catch ex As Exception
                MessageBox.Show("Invalid Date Value", "Invalid Property")
            End Try

        End Set
    End Property

    Private Sub txtDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.GotFocus

        ' Selecting all ten characters lets typing replace the whole date.
        txtDate.SelectionStart = 0
        txtDate.SelectionLength = 10

    End Sub

    Private Sub txtDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged

        If Not txtDate.Text = "" Then

            If txtDate.Text = "  /  /" Then Exit Sub

            ' Only a complete ten-character date goes further, so partial typing leaves the long
            ' date unchanged.
            If txtDate.Text.Length < 10 Then Exit Sub

            ' Finishing the date by typing sends Tab, which moves focus to the next tab stop.
            If txtTime.Visible AndAlso (txtDate.Focused And txtDate.Text.Length = 10) Then SendKeys.Send("{TAB}")

            ' A full-length but impossible date skips the long-date update; txtDate_Validating
            ' later refuses it.
            If Not IsDate(txtDate.Text) Then Exit Sub

            txtLongDate.Text = CDate(txtDate.Text).ToLongDateString

        End If

    End Sub

    Private Sub txtTime_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.GotFocus
        If Not txtDate.Text = "" And Not txtDate.Text = "  /  /" Then
            If (txtTime.Text = "" Or txtTime.Text = "  :  :") Then
                ' When a date exists but the time is blank, the box is seeded with zeros so the
                ' user edits a value instead of an empty box.
                txtTime.Text = "000000"
            End If
        End If
        txtTime.SelectionStart = 0
        txtTime.SelectionLength = 8

    End Sub

    Private Sub txtTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTime.Validating

        ' Leaving is allowed when both boxes are blank; if either holds text, the time is checked.
        If (txtDate.Text = "  /  /" Or txtDate.Text = "") AndAlso (txtTime.Text = "  :  :" Or txtTime.Text = "") Then Exit Sub

        ' Hours 00-23 and minutes and seconds 00-59, separated by colons, pass: 23:59:59 is
        ' accepted and 24:00:00 is not.
        Dim regex As New Text.RegularExpressions.Regex( _
                    "([0-1]\d|2[0-3]):([0-5]\d)(:([0-5]\d))$")


        If Not regex.IsMatch(sender.[text]) Then
            txtTime.SelectionStart = 0
            txtTime.SelectionLength = 8

            ' Cancelling keeps focus in the time box with its text selected for retyping.
            e.Cancel = True
        End If

    End Sub

    Private Sub txtDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.Validated

        If Not txtDate.Text = "" Then

            If txtDate.Text = "  /  /" Then Exit Sub

            ' Validating has already refused bad dates, so CDate here gets a valid ten-character
            ' date.
            txtLongDate.Text = CDate(txtDate.Text).ToLongDateString

        End If

    End Sub

    Private Sub txtDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDate.Validating

        If Not txtDate.Text = "" Then

            If txtDate.Text = "  /  /" Then Exit Sub

            ' The text must be exactly ten characters and parse as a date; otherwise Cancel holds
            ' focus in the box.
            If txtDate.Text.Length = 10 Then

                If IsDate(txtDate.Text) Then Exit Sub

                e.Cancel = True

            Else
                e.Cancel = True
            End If

            ' Valid entries exit earlier, so the text is selected only after a refusal.
            txtDate.SelectionStart = 0
            txtDate.SelectionLength = 10

        End If

    End Sub

    Private Sub dtp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtp.ValueChanged

        ' The picked value's date and time of day are both copied into the text boxes.
        Dim strTime As String = dtp.Value.TimeOfDay.ToString()

        txtDate.Text = String.Format("{0:MM/dd/yyyy}", dtp.Value)
        txtTime.Text = String.Format("{0:HH:mm:ss}", strTime)

        Me.Refresh()

        ' After a pick, focus moves to the time box with all eight characters selected, so the
        ' time can be typed over.
        txtTime.Focus()
        txtTime.SelectionStart = 0
        txtTime.SelectionLength = 8

    End Sub

    Private Sub ctlDateTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


End Class
