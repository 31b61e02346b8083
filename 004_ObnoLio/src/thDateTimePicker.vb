''' <summary>
''' A date entry control that pairs a masked text box with a drop-down button opening a small popup
''' month calendar, and converts between Gregorian years and Thai Buddhist years, which are 543
''' higher. Three shared settings (display language, year era and field order) live on the class, so
''' every picker and every popup reads the same values. Value parses the box text into
''' day/month/Gregorian-year text, and its setter writes day-first input back in the configured
''' order and era. Pressing the button lazily builds one popup per picker, seeds it from the box
''' text and shows it modally. A chosen date is written back through Text, which raises this
''' control's TextChanged event.
''' </summary>
Public Class thDateTimePicker
#Region "DateTimePickerControl"

    ' Define the event.
    Public Event TextChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Inset in pixels that SetButton uses to keep the button inside the text box border.
    ''' </summary>
    Private Const BorderThickness As Integer = 1

    ''' <summary>
    ''' Shared, so setting LanguageType on any one picker changes the month names and today label of
    ''' every picker in the process.
    ''' </summary>
    Private Shared Cal_Lan As String = "en-US"
    ''' <summary>
    ''' Holds only "th" or "en"; it decides whether displayed and written years are Buddhist or
    ''' Gregorian.
    ''' </summary>
    Private Shared Cal_Year As String = "en"
    ''' <summary>
    ''' Value, the button handler and the popup branch on exactly three strings: "dd/MM/yyyy",
    ''' "MM/dd/yyyy" and "yyyy/MM/dd". With any other value, Value returns Nothing, its setter
    ''' clears the box, and the popup writes day/month/year.
    ''' </summary>
    Private Shared Cal_Format As String = "dd/MM/yyyy"

#Region "Private Vars"
    ''' <summary>
    ''' Created on the first button press and then reused for every later press.
    ''' </summary>
    Private Cal As Calendar

#End Region

#Region "Override Methods and properties"
    ''' <summary>
    ''' The getter reads only the text box, while the setter colours the button too so both parts
    ''' match.
    ''' </summary>
    Public Overrides Property BackColor() As Color
        Get
            Return MaskedTextBox1.BackColor
        End Get
        Set(ByVal value As Color)
            MaskedTextBox1.BackColor = value
            Button1.BackColor = value
        End Set
    End Property


    Public Overrides Property ForeColor() As Color
        Get
            Return MaskedTextBox1.ForeColor
        End Get
        Set(ByVal value As Color)
            MaskedTextBox1.ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' IsDate parses with the current culture rather than CalendarFormat, so this can disagree with
    ''' Value for the same text.
    ''' </summary>
    Public ReadOnly Property HasDate() As Boolean
        Get
            Return IsDate(MaskedTextBox1.Text)
        End Get
    End Property

    ''' <summary>
    ''' Passes straight through to the text box, so any set, including the popup's, raises the box's
    ''' TextChanged and then this control's TextChanged.
    ''' </summary>
    Public Overrides Property [Text]() As String
        Get
            Return MaskedTextBox1.Text
        End Get
        Set(ByVal value As String)
            MaskedTextBox1.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Any value other than "th-TH" is stored as "en-US"; for example "fr-FR" becomes "en-US".
    ''' </summary>
    Public Property LanguageType() As String
        Get
            Return Cal_Lan
        End Get
        Set(ByVal value As String)
            Select Case value
                Case "th-TH"
                    Cal_Lan = "th-TH"
                Case Else
                    Cal_Lan = "en-US"
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Only "th-TH" selects Thai years. The getter returns "th" or "en", and passing that back to
    ''' the setter stores "en".
    ''' </summary>
    Public Property YearShow() As String
        Get
            Return Cal_Year
        End Get
        Set(ByVal value As String)
            Select Case value
                Case "th-TH"
                    Cal_Year = "th"
                Case Else
                    Cal_Year = "en"
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Stored without checking; only the three formats listed at Cal_Format are acted on.
    ''' </summary>
    Public Property CalendarFormat() As String
        Get
            Return Cal_Format
        End Get
        Set(ByVal value As String)
            Cal_Format = value
        End Set
    End Property

    ''' <summary>
    ''' Whatever the input order or era, this returns day/month/year with a Gregorian year and no
    ''' leading zeros, or Nothing when the text does not fit CalendarFormat. With dd/MM/yyyy,
    ''' "05/03/2567" gives "5/3/2024". The setter takes the same day-first text and writes it into
    ''' the box in CalendarFormat order.
    ''' </summary>
    Public Property Value() As String
        Get
            ' The 8 to 10 character window admits "5/3/2567" (8 characters) through "05/03/2567"
            ' (10), so day and month may be padded or not, but the year must have four digits.
            If Len(MaskedTextBox1.Text) >= 8 And Len(MaskedTextBox1.Text) <= 10 Then
                Dim strArr() As String
                strArr = Split(MaskedTextBox1.Text, "/", 3)
                If IsNumeric(strArr(0)) And IsNumeric(strArr(1)) And IsNumeric(strArr(2)) Then
                    Select Case Cal_Format
                        Case "dd/MM/yyyy"
                            If CInt(strArr(0)) >= 1 And CInt(strArr(0)) <= 31 Then
                                If CInt(strArr(1)) >= 1 And CInt(strArr(1)) <= 12 Then
                                    ' Any year above 2500 is taken as Buddhist and reduced by 543,
                                    ' whatever YearShow says; 2024 passes through unchanged.
                                    If CInt(strArr(2)) > 2500 Then
                                        Return CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(2) - 543))
                                    Else
                                        Return CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(2)))
                                    End If
                                Else
                                    Return Nothing
                                End If
                            Else
                                Return Nothing
                            End If
                        ' The text is month-first here, so the parts are swapped to give day-first
                        ' output; "03/05/2567" gives "5/3/2024".
                        Case "MM/dd/yyyy"
                            If CInt(strArr(0)) >= 1 And CInt(strArr(0)) <= 12 Then
                                If CInt(strArr(1)) >= 1 And CInt(strArr(1)) <= 31 Then
                                    If CInt(strArr(2)) > 2500 Then
                                        Return CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(2) - 543))
                                    Else
                                        Return CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(2)))
                                    End If
                                Else
                                    Return Nothing
                                End If
                            Else
                                Return Nothing
                            End If
                        ' Year-first text is reordered to day/month/year, so "2567/03/05" gives
                        ' "5/3/2024".
                        Case "yyyy/MM/dd"
                            If CInt(strArr(1)) >= 1 And CInt(strArr(1)) <= 12 Then
                                If CInt(strArr(2)) >= 1 And CInt(strArr(2)) <= 31 Then
                                    If CInt(strArr(0)) > 2500 Then
                                        Return CStr(CInt(strArr(2))) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0) - 543))
                                    Else
                                        Return CStr(CInt(strArr(2))) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0)))
                                    End If
                                Else
                                    Return Nothing
                                End If
                            Else
                                Return Nothing
                            End If
                        Case Else
                            Return Nothing
                    End Select
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As String)
            ' Unlike the getter, the input here is always day/month/year whatever CalendarFormat
            ' is; the format only decides the order written to the box.
            If Len(value) >= 8 And Len(value) <= 10 Then
                Dim strArr() As String
                strArr = Split(value, "/", 3)
                ' Requires exactly three slash-separated parts and all of them numeric before any
                ' CInt conversion.
                If UBound(strArr) = 2 AndAlso IsNumeric(strArr(0)) And IsNumeric(strArr(1)) And IsNumeric(strArr(2)) Then
                    Select Case Cal_Format
                        Case "dd/MM/yyyy"
                            If CInt(strArr(0)) >= 1 And CInt(strArr(0)) <= 31 Then
                                If CInt(strArr(1)) >= 1 And CInt(strArr(1)) <= 12 Then
                                    ' A year above 2500 is treated as Buddhist and kept for "th"
                                    ' or reduced by 543 for "en". A lower year is Gregorian and
                                    ' gains 543 for "th". For example, "5/3/2024" with YearShow
                                    ' "th" writes "5/3/2567".
                                    If CInt(strArr(2)) > 2500 Then
                                        If Cal_Year = "th" Then
                                            MaskedTextBox1.Text = CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(2)))
                                        Else
                                            MaskedTextBox1.Text = CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(2) - 543))
                                        End If
                                    Else
                                        If Cal_Year = "th" Then
                                            MaskedTextBox1.Text = CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(2) + 543))
                                        Else
                                            MaskedTextBox1.Text = CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(2)))
                                        End If
                                    End If
                                Else
                                    MaskedTextBox1.Text = ""
                                End If
                            Else
                                MaskedTextBox1.Text = ""
                            End If
                        ' Validation is still day-first; only the output is month-first, so
                        ' "5/3/2024" with "en" writes "3/5/2024".
                        Case "MM/dd/yyyy"
                            If CInt(strArr(0)) >= 1 And CInt(strArr(0)) <= 31 Then
                                If CInt(strArr(1)) >= 1 And CInt(strArr(1)) <= 12 Then
                                    If CInt(strArr(2)) > 2500 Then
                                        If Cal_Year = "th" Then
                                            MaskedTextBox1.Text = CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(2)))
                                        Else
                                            MaskedTextBox1.Text = CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(2) - 543))
                                        End If
                                    Else
                                        If Cal_Year = "th" Then
                                            MaskedTextBox1.Text = CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(2) + 543))
                                        Else
                                            MaskedTextBox1.Text = CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0))) & "/" & CStr(CInt(strArr(2)))
                                        End If
                                    End If
                                Else
                                    MaskedTextBox1.Text = ""
                                End If
                            Else
                                MaskedTextBox1.Text = ""
                            End If
                        ' Day-first input is written year-first, so "5/3/2567" with "en" writes
                        ' "2024/3/5".
                        Case "yyyy/MM/dd"
                            If CInt(strArr(0)) >= 1 And CInt(strArr(0)) <= 31 Then
                                If CInt(strArr(1)) >= 1 And CInt(strArr(1)) <= 12 Then
                                    If CInt(strArr(2)) > 2500 Then
                                        If Cal_Year = "th" Then
                                            MaskedTextBox1.Text = CStr(CInt(strArr(2))) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0)))
                                        Else
                                            MaskedTextBox1.Text = CStr(CInt(strArr(2) - 543)) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0)))
                                        End If
                                    Else
                                        If Cal_Year = "th" Then
                                            MaskedTextBox1.Text = CStr(CInt(strArr(2) + 543)) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0)))
                                        Else
                                            MaskedTextBox1.Text = CStr(CInt(strArr(2))) & "/" & CStr(CInt(strArr(1))) & "/" & CStr(CInt(strArr(0)))
                                        End If
                                    End If
                                Else
                                    MaskedTextBox1.Text = ""
                                End If
                            Else
                                MaskedTextBox1.Text = ""
                            End If
                        Case Else
                            ' An unknown CalendarFormat clears the box, the same as invalid input.
                            MaskedTextBox1.Text = ""
                    End Select

                Else
                    MaskedTextBox1.Text = ""
                End If
            Else
                ' Text outside 8 to 10 characters, including an empty string, clears the box.
                MaskedTextBox1.Text = ""
            End If
        End Set
    End Property

#End Region

#Region "Constructors"
    ''' <summary>
    ''' SetButton must run after InitializeComponent because it reads the sizes of the
    ''' designer-created box and button.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetButton()
    End Sub

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' For example, with a box 100 wide and a button 20 wide, Left is 100 - 20 - 1 = 79, so the
    ''' button sits just inside the right border.
    ''' </summary>
    Private Sub SetButton()
        Button1.Height = MaskedTextBox1.Height - 2
        Button1.Left = MaskedTextBox1.Width - Button1.Width - BorderThickness
        Button1.Top = BorderThickness
    End Sub

#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Opens the popup seeded with the box date when the text is valid, or with today otherwise.
    ''' </summary>
    Private Sub Button1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseDown
        If Cal Is Nothing Then
            Cal = New Calendar(Me)
        End If
        ' Skips the body while the popup is already showing, so a second press does not reopen it.
        If Not Cal.Visible Then
            ' Never assigned, so it is always Nothing, and passing it sends the popup to today's
            ' date.
            Dim dtValue As Date?
            ' Only text of exactly 10 characters, which means zero-padded text such as
            ' "05/03/2567", seeds the calendar. Shorter text, including the unpadded text the
            ' popup writes back, opens on today.
            If Len(MaskedTextBox1.Text) = 10 Then
                Dim strArr() As String
                strArr = Split(MaskedTextBox1.Text, "/", 3)
                If IsNumeric(strArr(0)) And IsNumeric(strArr(1)) And IsNumeric(strArr(2)) Then
                    Select Case Cal_Format
                        Case "dd/MM/yyyy"
                            If CInt(strArr(0)) >= 1 And CInt(strArr(0)) <= 31 Then
                                If CInt(strArr(1)) >= 1 And CInt(strArr(1)) <= 12 Then
                                    ' The year goes to DateSerial unchanged. "05/03/2567" becomes
                                    ' DateSerial(2567, 3, 5), and the popup's 2400 threshold then
                                    ' shows that year correctly in either era.
                                    If CInt(strArr(2)) > 1900 Then
                                        Cal.SelectedDate = DateSerial(CInt(strArr(2)), CInt(strArr(1)), CInt(strArr(0)))
                                    Else
                                        Cal.SelectedDate = dtValue
                                    End If
                                Else
                                    Cal.SelectedDate = dtValue
                                End If
                            Else
                                Cal.SelectedDate = dtValue
                            End If
                        Case "MM/dd/yyyy"
                            If CInt(strArr(0)) >= 1 And CInt(strArr(0)) <= 12 Then
                                If CInt(strArr(1)) >= 1 And CInt(strArr(1)) <= 31 Then
                                    If CInt(strArr(2)) > 1900 Then
                                        Cal.SelectedDate = DateSerial(CInt(strArr(2)), CInt(strArr(0)), CInt(strArr(1)))
                                    Else
                                        Cal.SelectedDate = dtValue
                                    End If
                                Else
                                    Cal.SelectedDate = dtValue
                                End If
                            Else
                                Cal.SelectedDate = dtValue
                            End If
                        Case "yyyy/MM/dd"
                            ' Year-first text is checked year first, but it uses the same 1900
                            ' floor and range limits as the other two formats.
                            If CInt(strArr(0)) > 1900 Then
                                If CInt(strArr(1)) >= 1 And CInt(strArr(1)) <= 12 Then
                                    If CInt(strArr(2)) >= 1 And CInt(strArr(2)) <= 31 Then
                                        Cal.SelectedDate = DateSerial(CInt(strArr(0)), CInt(strArr(1)), CInt(strArr(2)))
                                    Else
                                        Cal.SelectedDate = dtValue
                                    End If
                                Else
                                    Cal.SelectedDate = dtValue
                                End If
                            Else
                                Cal.SelectedDate = dtValue
                            End If
                        Case Else
                            Cal.SelectedDate = dtValue
                    End Select
                Else
                    Cal.SelectedDate = dtValue
                End If
            Else
                Cal.SelectedDate = dtValue
            End If
            ' Places the popup 120 pixels left of and 19 pixels below the button's top-left
            ' corner, converted to screen coordinates for the manually positioned form.
            Cal.Location = Button1.PointToScreen(New Point(-120, 19))
            ' This call blocks until the popup closes. Closing a form shown with ShowDialog hides
            ' it without disposing it, which is why the same Calendar can be shown again.
            Cal.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Locks the control's height to the text box, so any attempt to make the control taller snaps
    ''' back.
    ''' </summary>
    Private Sub KMSDateTimePicker_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Height = MaskedTextBox1.Height
    End Sub

    ''' <summary>
    ''' Repositions the button whenever the box changes size, so it stays aligned on the right edge.
    ''' </summary>
    Private Sub MaskedTextBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskedTextBox1.Resize
        SetButton()
    End Sub

    ''' <summary>
    ''' Re-raises the box's change with the picker itself as sender.
    ''' </summary>
    Private Sub MaskedTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskedTextBox1.TextChanged
        RaiseEvent TextChanged(Me, EventArgs.Empty)
    End Sub

#End Region

#Region "Calendar Class"
    ''' <summary>
    ''' A borderless tool-window popup built in code rather than by the designer. As a nested class
    ''' it reads the outer class's shared settings directly.
    ''' </summary>
    Protected Class Calendar
        Inherits Form
        ''' <summary>
        ''' The picker whose Text receives the date the user selects.
        ''' </summary>
        Private MyPicker As thDateTimePicker
        Private WithEvents MonthCalendar1 As MonthCalendar
        Private WithEvents label3 As Label
        Private WithEvents label5 As Label

        Public Sub New(ByRef Picker As thDateTimePicker)
            MyPicker = Picker
            MonthCalendar1 = New MonthCalendar()
            label3 = New Label()

            label5 = New Label()
            Me.SuspendLayout()

            MonthCalendar1.Location = New Point(0, 0)
            MonthCalendar1.Margin = New Padding(0)
            MonthCalendar1.MaxSelectionCount = 1
            MonthCalendar1.Name = "MonthCalendar1"
            MonthCalendar1.ShowTodayCircle = True
            MonthCalendar1.TabIndex = 0

            ' Sized and placed to cover the calendar's own title strip; DateChanged fills it with
            ' the month and the year in the chosen language and era.
            label3.AutoSize = False
            label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            label3.ForeColor = System.Drawing.SystemColors.HotTrack

            label3.Location = New Point(30, 5)
            label3.Name = "Label3"
            label3.Size = New Size(110, 25)
            label3.TabIndex = 3
            label3.Text = ""
            label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            label3.BringToFront()
            label3.BackColor = System.Drawing.SystemColors.ActiveCaption
            label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText

            label5.AutoSize = False
            label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            label5.ForeColor = System.Drawing.SystemColors.HotTrack
            ' Covers the bottom of the calendar where its today line is shown.
            label5.Location = New Point(28, 135)
            label5.Name = "Label1"
            label5.Size = New Size(150, 20)
            label5.TabIndex = 4
            ' Computed only once, when the popup is first built, so it keeps the date, language
            ' and format in effect at that moment.
            If Cal_Lan = "th-TH" Then
                label5.Text = "วันนี้ " & Now.ToString(Cal_Format)
            Else
                label5.Text = "Today " & Now.ToString(Cal_Format)
            End If
            label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            label5.BackColor = Color.White
            label5.ForeColor = Color.Black

            Controls.Clear()
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
            ' A fixed client area of 175 by 155 that holds one month view plus the overlay labels.
            Me.ClientSize = New Size(175, 155)
            Me.ControlBox = False
            ' The labels are added before the calendar, and earlier-added controls sit in front in
            ' the z-order, so the labels draw over it.
            Me.Controls.Add(Me.label3)
            Me.Controls.Add(Me.label5)
            Me.Controls.Add(Me.MonthCalendar1)
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "CalendarPopup"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            ' Manual placement is what lets the Location set by the picker take effect.
            Me.StartPosition = FormStartPosition.Manual
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' When set with no date, the calendar moves to today.
        ''' </summary>
        Public Property SelectedDate() As Date?
            Get
                If IsDate(MonthCalendar1.SelectionStart) Then
                    Return MonthCalendar1.SelectionStart
                Else
                    Return Nothing
                End If
            End Get
            Set(ByVal value As Date?)
                If IsDate(value) Then
                    MonthCalendar1.SetDate(Convert.ToDateTime(value))
                Else
                    MonthCalendar1.SetDate(Date.Now)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Rebuilds the title label whenever the calendar's date changes, including changes made
        ''' through SelectedDate.
        ''' </summary>
        Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
            Dim strMonth As String = ""
            Dim intYear As Integer = 0

            Select Case e.Start.Month
                Case 1
                    If Cal_Lan = "th-TH" Then strMonth = "มกราคม" Else strMonth = "January"
                Case 2
                    If Cal_Lan = "th-TH" Then strMonth = "กุมภาพันธ์" Else strMonth = "February"
                Case 3
                    If Cal_Lan = "th-TH" Then strMonth = "มีนาคม" Else strMonth = "March"
                Case 4
                    If Cal_Lan = "th-TH" Then strMonth = "เมษายน" Else strMonth = "April"
                Case 5
                    If Cal_Lan = "th-TH" Then strMonth = "พฤษภาคม" Else strMonth = "May"
                Case 6
                    If Cal_Lan = "th-TH" Then strMonth = "มิถุนายน" Else strMonth = "June"
                Case 7
                    If Cal_Lan = "th-TH" Then strMonth = "กรกฎาคม" Else strMonth = "July"
                Case 8
                    If Cal_Lan = "th-TH" Then strMonth = "สิงหาคม" Else strMonth = "August"
                Case 9
                    If Cal_Lan = "th-TH" Then strMonth = "กันยายน" Else strMonth = "September"
                Case 10
                    If Cal_Lan = "th-TH" Then strMonth = "ตุลาคม" Else strMonth = "October"
                Case 11
                    If Cal_Lan = "th-TH" Then strMonth = "พฤศจิกายน" Else strMonth = "November"
                Case 12
                    If Cal_Lan = "th-TH" Then strMonth = "ธันวาคม" Else strMonth = "December"
            End Select

            ' Years below 2400 are treated as Gregorian and years from 2400 up as already
            ' Buddhist, so 2024 shows as 2567 with "th" and 2567 shows as 2024 with "en".
            If Cal_Year = "th" Then
                If e.Start.Year < 2400 Then
                    intYear = e.Start.Year + 543
                Else
                    intYear = e.Start.Year
                End If
            Else
                If e.Start.Year < 2400 Then
                    intYear = e.Start.Year
                Else
                    intYear = e.Start.Year - 543
                End If
            End If
            label3.Text = strMonth & " " & intYear.ToString

        End Sub

        Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
            Dim intYear As Integer
            ' Uses the same 2400 threshold as DateChanged, so the written year matches the title.
            If Cal_Year = "th" Then
                If e.Start.Year < 2400 Then
                    intYear = e.Start.Year + 543
                Else
                    intYear = e.Start.Year
                End If
            Else
                If e.Start.Year < 2400 Then
                    intYear = e.Start.Year
                Else
                    intYear = e.Start.Year - 543
                End If
            End If
            ' This writes the date in CalendarFormat order without leading zeros, for example
            ' "5/3/2567" with dd/MM/yyyy. Because Text is set, the picker's TextChanged event is raised.
            Select Case Cal_Format
                Case "MM/dd/yyyy"
                    MyPicker.Text = e.Start.Month & "/" & e.Start.Day & "/" & intYear
                Case "yyyy/MM/dd"
                    MyPicker.Text = intYear & "/" & e.Start.Month & "/" & e.Start.Day
                Case Else
                    MyPicker.Text = e.Start.Day & "/" & e.Start.Month & "/" & intYear
            End Select
            ' Closing ends the picker's ShowDialog call.
            Me.Close()
        End Sub

        Private Sub MonthCalendar1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MonthCalendar1.KeyDown
            ' Escape closes the popup without writing anything, so the box keeps its text.
            If e.KeyCode = Keys.Escape Then Me.Close()
        End Sub
    End Class

#End Region

#End Region
End Class
