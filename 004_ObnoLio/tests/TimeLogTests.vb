Imports System.IO
Imports System.Windows.Forms
Imports ObnoLio
Imports ObnoLio.SytaToDatabase

''' <summary>
''' The time log (FormATTLogView) and its import from text files: FormImportAttText reads each
''' line by the positions of a format saved in FormAttTextFormat (App_ImportSetting). And the
''' check of an administrator's right before a guarded action (FormVerifyAction).
''' </summary>
Public Class TimeLogTests

    ''' <summary>
    ''' A text file of a clock whose lines hold the machine code (1-4), day (6-7), month (8-9),
    ''' year (10-13), hour (15-16) and minute (17-18), for Today.
    ''' </summary>
    Private Shared Function ClockFile(ByVal ParamArray Lines() As String) As String
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "obnolio-tests", Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllLines(FileName, Lines.Select(Function(l) l.Replace("DATE", Date.Today.ToString("ddMMyyyy"))))
        Return FileName
    End Function

    ''' <summary>
    ''' Ann (user SN E007), then the lines imported in FormImportAttText with a format that matches
    ''' the code against the user SN.
    ''' </summary>
    Private Shared Sub ImportedBySN(ByVal ParamArray Lines() As String)
        LogIn()
        Assert.True(QueryAllEmployee.AddNewEmployee(7, "E007", "Ann", 1, "1", "Ann", "", 0, 0, 1, "", 0, False))
        ' As FormAttTextFormat saves it: position and length pairs, the match flags as text.
        Dim Layout() As String = Split("1 4 False True 10 4 False True 8 2 6 2 15 2 17 2 0 0 I O" & Replace(Space(20), " ", " 0"))
        Assert.True(QueryTextImport.AddNew("SN", "Att", Layout))
        Dim Import As FormImportAttText = ObnoLio.My.MyProject.Forms.FormImportAttText
        Import.Show()
        Try
            Import.cbmType.SelectedIndex = Import.cbmType.FindStringExact("SN")
            Import.txtFilePath.Text = ClockFile(Lines)
            Answering(Sub() Press(Import, "btnLoadText_Click"))
        Finally
            Import.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Time log from FormMain's menu, its Import button, the format added from the import's
    ''' "Add..." entry (and offered as soon as it is saved), then the file read: Ann's two punches
    ''' by her machine code show in the log, the unknown code 9 adds nothing.
    ''' </summary>
    <Fact>
    Public Sub PunchesImportedFromATextFile_ShowInTheTimeLog()
        LogIn()
        Assert.True(QueryAllEmployee.AddNewEmployee(7, "E007", "Ann", 1, "1", "Ann", "", 0, 0, 1, "", 0, False))
        Dim FileName As String = ClockFile("0007 DATE 0805 I", "0009 DATE 0800 I", "0007 DATE 1702 O")
        Dim Shown As New List(Of String)
        Answering(Sub() Press(ObnoLio.My.MyProject.Forms.FormMain, "Menu4_TimeStamp_Click"),
                  Sub(Dialog)
                      If TypeOf Dialog Is FormATTLogView Then
                          Dim Log As FormATTLogView = Dialog
                          Press(Log, "Button_Import_Click")
                          Shown.AddRange(Log.dgvIO.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("IO_Name").Value) & " " & CDate(r.Cells("IO_Log").Value).ToString("HH:mm")))
                      ElseIf TypeOf Dialog Is FormImportAttText Then
                          Dim Import As FormImportAttText = Dialog
                          Import.cbmType.SelectedIndex = Import.cbmType.FindStringExact("Add...")
                          Import.cbmType.SelectedIndex = Import.cbmType.FindStringExact("Clock")
                          Import.txtFilePath.Text = FileName
                          Press(Import, "btnLoadText_Click")
                      ElseIf TypeOf Dialog Is FormAttTextFormat Then
                          Dim Layout As FormAttTextFormat = Dialog
                          Press(Layout, "TSB_AddNew_Click")
                          Layout.txtName.Text = "Clock"
                          Layout.cbCode3.Checked = True
                          Dim Fields() As TextBox = {Layout.txtcode1, Layout.txtCode2, Layout.txtDay1, Layout.txtDay2, Layout.txtMonth1, Layout.txtMonth2, _
                                                     Layout.txtYear1, Layout.txtYear2, Layout.txtHour1, Layout.txtHour2, Layout.txtMinute1, Layout.txtMinute2}
                          Dim Values() As String = Split("1 4 6 2 8 2 10 4 15 2 17 2")
                          For i As Integer = 0 To Fields.Length - 1
                              Fields(i).Text = Values(i)
                          Next
                          Press(Layout, "TSB_Save_Click")
                      End If
                      If Dialog.DialogResult = DialogResult.None Then Dialog.Close()
                  End Sub)
        Assert.Equal({"Ann 08:05", "Ann 17:02"}, Shown)
    End Sub

    ''' <summary>
    ''' A line of a known employee whose date does not read stops the import there, with the step
    ''' reached as its message (it used to add the line before's punch again).
    ''' </summary>
    <Fact>
    Public Sub ALineWhoseDateDoesNotRead_StopsTheImport()
        ImportedBySN("E007 DATE 0805", "E007 1x" & Date.Today.ToString("MMyyyy") & " 1200", "E007 DATE 1702")
        Dim Punches As DataTable = Nothing
        Assert.True(QuerySelectCommand.GetTable("*", "ATT_InOut", "", Punches, False))
        Assert.Equal({Date.Today.AddHours(8).AddMinutes(5)}, Punches.Rows.Cast(Of DataRow).Select(Function(r) CDate(r("Emp_InOut"))))
    End Sub

    ''' <summary>
    ''' A punch the file holds twice is stored once.
    ''' </summary>
    <Fact>
    Public Sub APunchTwiceInTheFile_IsStoredOnce()
        ImportedBySN("E007 DATE 0805", "E007 DATE 0805")
        Assert.Equal(1, Table("ATT_InOut").Rows.Count)
    End Sub

    ''' <summary>
    ''' The time log lists the month's punches (not last year's) and FormFilterDgvIO's choice
    ''' "Fingerprint" leaves only the fingerprint punch.
    ''' </summary>
    <Fact>
    Public Sub TimeLogListsTheMonthAndFiltersByVerifyMode()
        LogIn()
        Dim t As Date = Date.Today.AddHours(8)
        Assert.True(QueryATTInOut.AddNew("E1", t, 1, 0, 0, "Cable"))
        Assert.True(QueryATTInOut.AddNew("E1", t.AddHours(9), 2, 1, 0, "Cable"))
        Assert.True(QueryATTInOut.AddNew("E1", t.AddYears(-1), 1, 0, 0, "Cable"))
        Dim view As FormATTLogView = ObnoLio.My.MyProject.Forms.FormATTLogView
        view.Show()
        Try
            Assert.Equal(2, view.dgvIO.Rows.Count)
            Dim filter As FormFilterDgvIO = ObnoLio.My.MyProject.Forms.FormFilterDgvIO
            filter.Show()
            filter.CheckBox_Fp.Checked = True
            Press(filter, "Button_Filter_Click")
            Assert.Equal(1, view.dgvIO.Rows.Count)
            Assert.Equal(t, CDate(view.dgvIO.Rows(0).Cells("IO_Log").Value))
            Assert.Equal("Check in", view.dgvIO.Rows(0).Cells("IO_Type").Value)
        Finally
            view.Close()
        End Try
    End Sub

End Class
