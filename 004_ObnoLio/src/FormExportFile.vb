''' <summary>
''' Lets the user choose, create, edit and delete export templates for the current source table. It
''' also sets which columns a template exports, in what order and with what per-column formatting,
''' and then writes the current data to a file. Templates are ALL_ExportOption rows matched on
''' NowTableID. RefreshListViewExportName fills DT_ExportName and the name list, and RefreshAlldata
''' loads one template's settings, sets NowExportSN, and fills the hidden list, shown list and style
''' grid from its ALL_Export rows. A column's Export_CaptionOrder is 0 when hidden and 1 upward when
''' shown, and each move between the lists rewrites those numbers through ModifyOrder and reloads
''' both lists. Add and edit set TSMI_Flag and lock the template list until Button_SaveType_Click
''' finishes, while OK_Button_Click hands Var_DTNowExport and the ordered column rows to the
''' SytaToIO exporters.
''' </summary>
Public Class FormExportFile
    ''' <summary>
    ''' Working tables refilled by SytaToDatabase.QuerySelectCommand.GetTable; DT_SubExport and
    ''' DT_DGV hold rows of the template that NowExportSN named at their last refill.
    ''' </summary>
    Dim DT_ShiftTable, DT_MainExport, DT_ExportName, DT_SubExport, DT_DGV As DataTable
    ''' <summary>
    ''' Each flag is passed to GetTable together with the table of matching name.
    ''' </summary>
    Dim DT_ShiftTableFlag, DT_MainExportFlag, DT_ExportNameFlag, DT_SubExportflag, DT_DGVFlag As Boolean
    ''' <summary>
    ''' Source table whose header rows seed a new template's columns in Button_SaveType_Click;
    ''' copied from Var_ExportDBName on load.
    ''' </summary>
    Dim DatabaseExcute As String
    ''' <summary>
    ''' Rows Text, Date and Number with IDs 0 to 2, listed in the style grid's combo column at index
    ''' 8.
    ''' </summary>
    Dim DT_CmbType As New DataTable
    ''' <summary>
    ''' Rows Left, Middle and Right with IDs 0 to 2, listed in the style grid's alignment combo
    ''' column at index 2.
    ''' </summary>
    Dim DT_CmbAlign As New DataTable
    ''' <summary>
    ''' NowTableID decides which templates appear; NowExportSN is the Export_id of the template
    ''' loaded last, and the ALL_Export queries, grid saves, edits and deletes in this form all work
    ''' on it.
    ''' </summary>
    Dim NowTableID, NowExportSN As Integer
    ''' <summary>
    ''' Parallel arrays indexed 0 to 10, one entry per style-grid column: translated header, bound
    ''' ALL_Export field name, and pixel width.
    ''' </summary>
    Dim HeaderText(10), HeaderField(10) As String
    Dim HeaderWidth(10) As Integer
    ''' <summary>
    ''' "AddNew" or "Edit" while Button_SaveType is visible, otherwise empty; Button_SaveType_Click
    ''' branches on it.
    ''' </summary>
    Dim TSMI_Flag As String
    ''' <summary>
    ''' Last template name read, without its first character; used only inside
    ''' RefreshListViewExportName.
    ''' </summary>
    Dim LoadLastExpName As String
    Private Sub Btn_ExcelExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the cursor so a wait cursor left by OK_Button_Click does not outlive the form.
    ''' </summary>
    Private Sub FormExportFile_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub FormExportFile_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' NowTableID filters the template list and has to match the Var_ExportTableID prefix
            ' that Button_SaveType_Click puts in front of stored names.
            DatabaseExcute = Var_ExportDBName

            NowTableID = Var_ExportTableID
            TSMI_Flag = ""
            Me.Text = LangText("Export")
            TabPage1.Text = LangText("Type")
            TabPage2.Text = LangText("Heading")
            TabPage3.Text = LangText("Text setting")

            OK_Button.Text = LangText("Export")
            Cancel_Button.Text = LangText("Cancel")

            Label1.Text = LangText("Export name")
            Label2.Text = LangText("Save as")
            Label3.Text = LangText("Date format")
            CheckBox_ShowCaption.Text = LangText("Show topics in the files")
            CheckBox_OpenAfter.Text = LangText("Open file after export")
            GroupBox1.Text = LangText("File format")

            ColumnHeader4.Text = "     " & LangText("Type")
            ColumnHeader2.Text = "                 " & LangText("Not show")
            ColumnHeader1.Text = "                  " & LangText("Show")

            TSMI_AddTopic.Text = LangText("Add")
            TSMI_EditAdvance.Text = LangText("Edit")
            TSMI_DelTopic.Text = LangText("Delete")

            Button_SaveType.Text = LangText("Save")

            lbltext.Text = LangText("Status :")
            lblprefix.Text = LangText("Ready")

            ' Defaults shown until a template loads; RefreshAlldata overwrites them when the table
            ' already has one.
            TextBoxTypeName.Text = ""
            TextBoxdestination.Text = "C:\Export.txt"
            ComboBoxCulture.Text = "th-TH"
            CheckBoxText.Checked = True
            CheckBox_OpenAfter.Checked = False
            CheckBox_ShowCaption.Checked = False
            Button_SaveType.Visible = False
            ' OK stays disabled until RefreshAlldata runs, so a table with no templates cannot
            ' export.
            OK_Button.Enabled = False
            ListViewShiftTableNone.Items.Clear()
            ListViewShiftTableShow.Items.Clear()

            ' HeaderText(i), HeaderField(i) and HeaderWidth(i) together describe grid column i for
            ' CreateHeaderTextStyle.
            HeaderText(0) = LangText("Heading")
            HeaderText(1) = LangText("Length")
            HeaderText(2) = LangText("Alignment")
            HeaderText(3) = LangText("Text prefix")
            HeaderText(4) = LangText("Text suffix")
            HeaderText(5) = LangText("Sep prefix")
            HeaderText(6) = LangText("Sep suffix")
            HeaderText(7) = LangText("Format")
            HeaderText(8) = LangText("Style")
            HeaderText(9) = LangText("Blank")
            HeaderText(10) = LangText("Replace")

            HeaderField(0) = "Export_CaptionText"
            HeaderField(1) = "Export_Length"
            HeaderField(2) = "Export_Alignment"
            HeaderField(3) = "Export_TextPrefix"
            HeaderField(4) = "Export_TextSuffix"
            HeaderField(5) = "Export_SepPrefix"
            HeaderField(6) = "Export_SepSuffix"
            HeaderField(7) = "Export_TextStyle"
            HeaderField(8) = "Export_TextFormat"
            HeaderField(9) = "Export_BlankFill"
            HeaderField(10) = "Export_Replace"

            HeaderWidth(0) = 200
            HeaderWidth(1) = 100
            HeaderWidth(2) = 100
            HeaderWidth(3) = 100
            HeaderWidth(4) = 100
            HeaderWidth(5) = 100
            HeaderWidth(6) = 100
            HeaderWidth(7) = 150
            HeaderWidth(8) = 100
            HeaderWidth(9) = 100
            HeaderWidth(10) = 100

            ' Built before CreateHeaderTextStyle, whose combo columns take these tables as
            ' DataSource; clearing first keeps a second load from adding the columns twice.
            DT_CmbType.Columns.Clear()
            DT_CmbType.Rows.Clear()
            DT_CmbType.Columns.Add("Combo_ID", GetType(Integer))
            DT_CmbType.Columns.Add("Combo_Text", GetType(String))
            Dim cmbtype_text(2) As String
            cmbtype_text(0) = "Text"
            cmbtype_text(1) = "Date"
            cmbtype_text(2) = "Number"

            For i As Integer = 0 To 2
                Dim Addrow_DT_CmbType As DataRow = DT_CmbType.NewRow()
                Addrow_DT_CmbType("Combo_ID") = i
                Addrow_DT_CmbType("Combo_Text") = cmbtype_text(i)
                DT_CmbType.Rows.Add(Addrow_DT_CmbType)
            Next

            DT_CmbAlign.Columns.Clear()
            DT_CmbAlign.Rows.Clear()
            DT_CmbAlign.Columns.Add("Combo_ID", GetType(Integer))
            DT_CmbAlign.Columns.Add("Combo_Text", GetType(String))
            Dim cmbalign_text(2) As String
            cmbalign_text(0) = "Left"
            cmbalign_text(1) = "Middle"
            cmbalign_text(2) = "Right"

            For i As Integer = 0 To 2
                Dim Addrow_CmbAlign As DataRow = DT_CmbAlign.NewRow()
                Addrow_CmbAlign("Combo_ID") = i
                Addrow_CmbAlign("Combo_Text") = cmbalign_text(i)
                DT_CmbAlign.Rows.Add(Addrow_CmbAlign)
            Next

            ' Must run before the loop below, which loads the first listed template.
            RefreshListViewExportName()
            ListViewExportName.Refresh()

            ' Columns must exist before RefreshAlldata adds rows, because Rows.Add places its
            ' eleven values by column position.
            DataGridViewStyle.Columns.Clear()
            CreateHeaderTextStyle(DataGridViewStyle)
            DataGridViewStyle.Refresh()

            TSMI_AddTopic.Enabled = True
            TSMI_DelTopic.Enabled = True
            TSMI_EditAdvance.Enabled = True
            ListViewExportName.Enabled = True

            ' Exits after the first item, so only the first listed template loads; an empty list
            ' leaves the defaults above.
            For Each Item As ListViewItem In ListViewExportName.Items
                RefreshAlldata(Item.SubItems(1).Text)
                Exit For
            Next


        Catch ex As Exception

        End Try
    End Sub
    Private Sub RefreshListViewExport()
        Try

            ' Both lists are rebuilt from stored orders, so local list changes last only if saved
            ' through ModifyOrder first.
            ListViewShiftTableNone.Items.Clear()
            ListViewShiftTableShow.Items.Clear()

            ' First pass lists hidden columns, those with Export_CaptionOrder 0, in Export_ID
            ' order.
            SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Export", "WHERE Export_CaptionOrder =0 AND Export_SN=" & NowExportSN & " ORDER BY Export_ID ASC", DT_SubExport, DT_SubExportflag)
            For Each Row_Export As DataRow In DT_SubExport.Rows
                If CInt(Row_Export.Item("Export_CaptionOrder")) = 0 Then
                    ' Item text is the translated caption; the move handlers find the matching
                    ' ALL_Export row by translating Export_CaptionText again and comparing text.
                    Dim LV_NotShow As New ListViewItem(LangText(Row_Export.Item("Export_CaptionText").ToString))
                    ListViewShiftTableNone.Items.Add(LV_NotShow)

                    LV_NotShow = Nothing
                End If
            Next

            ' Second pass replaces DT_SubExport with every column of the template sorted by
            ' Export_CaptionOrder, so shown items come out in export order and DT_SubExport
            ' afterwards holds hidden and shown rows alike, which the move handlers rely on.
            SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Export", "WHERE Export_SN=" & NowExportSN & " ORDER BY Export_CaptionOrder ASC", DT_SubExport, DT_SubExportflag)
            For Each Row_Export As DataRow In DT_SubExport.Rows
                If CInt(Row_Export.Item("Export_CaptionOrder")) > 0 Then
                    Dim LV_Show As New ListViewItem(LangText(Row_Export.Item("Export_CaptionText").ToString))

                    ListViewShiftTableShow.Items.Add(LV_Show)

                    LV_Show = Nothing
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RefreshListViewExportName()
        Try
            ListViewExportName.Items.Clear()
            ' Reads all templates and filters by Export_TableID in the loop instead of in the
            ' query.
            SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_ExportOption", "ORDER BY Export_ID ASC", DT_ExportName, DT_ExportNameFlag)
            For Each Row_Export As DataRow In DT_ExportName.Rows
                If CInt(Row_Export.Item("Export_TableID")) = NowTableID Then
                    LoadLastExpName = ""
                    ' Mid from position 2 drops the stored one-character prefix, e.g. "3Payroll"
                    ' shows as "Payroll".
                    LoadLastExpName = Mid(Row_Export.Item("Export_Name").ToString, 2)

                    ' First column stays blank; the name sits in subitem 1, which Load and the
                    ' selection handler read.
                    Dim LVItem_HeaderShiftType As New ListViewItem("")
                    LVItem_HeaderShiftType.SubItems.Add(LoadLastExpName)

                    ListViewExportName.Items.Add(LVItem_HeaderShiftType)
                    LVItem_HeaderShiftType = Nothing
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ListViewExportName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewExportName.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Opens the add, edit and delete menu at the click point.
            CMS_Export.Show(ListViewExportName, e.X, e.Y)
        End If
    End Sub
    Private Sub ListViewExportName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewExportName.SelectedIndexChanged
        Try
            For Each ITEM As ListViewItem In ListViewExportName.Items
                ' Loads the first item whose name equals the selected one. The event also fires
                ' when the selection is cleared; SelectedItems(0) then throws and the Catch
                ' absorbs it.
                If ITEM.SubItems(1).Text = ListViewExportName.SelectedItems(0).SubItems(1).Text Then
                    RefreshAlldata(ITEM.SubItems(1).Text)
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RefreshAlldata(ByVal ExportName As String)
        Try
            ' Enabled before the lookup; the Catch disables it again if loading throws.
            OK_Button.Enabled = True
            For Each RowMain As DataRow In DT_ExportName.Rows
                ' DT_ExportName must already be loaded by RefreshListViewExportName. The first
                ' template of the current table whose name, minus its one-character prefix,
                ' matches is used.
                If CInt(RowMain.Item("Export_TableID")) = NowTableID AndAlso Mid(RowMain.Item("Export_Name").ToString, 2) = ExportName Then
                    Me.Text = "ส่งออกไฟล์  รูปแบบ :" & ExportName
                    Me.Refresh()

                    TextBoxTypeName.Text = Mid(RowMain.Item("Export_Name").ToString, 2)
                    ' A null culture shows as "en-US".
                    ComboBoxCulture.Text = IIf(IsDBNull(RowMain.Item("Export_Culture")), "en-US", RowMain.Item("Export_Culture"))
                    CheckBox_OpenAfter.Checked = RowMain.Item("Export_OpenAfterExport")
                    CheckBox_ShowCaption.Checked = RowMain.Item("Export_CaptionShow")

                    Var_ExportCultureinfo = RowMain.Item("Export_Culture")
                    ' From here on, the ALL_Export reads, order changes, grid saves and deletes
                    ' below target this template.
                    NowExportSN = RowMain.Item("Export_id")
                    TextBoxdestination.Text = RowMain.Item("Export_Destination").ToString
                    ' All three boxes are cleared first, and clearing does nothing in their
                    ' handlers; checking one then fires its handler, which rewrites the extension
                    ' of the destination just loaded. Example: type "CSV" with destination
                    ' "D:\out.txt" ends as "D:\out.csv". An unknown type falls back to Text.
                    CheckBoxText.Checked = False
                    CheckBoxExcel.Checked = False
                    CheckBoxCSV.Checked = False
                    If RowMain.Item("Export_Type") = "Text" Then
                        CheckBoxText.Checked = True
                    ElseIf RowMain.Item("Export_Type") = "Excel" Then
                        CheckBoxExcel.Checked = True
                    ElseIf RowMain.Item("Export_Type") = "CSV" Then
                        CheckBoxCSV.Checked = True
                    Else
                        CheckBoxText.Checked = True
                    End If

                    cbbExtFn.Text = RowMain.Item("Export_ExtFunction").ToString

                    ' A null or empty stored encoding shows as "Unicode/Unicode", the same
                    ' fallback OK_Button_Click applies to an empty box.
                    If Not IsDBNull(RowMain.Item("Export_Encoding")) Then
                        If RowMain.Item("Export_Encoding").ToString = "" Then
                            cbEncoding.Text = "Unicode/Unicode"
                        Else
                            cbEncoding.Text = RowMain.Item("Export_Encoding").ToString
                        End If
                    Else
                        cbEncoding.Text = "Unicode/Unicode"
                    End If

                    ' Has to follow the NowExportSN assignment, since both lists are queried by
                    ' it.
                    Call RefreshListViewExport()

                    DataGridViewStyle.Rows.Clear()
                    ' The grid is ordered by Export_CaptionID, not export order, and includes
                    ' hidden columns; CellEndEdit sends each row's position plus one back with an
                    ' edit.
                    SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Export", "WHERE Export_SN=" & NowExportSN & " ORDER BY Export_CaptionID ASC", DT_DGV, DT_DGVFlag)

                    For Each RowDGV As DataRow In DT_DGV.Rows
                        ' Values follow HeaderField order 0 to 10, matching the grid's columns.
                        DataGridViewStyle.Rows.Add(
                             LangText(CType(RowDGV.Item("Export_CaptionText"), String)),
                             RowDGV.Item("Export_Length"),
                             RowDGV.Item("Export_Alignment"),
                             RowDGV.Item("Export_TextPrefix"),
                             RowDGV.Item("Export_TextSuffix"),
                             RowDGV.Item("Export_SepPrefix"),
                             RowDGV.Item("Export_SepSuffix"),
                             RowDGV.Item("Export_TextStyle"),
                             RowDGV.Item("Export_TextFormat"),
                             RowDGV.Item("Export_BlankFill"),
                             RowDGV.Item("Export_Replace")
                             )
                    Next
                    DataGridViewStyle.Refresh()

                    ' Stops at the first matching template.
                    Exit For
                End If
            Next
        Catch ex As Exception
            OK_Button.Enabled = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub CheckBoxText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxText.CheckedChanged
        ' Acts only when the box becomes checked, so the unchecks below do nothing in the other
        ' handlers; together the three handlers leave at most one format checked.
        If CheckBoxText.Checked = True Then
            Dim DestPath As String = TextBoxdestination.Text
            ' The path is cut at the last dot after its last backslash, so a dot in a folder name
            ' is kept. For example, "C:\Export.txt" keeps "C:\Export" and gets ".txt" appended.
            Dim ExtPos As Integer = DestPath.LastIndexOf(".")
            If ExtPos < 0 OrElse ExtPos < DestPath.LastIndexOf("\") Then ExtPos = DestPath.Length
            TextBoxdestination.Text = Mid(DestPath, 1, ExtPos) & ".txt"
            CheckBoxExcel.Checked = False
            CheckBoxCSV.Checked = False
        End If
    End Sub
    Private Sub CheckBoxExcel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxExcel.CheckedChanged
        If CheckBoxExcel.Checked = True Then
            Dim DestPath As String = TextBoxdestination.Text
            ' Example: in "C:\data.v2\report" the last dot comes before the last backslash, so
            ' ExtPos becomes the length and the result is "C:\data.v2\report.xls".
            Dim ExtPos As Integer = DestPath.LastIndexOf(".")
            If ExtPos < 0 OrElse ExtPos < DestPath.LastIndexOf("\") Then ExtPos = DestPath.Length
            TextBoxdestination.Text = Mid(DestPath, 1, ExtPos) & ".xls"
            CheckBoxText.Checked = False
            CheckBoxCSV.Checked = False
        End If
    End Sub
    Private Sub CheckBoxCSV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCSV.CheckedChanged
        If CheckBoxCSV.Checked = True Then
            Dim DestPath As String = TextBoxdestination.Text
            ' An empty destination gives ExtPos 0 and Mid returns an empty string, so the box
            ' becomes ".csv".
            Dim ExtPos As Integer = DestPath.LastIndexOf(".")
            If ExtPos < 0 OrElse ExtPos < DestPath.LastIndexOf("\") Then ExtPos = DestPath.Length
            TextBoxdestination.Text = Mid(DestPath, 1, ExtPos) & ".csv"
            CheckBoxText.Checked = False
            CheckBoxExcel.Checked = False
        End If
    End Sub

    Private Sub CreateHeaderTextStyle(ByRef GDV_SHOWSHIFT As DataGridView)
        ' Rebuilds all eleven columns; column i uses HeaderText(i) as header, HeaderField(i) as
        ' name and data property, and HeaderWidth(i) as width.
        GDV_SHOWSHIFT.Columns.Clear()
        GDV_SHOWSHIFT.RowHeadersVisible = True
        GDV_SHOWSHIFT.RowHeadersWidth = 10
        For i As Integer = 0 To 10
            ' Column 1 is a centred text box, columns 2 and 8 are combo boxes, and the rest are
            ' plain text boxes.
            If i = 1 Then
                Dim columnLength As New DataGridViewTextBoxColumn
                With columnLength
                    .HeaderText = HeaderText(i)
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Name = HeaderField(i)
                    .DataPropertyName = HeaderField(i)
                    .Width = HeaderWidth(i)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
                GDV_SHOWSHIFT.Columns.Add(columnLength)
            ElseIf i = 2 Then
                Dim CMB_Align As New DataGridViewComboBoxColumn
                With CMB_Align
                    .HeaderText = HeaderText(i)
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Name = HeaderField(i)
                    .DataPropertyName = HeaderField(i)
                    .Width = HeaderWidth(i)
                    ' Items come from DT_CmbAlign and are shown by Combo_Text.
                    .DataSource = DT_CmbAlign
                    .DisplayMember = "Combo_Text"
                End With
                GDV_SHOWSHIFT.Columns.Add(CMB_Align)
            Else
                If i = 8 Then
                    Dim CMB_Type As New DataGridViewComboBoxColumn
                    With CMB_Type
                        .HeaderText = HeaderText(i)
                        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Name = HeaderField(i)
                        .DataPropertyName = HeaderField(i)
                        .Width = HeaderWidth(i)
                        ' Lists DT_CmbType's Text, Date and Number.
                        .DataSource = DT_CmbType
                        .DisplayMember = "Combo_Text"
                    End With
                    GDV_SHOWSHIFT.Columns.Add(CMB_Type)
                Else
                    Dim columnType As New DataGridViewTextBoxColumn
                    With columnType
                        .HeaderText = HeaderText(i)
                        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Name = HeaderField(i)
                        .DataPropertyName = HeaderField(i)
                        .Width = HeaderWidth(i)
                    End With
                    GDV_SHOWSHIFT.Columns.Add(columnType)
                End If
            End If
        Next
    End Sub
    Private Sub ListViewItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs)
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub
    Private Sub ListViewDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub ListViewDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim lsv As ListView = CType(sender, ListView)
        Dim px As Integer = lsv.PointToClient(New Point(e.X, e.Y)).X
        Dim py As Integer = lsv.PointToClient(New Point(e.X, e.Y)).Y

        If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", False) Then
            Dim _item As ListViewItem = CType(e.Data.GetData("System.Windows.Forms.ListViewItem"), ListViewItem)
            Dim mouseoverItem As ListViewItem = CType(sender, ListView).GetItemAt(px, py)
            MsgBox(mouseoverItem.ListView.Name)
            lsv.Items.Insert(mouseoverItem.Index, _item.Clone)
            _item.Remove()
        End If
    End Sub
    Private Sub ListViewShiftTableNone_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewShiftTableNone.DragDrop
        ' Any drop on the hidden list hides the shown list's selected items, whatever was dragged:
        ' each matching row gets order 0, then both lists reload.
        For Each ITEM As ListViewItem In ListViewShiftTableShow.Items
            If ITEM.Selected Then
                For Each RowMain As DataRow In DT_SubExport.Rows
                    If LangText(CType(RowMain.Item("Export_CaptionText"), String)) = ITEM.Text Then
                        SytaToDatabase.QueryAddSubExport.ModifyOrder(RowMain.Item("Export_id"), 0)
                    End If
                Next
            End If
        Next
        RefreshListViewExport()
    End Sub
    Private Sub ListViewShiftTableNone_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewShiftTableNone.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub ListViewShiftTableNone_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListViewShiftTableNone.ItemDrag
        ' Starts a move drag; the drop handlers read the item back through its ListViewItem type
        ' name.
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub
    Private Sub ListViewShiftTableShow_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewShiftTableShow.DragDrop
        ' Dropping on empty space appends the hidden list's selected items; dropping on an item
        ' moves the dragged item to that position. Both paths then renumber the shown list from 1.
        Dim lsv As ListView = CType(sender, ListView)
        Dim px As Integer = lsv.PointToClient(New Point(e.X, e.Y)).X
        Dim py As Integer = lsv.PointToClient(New Point(e.X, e.Y)).Y

        If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", False) Then
            Dim _item As ListViewItem = CType(e.Data.GetData("System.Windows.Forms.ListViewItem"), ListViewItem)
            Dim mouseoverItem As ListViewItem = CType(sender, ListView).GetItemAt(px, py)

            ' GetItemAt returns Nothing when the pointer is past the last item or the list is
            ' empty.
            If mouseoverItem Is Nothing Then  '//Add New ListView
                For Each ITEMNONE As ListViewItem In ListViewShiftTableNone.Items
                    If ITEMNONE.Selected Then
                        For Each RowMain As DataRow In DT_SubExport.Rows
                            If LangText(CType(RowMain.Item("Export_CaptionText"), String)) = ITEMNONE.Text Then
                                ListViewShiftTableShow.Items.Add(ITEMNONE.Text)
                                ListViewShiftTableShow.Refresh()
                            End If
                        Next
                    End If

                Next
                ' Walks the shown list top to bottom; each row whose translated caption equals an
                ' item's text takes the next number.
                Dim CountOrderSHOW As Integer = 1
                For Each ITEMSHOW As ListViewItem In ListViewShiftTableShow.Items
                    For Each RowSubExport As DataRow In DT_SubExport.Rows
                        If LangText(CType(RowSubExport.Item("Export_CaptionText"), String)) = ITEMSHOW.Text Then
                            SytaToDatabase.QueryAddSubExport.ModifyOrder(RowSubExport.Item("Export_id"), CountOrderSHOW)
                            CountOrderSHOW += 1
                        End If
                    Next
                Next
                RefreshListViewExport()
            Else
                ' Inserting a clone at the target index and removing the original moves the item.
                ' Example: shown A, B, C with C dropped on A gives C, A, B, C, then C, A, B, saved
                ' as orders 1, 2, 3. A hidden item dropped here moves into the shown list the same
                ' way.
                lsv.Items.Insert(mouseoverItem.Index, _item.Clone)
                _item.Remove()

                ' Saves the new visual order; the reload then reads it back sorted by
                ' Export_CaptionOrder.
                Dim CountOrderSHOW As Integer = 1
                For Each ITEMSHOW As ListViewItem In ListViewShiftTableShow.Items
                    For Each RowSubExport As DataRow In DT_SubExport.Rows
                        If LangText(CType(RowSubExport.Item("Export_CaptionText"), String)) = ITEMSHOW.Text Then
                            SytaToDatabase.QueryAddSubExport.ModifyOrder(RowSubExport.Item("Export_id"), CountOrderSHOW)
                            CountOrderSHOW += 1
                        End If
                    Next
                Next
                RefreshListViewExport()
            End If
        End If
    End Sub
    Private Sub ListViewShiftTableShow_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewShiftTableShow.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub ListViewShiftTableShow_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListViewShiftTableShow.ItemDrag
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub
    Private Sub ButtonShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShow.Click
        ' Copies the selected hidden items to the end of the shown list, then saves the whole
        ' shown list's order. Example: shown A, B plus selected C gives A=1, B=2, C=3, and the
        ' reload drops C from the hidden list because its order is no longer 0.
        For Each ITEM As ListViewItem In ListViewShiftTableNone.Items
            If ITEM.Selected Then
                For Each RowMain As DataRow In DT_SubExport.Rows
                    If LangText(CType(RowMain.Item("Export_CaptionText"), String)) = ITEM.Text Then
                        ListViewShiftTableShow.Items.Add(ITEM.Text)
                        ListViewShiftTableShow.Refresh()
                    End If
                Next
            End If
        Next

        Dim CountOrderSHOW As Integer = 1
        For Each ITEMSHOW As ListViewItem In ListViewShiftTableShow.Items
            For Each RowSubExport As DataRow In DT_SubExport.Rows
                If LangText(CType(RowSubExport.Item("Export_CaptionText"), String)) = ITEMSHOW.Text Then
                    SytaToDatabase.QueryAddSubExport.ModifyOrder(RowSubExport.Item("Export_id"), CountOrderSHOW)
                    CountOrderSHOW += 1
                End If
            Next
        Next
        RefreshListViewExport()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Hides the selected shown items with order 0; the others keep their numbers, so A=1, B=2,
        ' C=3 with B hidden leaves A=1, C=3.
        For Each ITEM As ListViewItem In ListViewShiftTableShow.Items
            If ITEM.Selected Then
                For Each RowMain As DataRow In DT_SubExport.Rows
                    If LangText(CType(RowMain.Item("Export_CaptionText"), String)) = ITEM.Text Then
                        SytaToDatabase.QueryAddSubExport.ModifyOrder(RowMain.Item("Export_id"), 0)
                    End If
                Next
            End If
        Next
        RefreshListViewExport()
    End Sub
    Private Sub DataGridViewStyle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStyle.CellEndEdit
        ' Reads all eleven cells of the edited row so the whole row is saved together.
        Dim txtDataGrid(10) As Object
        txtDataGrid(0) = DataGridViewStyle.Item(0, e.RowIndex).Value
        txtDataGrid(1) = DataGridViewStyle.Item(1, e.RowIndex).Value
        txtDataGrid(2) = DataGridViewStyle.Item(2, e.RowIndex).Value
        txtDataGrid(3) = DataGridViewStyle.Item(3, e.RowIndex).Value
        txtDataGrid(4) = DataGridViewStyle.Item(4, e.RowIndex).Value
        txtDataGrid(5) = DataGridViewStyle.Item(5, e.RowIndex).Value
        txtDataGrid(6) = DataGridViewStyle.Item(6, e.RowIndex).Value
        txtDataGrid(7) = DataGridViewStyle.Item(7, e.RowIndex).Value
        txtDataGrid(8) = DataGridViewStyle.Item(8, e.RowIndex).Value
        txtDataGrid(9) = DataGridViewStyle.Item(9, e.RowIndex).Value
        txtDataGrid(10) = DataGridViewStyle.Item(10, e.RowIndex).Value

        ' Row position plus one identifies the column within NowExportSN; on a False result only a
        ' message appears and the grid keeps the edited value.
        If SytaToDatabase.QueryAddSubExport.Update(NowExportSN, e.RowIndex + 1, txtDataGrid(0), txtDataGrid(1), txtDataGrid(2), txtDataGrid(3), txtDataGrid(4), txtDataGrid(5), txtDataGrid(6), txtDataGrid(7), txtDataGrid(8), txtDataGrid(9), txtDataGrid(10)) = False Then
            MsgBox("กรอกข้อมูลไม่ถูกต้อง")
        End If
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Format priority is Text, then CSV, then Excel, with Text as fallback when none is
        ' checked.
        Me.Cursor = Cursors.WaitCursor

        If CheckBoxText.Checked = True Then
            Var_ExportNewType = "Text"
        ElseIf CheckBoxCSV.Checked = True Then
            Var_ExportNewType = "CSV"
        ElseIf CheckBoxExcel.Checked = True Then
            Var_ExportNewType = "Excel"
        Else
            Var_ExportNewType = "Text"
        End If

        ' The DBF choice writes Var_DTNowExport straight to DBF without the template's columns,
        ' culture or encoding.
        If cbbExtFn.Text = "001_IT(*.dbf)" Then
            SytaToIO.Export.ExportToDBF(Var_DTNowExport, TextBoxdestination.Text)
        Else

            Dim encoding As String
            ' An empty encoding box is sent as "Unicode/Unicode".
            If cbEncoding.Text = "" Then
                encoding = "Unicode/Unicode"
            Else
                encoding = cbEncoding.Text
            End If

            ' The summary source table goes to a separate exporter that takes no append option;
            ' both branches first reload the template's columns in Export_CaptionOrder order, so
            ' the exporter sees the saved arrangement.
            If Var_ExportDBName = "ATT_Header_ShiftSum" Then
                SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Export", "WHERE Export_SN=" & NowExportSN & " ORDER BY Export_CaptionOrder ASC", DT_DGV, DT_DGVFlag)
                SytaToIO.Export.ExportToFile_SUM(Var_DTNowExport, DT_DGV, Var_ExportNewType, TextBoxdestination.Text, ComboBoxCulture.Text, CheckBox_OpenAfter.Checked, CheckBox_ShowCaption.Checked, cbDosType.Checked, encoding)
            Else
                SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Export", "WHERE Export_SN=" & NowExportSN & " ORDER BY Export_CaptionOrder ASC", DT_DGV, DT_DGVFlag)
                SytaToIO.Export.ExportToFile(Var_DTNowExport, DT_DGV, Var_ExportNewType, TextBoxdestination.Text, ComboBoxCulture.Text, CheckBox_OpenAfter.Checked, CheckBox_ShowCaption.Checked, cbDosType.Checked, encoding, cbAppend.Checked)
            End If
        End If
        Me.Cursor = Cursors.Default

        ' The log entry and completion message follow whichever export ran.
        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Export"), TextBoxdestination.Text)

        MessageBox.Show("ส่งออกข้อมูลเรียบร้อยแล้ว", "การส่งออก", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub TSMI_AddTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_AddTopic.Click
        ' Restores the Load defaults for a new template; setting CheckBoxText fires its handler
        ' only if it was unchecked, and that rewrites ".txt" onto the default path.
        TextBoxTypeName.Text = ""
        TextBoxdestination.Text = "C:\Export.txt"
        ComboBoxCulture.Text = "th-TH"
        CheckBoxText.Checked = True
        CheckBox_OpenAfter.Checked = False
        CheckBox_ShowCaption.Checked = False
        Button_SaveType.Visible = True
        ' Menu and template list stay locked until Button_SaveType_Click finishes; TSMI_Flag tells
        ' it to insert.
        TSMI_DelTopic.Enabled = False
        TSMI_EditAdvance.Enabled = False
        TSMI_AddTopic.Enabled = False
        ListViewExportName.Enabled = False
        TSMI_Flag = "AddNew"
    End Sub
    Private Sub TSMI_DelTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_DelTopic.Click
        ' Deletes the template in NowExportSN, the one RefreshAlldata loaded last; after that only
        ' the name list is rebuilt, and the panes and NowExportSN keep the deleted template until
        ' another is selected.
        If MessageBox.Show("คุณต้องการลบรูปแบบที่เลือกใช่หรือไม่ ?", "ลบรูปแบบการส่งออก", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
            If SytaToDatabase.QueryAddMainExport.Delete(NowExportSN) Then
                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Export"), LangTextID("Delete"))
                MessageBox.Show("ลบรูปแบบเรียบร้อยแล้ว", "ลบรูปแบบการส่งออก", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Call RefreshListViewExportName()
                ListViewExportName.Refresh()
            Else
                MessageBox.Show("ลบรูปแบบล้มเหลว", "ลบรูปแบบการส่งออก", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub
    Private Sub Button_SaveType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveType.Click
        ' Both the template name and destination must be non-empty.
        If Len(TextBoxTypeName.Text) = 0 Or Len(TextBoxdestination.Text) = 0 Then
            MessageBox.Show("กรุณากรอกข้อมูล", "รูปแบบการส่งออก", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Var_ExportNewName = TextBoxTypeName.Text
        ' Same format priority as OK_Button_Click.
        If CheckBoxText.Checked = True Then
            Var_ExportNewType = "Text"
        ElseIf CheckBoxCSV.Checked = True Then
            Var_ExportNewType = "CSV"
        ElseIf CheckBoxExcel.Checked = True Then
            Var_ExportNewType = "Excel"
        Else
            Var_ExportNewType = "Text"
        End If

        If TSMI_Flag = "AddNew" Then
            ' The stored name is the table ID followed by the typed name, which the list later
            ' shows without its first character.
            If SytaToDatabase.QueryAddMainExport.AddNew(Var_ExportTableID & Var_ExportNewName,
                                                           Var_ExportNewType,
                                                           TextBoxdestination.Text,
                                                           ComboBoxCulture.Text,
                                                           CheckBox_OpenAfter.Checked,
                                                           CheckBox_ShowCaption.Checked,
                                                           Var_ExportTableID,
                                                           cbDosType.Checked,
                                                           cbbExtFn.Text,
                                                           cbEncoding.Text
                                                           ) Then

                ' Reloads the source headers and all templates so the new template's Export_id can
                ' be found by its stored name.
                SytaToDatabase.QuerySelectCommand.GetTable("*", DatabaseExcute, "ORDER BY HeaderShift_ID ASC", DT_ShiftTable, DT_ShiftTableFlag)
                SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_ExportOption", "ORDER BY Export_id ASC", DT_MainExport, DT_MainExportFlag)

                For Each RowMain As DataRow In DT_MainExport.Rows
                    ' Stored names are the table ID followed by the template name, e.g.
                    ' "3Payroll". The match is on the whole stored name and the current table, so
                    ' the first such row receives the sub-export rows.
                    If CInt(RowMain.Item("Export_TableID")) = NowTableID AndAlso RowMain.Item("Export_Name").ToString = Var_ExportTableID & Var_ExportNewName Then
                        For Each RowShift As DataRow In DT_ShiftTable.Rows
                            ' Seeds one ALL_Export row per source header, passing its ID, name,
                            ' order, format, type and field, with 20, "Left" and fixed placeholder
                            ' strings for the other arguments; "Left" matches a DT_CmbAlign text.
                            SytaToDatabase.QueryAddSubExport.AddNew(RowMain.Item("Export_id"), RowShift.Item("HeaderShift_ID"), RowShift.Item("HeaderShift_Name"), RowShift.Item("HeaderShift_Order"), 20, "Left", "><", "><", "><", "><", RowShift.Item("HeaderShift_Format"), RowShift.Item("HeaderShift_Type"), "><", "><", RowShift.Item("HeaderShift_Field"))
                        Next
                        Exit For
                    End If
                Next

                Call RefreshListViewExportName()
                ListViewExportName.Refresh()

                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Export type"), TextBoxTypeName.Text)
                MessageBox.Show("บันทึกรูปแบบเรียบร้อยแล้ว", "รูปแบบการส่งออก", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Leaves add mode only on success; when AddNew returns False no message appears
                ' and the form stays locked in add mode with Save visible.
                Button_SaveType.Visible = False
                TSMI_Flag = ""

                TSMI_AddTopic.Enabled = True
                TSMI_DelTopic.Enabled = True
                TSMI_EditAdvance.Enabled = True
                ListViewExportName.Enabled = True

            End If
        ElseIf TSMI_Flag = "Edit" Then

            ' Rewrites the loaded template in place under NowExportSN, building the name the same
            ' way as an insert.
            If SytaToDatabase.QueryAddMainExport.Update(NowExportSN,
                                                           Var_ExportTableID & Var_ExportNewName,
                                                           Var_ExportNewType,
                                                           TextBoxdestination.Text,
                                                           ComboBoxCulture.Text,
                                                           CheckBox_OpenAfter.Checked,
                                                           CheckBox_ShowCaption.Checked,
                                                           Var_ExportTableID,
                                                           cbDosType.Checked,
                                                           cbbExtFn.Text,
                                                           cbEncoding.Text
                                                           ) Then

                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Export type"), TextBoxTypeName.Text)
                MessageBox.Show("บันทึกรูปแบบเรียบร้อยแล้ว", "รูปแบบการส่งออก", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("บันทึกรูปแบบล้มเหลว", "รูปแบบการส่งออก", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Unlike add mode, the list reloads and edit mode ends whether or not Update
            ' succeeded.
            Call RefreshListViewExportName()
            ListViewExportName.Refresh()

            Button_SaveType.Visible = False
            TSMI_Flag = ""

            TSMI_AddTopic.Enabled = True
            TSMI_DelTopic.Enabled = True
            TSMI_EditAdvance.Enabled = True
            ListViewExportName.Enabled = True
        End If

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Builds the destination from the chosen folder, "Export" and the current format's
        ' extension.
        If FD1.ShowDialog = DialogResult.OK Then
            Dim dPath As String = FD1.SelectedPath
            ' A drive root such as "C:\" already ends in a backslash, so only longer paths get one
            ' added: with Text checked "C:\" gives "C:\Export.txt" and "D:\Out" gives
            ' "D:\Out\Export.txt". With no format checked the destination stays unchanged.
            If dPath.Length > 3 Then
                dPath = dPath & "\Export"
            Else
                dPath = dPath & "Export"
            End If

            If CheckBoxText.Checked Then
                TextBoxdestination.Text = dPath & ".txt"
            ElseIf CheckBoxExcel.Checked Then
                TextBoxdestination.Text = dPath & ".xls"
            ElseIf CheckBoxCSV.Checked Then
                TextBoxdestination.Text = dPath & ".csv"
            End If
        End If
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
    Private Sub TSMI_EditAdvance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_EditAdvance.Click
        ' Edits the loaded template's fields in place; Button_SaveType_Click saves them through
        ' Update.
        TSMI_Flag = "Edit"
        Button_SaveType.Visible = True
        TSMI_DelTopic.Enabled = False
        TSMI_EditAdvance.Enabled = False
        TSMI_AddTopic.Enabled = False
        ListViewExportName.Enabled = False
    End Sub
    Private Sub ButtonShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowAll.Click
        ' Appends every hidden item regardless of selection, then renumbers the whole shown list
        ' from 1.
        For Each ITEMNONE As ListViewItem In ListViewShiftTableNone.Items
            For Each RowMain As DataRow In DT_SubExport.Rows
                If LangText(CType(RowMain.Item("Export_CaptionText"), String)) = ITEMNONE.Text Then
                    ListViewShiftTableShow.Items.Add(ITEMNONE.Text)
                    ListViewShiftTableShow.Refresh()
                End If
            Next
        Next
        Dim CountOrderSHOW As Integer = 1
        For Each ITEMSHOW As ListViewItem In ListViewShiftTableShow.Items
            For Each RowSubExport As DataRow In DT_SubExport.Rows
                If LangText(CType(RowSubExport.Item("Export_CaptionText"), String)) = ITEMSHOW.Text Then
                    SytaToDatabase.QueryAddSubExport.ModifyOrder(RowSubExport.Item("Export_id"), CountOrderSHOW)
                    CountOrderSHOW += 1
                End If
            Next
        Next
        RefreshListViewExport()
    End Sub
    Private Sub Button_NoneAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NoneAll.Click
        ' Hides every shown column by setting each matching row's order to 0.
        For Each ITEM As ListViewItem In ListViewShiftTableShow.Items
            For Each RowMain As DataRow In DT_SubExport.Rows
                If LangText(CType(RowMain.Item("Export_CaptionText"), String)) = ITEM.Text Then
                    SytaToDatabase.QueryAddSubExport.ModifyOrder(RowMain.Item("Export_id"), 0)
                End If
            Next
        Next
        RefreshListViewExport()
    End Sub

End Class
