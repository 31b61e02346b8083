' Imports attendance punches from a fixed-column text file into the attendance in/out store and
' lists them in a grid. At load the form caches all employees and stored punches, and fills the
' format combo from the saved Att import settings. The load button takes the selected format's
' start positions and lengths and cuts each line into a user code and date and time parts. It
' matches the code to employees and inserts a punch only when no cached punch has the same
' employee and time. A file must be chosen with Button1 before loading.
Imports TeamNet.Data.FileExport
Imports System.IO
Public Class FormImportAttText
    ''' <summary>
    ''' Employee rows read once at load; every line of the file scans all of them to map its user
    ''' code to an employee.
    ''' </summary>
    Private EmpTable As DataTable = Nothing
    Private EmpTableFlag As Boolean
    ''' <summary>
    ''' Stored punches read at load and extended with each punch this form inserts, so a line
    ''' repeated in one file, or a file imported twice while the form stays open, is inserted only
    ''' once.
    ''' </summary>
    Private InOutTable As DataTable = Nothing
    Private InOutTableFlag As Boolean
    ''' <summary>
    ''' Saved text formats of file type Att; RefreshComboText fills it and btnLoadText reads the
    ''' column layout of the selected format from it.
    ''' </summary>
    Private DT_Text As DataTable
    Private DT_TextFlag As Boolean

    Private Sub FormImportAttText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvAttLog.Rows.Clear()
        ' Employees and stored punches are loaded at form load and used for matching and for
        ' the duplicate check.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "", EmpTable, EmpTableFlag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_INOUT", "", InOutTable, InOutTableFlag)
        txtFilePath.Text = ""
        ' Fills DT_Text as well as the combo, so btnLoadText has a layout to read.
        RefreshComboText()
        CaptionLoadAtt.Text = LangText("Ready")
        AttEmpSn.HeaderText = LangText("User SN")
        AttLog.HeaderText = LangText("Date and time")
        AttVerify.HeaderText = LangText("Type")
        AttIO.HeaderText = LangText("Verify")
        IO_Device.HeaderText = LangText("Device name")
        Me.Text = LangText("Download time")
    End Sub

    Private Sub cbmType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbmType.SelectedIndexChanged
        ' Picking the trailing "Add..." entry opens the format editor, and the list is reloaded
        ' when that dialog returns Yes (a format was saved).
        If cbmType.Text = "Add..." Then
            If FormAttTextFormat.ShowDialog = Windows.Forms.DialogResult.Yes Then
                RefreshComboText()
                Me.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the saved formats and rebuilds the combo as a blank entry, one entry per format,
    ''' then "Add...".
    ''' </summary>
    Private Sub RefreshComboText()

        SytaToDatabase.QuerySelectCommand.GetTable("*", "App_ImportSetting", "WHERE txt_FileType ='Att'", DT_Text, DT_TextFlag)

        Dim DT_ComboText As New DataTable
        Dim i As Integer, LenArr As Integer
        Dim arrId() As Integer, arrName() As String
        LenArr = DT_Text.Rows.Count
        ' ReDim gives upper bound LenArr + 1, which is LenArr + 2 slots: exactly the blank, the
        ' formats and "Add...". With 3 formats the bound is 4, formats fill slots 1 to 3 and
        ' "Add..." lands in slot 4.
        ReDim arrId(LenArr + 1)
        ReDim arrName(LenArr + 1)
        i = 0
        arrId(i) = 0
        arrName(i) = ""
        i = i + 1
        Dim dr As DataRow
        For Each dr In DT_Text.Rows
            arrId(i) = CInt(dr("txt_id"))
            arrName(i) = dr("txt_Name")
            i = i + 1
        Next
        arrId(i) = 0
        arrName(i) = "Add..."
        ' i + 1 is the number of filled slots, 5 in the example above; the blank and "Add..." both
        ' carry id 0.
        GenDataComboBoxFromDB(i + 1, arrId, arrName, DT_ComboText)
        cbmType.DataSource = DT_ComboText
        cbmType.DisplayMember = "Combo_Text"
        cbmType.ValueMember = "Combo_ID"

    End Sub

    Private Sub btnLoadText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadText.Click

        Me.Cursor = Cursors.WaitCursor
        Dim strLastMsg As String = ""

        Dim TX_McId, TX_UserSN, TX_EmpSN, TX_State, TX_AttTime, TX_VerifyMode, TX_WorkCode As String
        Dim TX_AttYear, TX_AttMon, TX_AttDay, TX_AttHH, TX_AttMM As Integer

        Try

            dgvAttLog.Rows.Clear()
            ' arrInt holds start positions (_P columns) and arrInt2 lengths (_C columns); the loop
            ' reads index 0 for the user code, 1 year, 2 month, 3 day, 4 hour and 5 minute.
            ' arrChr(0) is the flag that picks the employee column to match on.
            Dim arrInt(6) As Integer, arrInt2(6) As Integer, arrChr(6) As String, arrChr2(6) As String
            For Each dr As DataRow In DT_Text.Rows
                ' The last row whose txt_id equals the combo value supplies the layout.
                If dr("txt_id") = cbmType.SelectedValue Then
                    arrInt(0) = dr("txt_No01_P") : arrInt2(0) = dr("txt_No01_C")
                    arrChr(0) = dr("txt_No02_P") : arrChr2(0) = dr("txt_No02_C")
                    arrInt(1) = dr("txt_No03_P") : arrInt2(1) = dr("txt_No03_C")
                    arrChr(1) = dr("txt_No04_P") : arrChr2(1) = dr("txt_No04_C")
                    arrInt(2) = dr("txt_No05_P") : arrInt2(2) = dr("txt_No05_C")
                    arrInt(3) = dr("txt_No06_P") : arrInt2(3) = dr("txt_No06_C")
                    arrInt(4) = dr("txt_No07_P") : arrInt2(4) = dr("txt_No07_C")
                    arrInt(5) = dr("txt_No08_P") : arrInt2(5) = dr("txt_No08_C")
                    arrInt(6) = dr("txt_No09_P") : arrInt2(6) = dr("txt_No09_C")
                    arrChr(6) = dr("txt_No10_P") : arrChr2(6) = dr("txt_No10_C")
                End If
            Next

            Using MyFile As New FileStream(txtFilePath.Text, FileMode.Open, FileAccess.Read)
            Using MyReader As New StreamReader(MyFile)

            TX_UserSN = ""

            MyReader.BaseStream.Seek(0, SeekOrigin.Begin)
            While MyReader.Peek > -1
                ' A line whose date does not read leaves TX_AttTime empty, so its punch fails in
                ' CDate and the outer handler reports the step reached.
                TX_AttTime = ""

                Dim str As String = MyReader.ReadLine

                ' strLastMsg first holds the raw line and is then overwritten with a step label,
                ' so the outer handler shows the last label set before a failure.
                strLastMsg = str

                Try
                    strLastMsg = "Error Code"
                    ' Mid is 1-based: with the code at start 1 and length 4, the first four
                    ' characters of the line become TX_UserSN.
                    TX_UserSN = Mid(str, arrInt(0), arrInt2(0))
                    strLastMsg = "Error Day"
                    TX_AttDay = CInt(Mid(str, arrInt(3), arrInt2(3)))
                    strLastMsg = "Error Month"
                    TX_AttMon = CInt(Mid(str, arrInt(2), arrInt2(2)))
                    strLastMsg = "Error Year"
                    TX_AttYear = CInt(Mid(str, arrInt(1), arrInt2(1)))
                    TX_AttHH = CInt(Mid(str, arrInt(4), arrInt2(4)))
                    TX_AttMM = CInt(Mid(str, arrInt(5), arrInt2(5)))
                    ' DateSerial and TimeSerial roll over out-of-range parts instead of failing,
                    ' so month 13 becomes January of the next year.
                    Dim d1 As Date = DateSerial(TX_AttYear, TX_AttMon, TX_AttDay)
                    Dim t1 As Date = TimeSerial(TX_AttHH, TX_AttMM, 0)

                    ' The text is rebuilt in the current culture's short formats and read back
                    ' with CDate in that culture; seconds are always zero, so duplicates are
                    ' compared to the minute.
                    TX_AttTime = d1.ToShortDateString & " " & t1.ToShortTimeString
                    If IsDate(TX_AttTime) = False Then
                        MsgBox("Date Time Error")
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try


                ' Text lines carry no machine, state, verify mode or work code, so every imported
                ' punch gets these fixed values and the grid shows it as Check In and Finger
                ' Print.
                TX_McId = "0"
                TX_State = "0"
                TX_VerifyMode = "1"
                TX_WorkCode = "0"

                ' AllAttCount counts every line read and NewAttCount every punch inserted; neither
                ' is reset in this file.
                AllAttCount = AllAttCount + 1
                Dim item(4) As Object
                ' All employee rows are checked, so a code that matches several employees yields
                ' one punch and one grid row for each.
                For Each ro1 As DataRow In EmpTable.Rows

                    ' When the format flag reads as True the code is compared with Emp_McId,
                    ' otherwise with Emp_SN.
                    If CBool(arrChr(0)) Then
                        If ro1("Emp_McId") = TX_UserSN Then
                            TX_EmpSN = ro1("Emp_SN")
                            Dim FoundOldAttLogflag As Boolean = False
                            ' Each row inserted here is added to InOutTable, so it is also
                            ' checked.
                            For Each ro2 As DataRow In InOutTable.Rows
                                ' The scan does not stop at the first hit; any matching employee
                                ' and time marks the punch as already stored.
                                If ro2("Emp_ID") = TX_EmpSN And ro2("Emp_INOUT") = CDate(TX_AttTime) Then
                                    FoundOldAttLogflag = True
                                End If
                            Next
                            If Not FoundOldAttLogflag Then
                                NewAttCount = NewAttCount + 1
                                ' The insert is then mirrored into InOutTable so later lines see
                                ' it in the duplicate check.
                                SytaToDatabase.QueryATTInOut.AddNew(TX_EmpSN, CDate(TX_AttTime), CInt(TX_VerifyMode), CInt(TX_State), CInt(TX_McId), "TextFile")
                                Dim Inserted As DataRow = InOutTable.NewRow()
                                Inserted("Emp_ID") = TX_EmpSN
                                Inserted("Emp_INOUT") = CDate(TX_AttTime)
                                InOutTable.Rows.Add(Inserted)
                            End If
                            item(0) = TX_EmpSN
                            ' Shown with a fixed day/month/year pattern whatever the culture.
                            item(1) = CDate(TX_AttTime).ToString("dd/MM/yyyy HH:mm:ss")
                            Dim tmpVerify As String = ""
                            If CInt(TX_VerifyMode) = 0 Then
                                tmpVerify = "Password"
                            ElseIf CInt(TX_VerifyMode) = 1 Then
                                tmpVerify = "Finger Print"
                            Else
                                tmpVerify = TX_VerifyMode
                            End If
                            Select Case CInt(TX_State)
                                Case 0
                                    item(3) = "Check In"
                                Case 1
                                    item(3) = "Check Out"
                                Case 2
                                    item(3) = "Break Out"
                                Case 3
                                    item(3) = "Break In"
                                Case 4
                                    item(3) = "OT Check In"
                                Case 5
                                    item(3) = "OT Check Out"
                            End Select
                            item(2) = tmpVerify
                            item(4) = ""
                            dgvAttLog.Rows.Add(item)
                        End If
                    Else
                        ' Same steps as above, but the file's code must equal Emp_SN itself.
                        If ro1("Emp_SN") = TX_UserSN Then
                            TX_EmpSN = ro1("Emp_SN")
                            Dim FoundOldAttLogflag As Boolean = False
                            For Each ro2 As DataRow In InOutTable.Rows
                                If ro2("Emp_ID") = TX_EmpSN And ro2("Emp_INOUT") = CDate(TX_AttTime) Then
                                    FoundOldAttLogflag = True
                                End If
                            Next
                            If Not FoundOldAttLogflag Then
                                NewAttCount = NewAttCount + 1
                                SytaToDatabase.QueryATTInOut.AddNew(TX_EmpSN, CDate(TX_AttTime), CInt(TX_VerifyMode), CInt(TX_State), CInt(TX_McId), "TextFile")
                                Dim Inserted As DataRow = InOutTable.NewRow()
                                Inserted("Emp_ID") = TX_EmpSN
                                Inserted("Emp_INOUT") = CDate(TX_AttTime)
                                InOutTable.Rows.Add(Inserted)
                            End If
                            item(0) = TX_EmpSN
                            item(1) = CDate(TX_AttTime).ToString("dd/MM/yyyy HH:mm:ss")
                            Dim tmpVerify As String = ""
                            If CInt(TX_VerifyMode) = 0 Then
                                tmpVerify = "Password"
                            ElseIf CInt(TX_VerifyMode) = 1 Then
                                tmpVerify = "Finger Print"
                            Else
                                tmpVerify = TX_VerifyMode
                            End If
                            Select Case CInt(TX_State)
                                Case 0
                                    item(3) = "Check In"
                                Case 1
                                    item(3) = "Check Out"
                                Case 2
                                    item(3) = "Break Out"
                                Case 3
                                    item(3) = "Break In"
                                Case 4
                                    item(3) = "OT Check In"
                                Case 5
                                    item(3) = "OT Check Out"
                            End Select
                            item(2) = tmpVerify
                            item(4) = ""
                            dgvAttLog.Rows.Add(item)
                        End If
                    End If
                Next
            End While
            MyReader.Close()
            End Using
            End Using

            Me.Cursor = Cursors.Default
            MsgBox("Import Completed")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(strLastMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Only an OK result changes the path; cancelling keeps the previous one.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OFD1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFilePath.Text = OFD1.FileName
        End If
    End Sub
End Class
