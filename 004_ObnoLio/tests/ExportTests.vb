Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports ObnoLio

''' <summary>
''' The exports of Calculate time: a view's menu hands its table to FormExportFile, where an
''' export type is saved and chosen, and SytaToIO.Export writes the file (text, CSV, Excel, DBF).
''' </summary>
Public Class ExportTests

    ''' <summary>
    ''' Exports a view of the calculation in CalculationTests through its menu item: a new export
    ''' type (the view's shown columns at the default 20 characters, dates in en-US, no extra
    ''' function) set up by SetUp, saved and chosen, with every column shown when ShowAll, then the
    ''' export itself. Returns the folder it wrote to.
    ''' </summary>
    Private Shared Function Exported(ByVal Menu As ToolStripMenuItem, ByVal SetUp As Action(Of FormExportFile), Optional ByVal ShowAll As Boolean = False) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "obnolio-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Answering(Sub() Menu.PerformClick(),
                  Sub(Dialog)
                      Dim Export As FormExportFile = TryCast(Dialog, FormExportFile)
                      If Export IsNot Nothing Then
                          Press(Export, "TSMI_AddTopic_Click")
                          Export.TextBoxTypeName.Text = "Test"
                          Export.ComboBoxCulture.Text = "en-US"
                          Export.cbbExtFn.Text = ""
                          Export.TextBoxdestination.Text = Folder & "\Export.txt"
                          SetUp(Export)
                          Press(Export, "Button_SaveType_Click")
                          Export.ListViewExportName.Items(0).Selected = True
                          ' The first column's Blank cleared in the grid: an empty fill pads with spaces.
                          Export.DataGridViewStyle.Item(9, 0).Value = ""
                          Press(Export, "DataGridViewStyle_CellEndEdit", New DataGridViewCellEventArgs(9, 0))
                          If ShowAll Then Press(Export, "ButtonShowAll_Click")
                          Press(Export, "OK_Button_Click")
                      End If
                      Dialog.Close()
                  End Sub)
        Return Folder
    End Function

    ''' <summary>
    ''' The daily view as a text file (fixed width), CSV and Excel (tab-separated text, .xls).
    ''' </summary>
    <Theory>
    <InlineData("Text", "txt")>
    <InlineData("CSV", "csv")>
    <InlineData("Excel", "xls")>
    Public Sub DailyView_ExportsItsFigures(ByVal Kind As String, ByVal Extension As String)
        CalculationTests.WithTwoEmployeesCalculated(
            Sub(Form)
                Dim Folder As String = Exported(Form.TSMI_DayShiftExport, Sub(Export) CType(Export.Controls.Find("CheckBox" & Kind, True)(0), CheckBox).Checked = True)
                Dim Lines() As String = File.ReadAllLines(Path.Combine(Folder, "Export." & Extension))
                Assert.Equal(6, Lines.Length)
                ' The view's columns: SN, name, date, normal, worked, in 1, out 1, in 2 .. out 4,
                ' late, early, OT 1.0, OT 1.5, OT 2.0, leave -, absent, day off, reasons.
                Dim Fields As Func(Of String, String()) =
                    Function(Line) If(Kind = "Text",
                                      Enumerable.Range(0, Line.Length \ 20).Select(Function(i) Line.Substring(i * 20, 20).Trim()).ToArray(),
                                      Line.Split({","c, vbTab(0)}).Select(Function(f) f.Trim()).ToArray())
                Assert.Equal({"001", "Ann", "08/03/2024", "08:00", "07:30", "07:58", "16:30"}, Fields(Lines(1)).Take(7))
                Assert.Equal({"00:00", "00:30", "00:00", "00:00"}, Fields(Lines(1)).Skip(13).Take(4))
                Assert.Equal({"00:00", "00:00", "00:00", "08:00", "00:00", "00:00", "0", "0"}, Fields(Lines(2)).Skip(13).Take(8))
                Assert.Equal({"002", "Ben", "07/03/2024", "08:00", "00:00"}, Fields(Lines(3)).Take(5))
                Assert.Equal("1", Fields(Lines(3))(19))
                Assert.Equal({"002", "Ben", "08/03/2024", "08:00", "07:40", "08:20", "17:02"}, Fields(Lines(4)).Take(7))
                Assert.Equal({"00:20", "00:00"}, Fields(Lines(4)).Skip(13).Take(2))
            End Sub)
    End Sub

    ''' <summary>
    ''' A type of the same name saved earlier for the summary stays the summary's: the daily view
    ''' gets its own columns and exports them.
    ''' </summary>
    <Fact>
    Public Sub DailyView_ExportsItsOwnTypeBesideTheSummarysOfTheSameName()
        CalculationTests.WithTwoEmployeesCalculated(
            Sub(Form)
                Assert.True(SytaToDatabase.QueryAddMainExport.AddNew("8Test", "Text", "C:\Export.txt", "en-US", False, False, 8, False, "", ""))
                Dim Folder As String = Exported(Form.TSMI_DayShiftExport, Sub(Export) Export.CheckBoxText.Checked = True)
                Dim Lines() As String = File.ReadAllLines(Path.Combine(Folder, "Export.txt"))
                Assert.Equal(6, Lines.Length)
                Assert.Equal("Ann", Lines(1).Substring(20, 20).Trim())
            End Sub)
    End Sub

    ''' <summary>
    ''' The summary with every column shown and its captions: Loop_Day spreads into one column per
    ''' day of the period (worked days, captioned dd/MM) and Loop_Leave into the leave names shown
    ''' in ATT_Header_LeaveLimit.
    ''' </summary>
    <Fact>
    Public Sub SumView_SpreadsDaysAndLeaveUnderTheirCaptions()
        CalculationTests.WithTwoEmployeesCalculated(
            Sub(Form)
                Dim Folder As String = Exported(Form.TSMI_AllShiftExport,
                                                Sub(Export)
                                                    Export.CheckBoxCSV.Checked = True
                                                    Export.CheckBox_ShowCaption.Checked = True
                                                End Sub, ShowAll:=True)
                Dim Lines() As String = File.ReadAllLines(Path.Combine(Folder, "Export.csv"))
                Dim Fields As Func(Of String, String()) = Function(Line) Line.TrimEnd(","c).Split(","c).Select(Function(f) f.Trim()).ToArray()
                Assert.Equal(3, Lines.Length)
                Assert.Equal({"User SN", "Name", "Time work", "Real time"}, Fields(Lines(0)).Take(4))
                Assert.Equal({"07/03", "08/03", "09/03", "Leave 01", "Leave 02", "Leave 03"}, Fields(Lines(0)).Skip(18))
                Assert.Equal({"001", "Ann", "16:00", "15:30"}, Fields(Lines(1)).Take(4))
                Assert.Equal({"1", "1", "0", "00:00", "00:00", "00:00"}, Fields(Lines(1)).Skip(18))
                Assert.Equal({"0", "1", "0"}, Fields(Lines(2)).Skip(18).Take(3))
            End Sub)
    End Sub

    ''' <summary>
    ''' ExportToDBF writes BACKUP111.DBF beside the chosen file: per employee of BACKUP11.DBF the
    ''' hours (Actual + OT10 + OT15 + OT20) / 60 of its first ten days.
    ''' </summary>
    <Fact>
    Public Sub DbfExportHoldsEachEmployeesHours()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "obnolio-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim list As New DataSet
        list.Tables.Add("BACKUP11").Columns.Add("emp_code", GetType(String))
        list.Tables(0).Rows.Add("E001")
        list.Tables(0).Rows.Add("E002")
        Dim dbf As TeamNet.Data.FileExport.DataFileExport = TeamNet.Data.FileExport.DataFileExport.CreateDbf(list)
        dbf.AddTextField("emp_code", 8)
        dbf.Write(Path.Combine(dir, "BACKUP11.DBF"))
        Dim days As New DataTable
        For Each c As String In {"Actual", "OT10", "OT15", "OT20"}
            days.Columns.Add(c, GetType(Integer))
        Next
        days.Columns.Add("Emp_No", GetType(String))
        days.Rows.Add(480, 60, 0, 0, "E001")
        days.Rows.Add(450, 0, 0, 0, "E001")

        ObnoLio.SytaToIO.Export.ExportToDBF(days, dir & "\export.txt")

        Dim b As Byte() = File.ReadAllBytes(Path.Combine(dir, "BACKUP111.DBF"))
        Dim zeros As String = String.Concat(Enumerable.Repeat(" 0.0", 8))
        Assert.Equal(2, BitConverter.ToInt32(b, 4))
        Assert.Equal(" E001     9.0 7.5" & zeros & "    0    0" & " E002     0.0 0.0" & zeros & "    0    0",
                     Encoding.ASCII.GetString(b, BitConverter.ToInt16(b, 8), 2 * BitConverter.ToInt16(b, 10)))
    End Sub

End Class
