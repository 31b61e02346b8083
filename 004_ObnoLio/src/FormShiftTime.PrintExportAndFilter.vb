' Menu handlers of the shift form send each of its three grids (time, daily and sum) to shared
' dialogs for export, row filtering, column set-up and print preview. Export and column set-up
' pass their choice through Var_Grobal fields, which are assigned just before the dialog opens
' because the dialog reads them from there. Printing keeps the chosen grid and the next row to
' print in two form fields. The preview's page callback reads and advances these fields page by
' page until all rows are drawn. RowFiltering rebuilds the time and daily grids from either
' filtered copies or the full tables.
Imports System.Data.OleDb
Imports System.Math
Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

    Private Sub TSMI_TimeShiftExport_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_TimeShiftExport.Click
        ' FormExportFile takes the table, its ID and the header table name from Var_Grobal, so all
        ' three are set before ShowDialog. The three export handlers differ only in these values.
        Var_Grobal.Var_DTNowExport = DT_ShiftTable
        Var_Grobal.Var_ExportTableID = 6
        Var_Grobal.Var_ExportDBName = "ATT_Header_ShiftTable"
        FormExportFile.ShowDialog()
    End Sub

    Private Sub TSMI_DayShiftExport_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_DayShiftExport.Click
        Var_Grobal.Var_DTNowExport = DT_ShiftDaily
        Var_Grobal.Var_ExportTableID = 7
        Var_Grobal.Var_ExportDBName = "ATT_Header_ShiftDaily"
        FormExportFile.ShowDialog()
    End Sub

    Private Sub TSMI_AllShiftExport_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_AllShiftExport.Click
        Var_Grobal.Var_DTNowExport = DT_ShiftSum
        Var_Grobal.Var_ExportTableID = 8
        Var_Grobal.Var_ExportDBName = "ATT_Header_ShiftSum"
        FormExportFile.ShowDialog()
    End Sub

    Private Sub ButtonHide3View_Click(sender As System.Object, e As System.EventArgs) Handles ButtonHide3View.Click

        ' The button caption doubles as the toggle state: "<<<<" means the tree is currently
        ' shown.
        If ButtonHide3View.Text = "<<<<" Then
            TreeViewEmployee.Visible = False
            ButtonHide3View.Text = ">>>>"
        Else
            TreeViewEmployee.Visible = True
            ButtonHide3View.Text = "<<<<"
        End If
        Me.Refresh()
    End Sub

    Private Sub TSMI_Timetablefilter_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_Timetablefilter.Click, TSMI_DayFilter.Click
        FormRowFiltering.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the column set-up of the view the menu belongs to, then shows the views again with
    ''' the saved columns.
    ''' </summary>
    Private Sub TSMI_HeaderTimeShift_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_HeaderTimeShift.Click, TSMI_HeaderDayShift.Click, TSMI_HeaderAllShift.Click
        ' Any other sender falls through to the time view, so TSMI_HeaderTimeShift needs no branch
        ' of its own.
        If sender Is TSMI_HeaderDayShift Then
            Var_Grobal.Var_ColumnHerder_DBName = "ATT_Header_ShiftDaily"
            Var_Grobal.Var_ColumnHerder_TextName = "Daily view"
        ElseIf sender Is TSMI_HeaderAllShift Then
            Var_Grobal.Var_ColumnHerder_DBName = "ATT_Header_ShiftSum"
            Var_Grobal.Var_ColumnHerder_TextName = "Sum view"
        Else
            Var_Grobal.Var_ColumnHerder_DBName = "ATT_Header_ShiftTable"
            Var_Grobal.Var_ColumnHerder_TextName = "Time view"
        End If
        Form_HeaderShiftTable.ShowDialog()
        ' The grids are rebuilt after the dialog closes, whether or not anything was saved, so the
        ' stored columns take effect.
        ShowShiftTables()
    End Sub

    ''' <summary>
    ''' Both fields are shared between the click handler and the PrintPage callback. PrintRowIndex
    ''' carries the next unprinted row from one page to the next.
    ''' </summary>
    Private PrintGrid As DataGridView
    Private PrintRowIndex As Integer

    ''' <summary>
    ''' Shows the print preview of the view the menu belongs to.
    ''' </summary>
    Private Sub TSMI_TimeShiftPrint_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_TimeShiftPrint.Click, TSMI_DayShiftPrint.Click, TSMI_AllShiftPrint.Click
        If sender Is TSMI_DayShiftPrint Then
            PrintGrid = DataGridViewShiftDaily
        ElseIf sender Is TSMI_AllShiftPrint Then
            PrintGrid = DataGridViewShiftSum
        Else
            PrintGrid = DataGridViewShift
        End If
        Try
            Dim PrintDoc As New Printing.PrintDocument
            PrintDoc.DefaultPageSettings.Landscape = True
            ' The preview and a print from it each start again at the first row.
            AddHandler PrintDoc.BeginPrint, Sub() PrintRowIndex = 0
            ' PrintGridPage runs once per page for as long as it leaves HasMorePages True.
            AddHandler PrintDoc.PrintPage, AddressOf PrintGridPage
            Dim Preview As New PrintPreviewDialog
            Preview.Document = PrintDoc
            Preview.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, LangText("Print"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' One page of PrintGrid: a title with the period, then the column headers and as many rows
    ''' as fit, with their cell colours, scaled down to the page width.
    ''' </summary>
    Private Sub PrintGridPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim Area As Rectangle = e.MarginBounds
        Dim GridWidth As Integer = 0
        For Each Col As DataGridViewColumn In PrintGrid.Columns
            If Col.Visible Then GridWidth += Col.Width
        Next
        ' Scale shrinks the layout to fit the margin width but never enlarges it. For example, a
        ' 1000-wide margin and 1600 of visible columns give 0.625. Max(1, ...) avoids dividing by
        ' zero when no column is visible.
        Dim Scale As Single = Math.Min(1.0F, CSng(Area.Width / Math.Max(1, GridWidth)))
        Using PrintFont As New Font(PrintGrid.Font.FontFamily, PrintGrid.Font.Size * Scale)
            ' Each row gets 4 units of padding above the scaled font height.
            Dim RowHeight As Single = PrintFont.GetHeight(e.Graphics) + 4
            Dim Y As Single = Area.Top
            ' The title uses the grid's unscaled font. Y then advances two rows, leaving a blank
            ' line before the headers.
            e.Graphics.DrawString(Me.Text & "  " & DtpDate1.ToString("dd/MM/yyyy") & " - " & DtpDate2.ToString("dd/MM/yyyy"), PrintGrid.Font, Brushes.Black, Area.Left, Y)
            Y += RowHeight * 2
            ' Index -1 draws the column headers, which are repeated at the top of every page.
            PrintGridRow(e.Graphics, -1, Area.Left, Y, Scale, RowHeight, PrintFont)
            Y += RowHeight
            ' A row is drawn only if the whole row fits above the bottom margin.
            While PrintRowIndex < PrintGrid.Rows.Count AndAlso Y + RowHeight <= Area.Bottom
                PrintGridRow(e.Graphics, PrintRowIndex, Area.Left, Y, Scale, RowHeight, PrintFont)
                Y += RowHeight
                PrintRowIndex += 1
            End While
        End Using
        ' When rows remain, the next page resumes at PrintRowIndex.
        e.HasMorePages = PrintRowIndex < PrintGrid.Rows.Count
    End Sub

    ''' <summary>
    ''' The visible cells of row RowIndex of PrintGrid (-1: the column headers), in display order.
    ''' </summary>
    Private Sub PrintGridRow(ByVal g As Graphics, ByVal RowIndex As Integer, ByVal X As Single, ByVal Y As Single, ByVal Scale As Single, ByVal RowHeight As Single, ByVal PrintFont As Font)
        ' Hidden columns are skipped, and DisplayIndex ordering makes the print match columns the
        ' user has reordered. X advances by each scaled width.
        For Each Col As DataGridViewColumn In PrintGrid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex)
            Dim CellArea As New RectangleF(X, Y, Col.Width * Scale, RowHeight)
            ' Line breaks in header text become spaces so each header prints on one line.
            Dim CellText As String = Col.HeaderText.Replace(vbLf, " ")
            If RowIndex >= 0 Then
                Dim GridCell As DataGridViewCell = PrintGrid.Rows(RowIndex).Cells(Col.Index)
                CellText = CStr(GridCell.FormattedValue)
                ' Only cells with an explicitly set back colour are filled; other cells stay
                ' paper-coloured.
                If GridCell.Style.BackColor <> Color.Empty Then
                    Using CellBrush As New SolidBrush(GridCell.Style.BackColor)
                        g.FillRectangle(CellBrush, CellArea)
                    End Using
                End If
            End If
            ' The border is drawn after the fill so the fill cannot cover it.
            g.DrawRectangle(Pens.Gray, CellArea.X, CellArea.Y, CellArea.Width, CellArea.Height)
            g.DrawString(CellText, PrintFont, Brushes.Black, CellArea)
            X += CellArea.Width
        Next
    End Sub

    Sub RowFiltering(AllFlag As Boolean, StrFilter As String, StrDayFilter As String)
        ' Each table is filtered through its own DataView expression, and ToTable passes a copy,
        ' so DT_ShiftTable and DT_ShiftDaily keep all their rows. AllFlag True therefore restores
        ' the full data. DT_ShiftSum is not refiltered here.
        If AllFlag = False Then

            Dim DTViewShift_Table As New DataView(DT_ShiftTable)
            DTViewShift_Table.RowFilter = StrFilter
            CreateCellStypeShift(DTViewShift_Table.ToTable)


            Dim DTView_DayShift As New DataView(DT_ShiftDaily)
            DTView_DayShift.RowFilter = StrDayFilter
            CreateCellStypeShiftDaily(DTView_DayShift.ToTable)

        Else
            CreateCellStypeShift(DT_ShiftTable)
            CreateCellStypeShiftDaily(DT_ShiftDaily)
        End If

    End Sub

End Class
