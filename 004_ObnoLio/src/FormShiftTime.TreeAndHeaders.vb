' Builds the shift-time form's employee tree behaviour and the columns of its three shift grids. A
' mouse click on the tree sets bOnClick, and AfterCheck passes each changed node to CheckNode,
' whose own Checked changes raise AfterCheck again. FindTreeViewCheckedNodes later gathers the
' checked names into the worker's arrays, and a context menu expands, collapses, checks or
' unchecks the whole tree. Each header builder reads a header table through
' SytaToDatabase.QuerySelectCommand.GetTable into a shared DataTable and adds columns in
' HeaderShift_order. The daily and sum builders also set Config_TimeNumber and Config_NormalReal
' from each format, so afterwards those fields hold what the last columns set.
Imports System.Data.OleDb
Imports System.Windows.Forms.CheckBox
Imports System.Data.Odbc

Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records that the user clicked, which is what lets CheckNode carry an uncheck down to a
    ''' node's children; CheckNode clears the flag again.
    ''' </summary>
    Private Sub TreeViewEmployee_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TreeViewEmployee.MouseClick
        bOnClick = True
    End Sub


    Private Sub TreeViewEmployee_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewEmployee.AfterCheck
        ' CheckNode reads only the node; the second argument is not used by it.
        CheckNode(e.Node, Nothing)
    End Sub

    ''' <summary>
    ''' Keeps the tree's check boxes in step, as in FormSchedule: checking a node checks its
    ''' children, a parent is checked once all its children are, and unchecking a node unchecks its
    ''' parent. The children follow an uncheck only after a mouse click (bOnClick). Each Checked
    ''' set here raises AfterCheck again, so the change travels through the tree.
    ''' </summary>
    Private Sub CheckNode(ByVal sender As Object, ByVal stgData As Object)
        Dim TNd As TreeNode = sender
        If TNd.Checked Then
            For Each Child As TreeNode In TNd.Nodes
                ' The guard avoids raising AfterCheck for children already checked; each
                ' assignment recurses through AfterCheck into that child's own subtree.
                If Not Child.Checked Then Child.Checked = True
            Next
            If TNd.Parent IsNot Nothing AndAlso Not TNd.Parent.Checked Then
                ' The loop includes this node itself, so the parent is checked only when every
                ' child is. Example: a parent with three children, two already checked, gets
                ' checked when the third is, and then runs CheckNode itself for its own parent.
                For Each Sibling As TreeNode In TNd.Parent.Nodes
                    If Not Sibling.Checked Then Exit Sub
                Next
                TNd.Parent.Checked = True
            End If
        Else
            If bOnClick Then
                ' Cleared first so the flag is used up even when no child changes, and set again
                ' just before each child change so that child's AfterCheck also cascades to its
                ' own children.
                bOnClick = False
                For Each Child As TreeNode In TNd.Nodes
                    If Child.Checked Then
                        bOnClick = True
                        Child.Checked = False
                    End If
                Next
            End If
            ' Unchecking the parent runs CheckNode on it with bOnClick as left here. Example:
            ' clicking off a leaf clears bOnClick, so the parent is unchecked but its other
            ' children keep their checks.
            If TNd.Parent IsNot Nothing AndAlso TNd.Parent.Checked Then TNd.Parent.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on the calculation's worker: lists the checked employee nodes (Tag 2, whose text is
    ''' Emp_Name, as CreateTreeViewWithEmployee builds them) in BgwCal_EmpName from index 1 on, and
    ''' counts them in BgwCal_EmpCount.
    ''' </summary>
    Private Sub FindTreeViewCheckedNodes(ByVal Nodes As TreeNodeCollection)
        For Each Node As TreeNode In Nodes
            ' Both conditions are evaluated (And, not AndAlso); the walk descends into every node
            ' whether or not it is checked or tagged.
            If Node.Checked And CStr(Node.Tag) = "2" Then
                BgwCal_EmpCount += 1
                ' The array grows by one per match and index 0 stays unused: after two matches it
                ' has length 3 with names at 1 and 2. The count is not reset here, so a second
                ' call appends after the previous total.
                ReDim Preserve BgwCal_EmpName(BgwCal_EmpCount)
                BgwCal_EmpName(BgwCal_EmpCount) = Node.Text
            End If
            FindTreeViewCheckedNodes(Node.Nodes)
        Next
    End Sub

    ''' <summary>
    ''' The short day name of a Weekday number counted from Sunday (1 gives "Su", 7 "Sa").
    ''' </summary>
    Private Function RetWeekDay(ByVal DayNumber As Integer) As String
        ' DayNumber must be 1 to 7; any other value indexes outside the array and throws. The
        ' short name is passed through LangText before it is returned.
        Return LangText({"Su", "Mo", "Tu", "We", "Th", "Fr", "Sa"}(DayNumber - 1))
    End Function

    Private Sub TreeViewEmployee_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewEmployee.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Only the right button opens the menu, placed at the click point in the tree's own
            ' coordinates.
            CMS_LV_Expand.Show(TreeViewEmployee, e.X, e.Y)
        End If
    End Sub

    Private Sub TSMI_ExpandDep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_ExpandDep.Click
        ' Shows the departments under each company and nothing deeper.
        TreeViewEmployee.CollapseAll()
        ' Expanding only the root nodes after CollapseAll leaves exactly one level visible below
        ' them.
        For Each Node As TreeNode In TreeViewEmployee.Nodes
            Node.Expand()
        Next
    End Sub

    Private Sub TSMI_ExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_ExpandAll.Click
        TreeViewEmployee.ExpandAll()
    End Sub

    Private Sub TSMI_CollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_CollapseAll.Click
        TreeViewEmployee.CollapseAll()
    End Sub

    Private Sub TSMI_CheckedAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_CheckedAll.Click, TSMI_UnCheckedAll.Click
        ' One handler serves both menu items; the sender's identity picks true or false.
        SetNodesChecked(TreeViewEmployee.Nodes, sender Is TSMI_CheckedAll)
    End Sub

    Private Sub SetNodesChecked(ByVal Nodes As TreeNodeCollection, ByVal CheckedValue As Boolean)
        For Each Node As TreeNode In Nodes
            ' Each assignment raises AfterCheck and so runs CheckNode, but since every node
            ' receives the same value, those cascades agree with this walk.
            Node.Checked = CheckedValue
            SetNodesChecked(Node.Nodes, CheckedValue)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's columns from the rows of ATT_Header_ShiftTable, which GetTable loads
    ''' into DT_ColumnShift.
    ''' </summary>
    Private Sub CreateHeaderDataGridViewShift(ByRef GDV_SHOWSHIFT As DataGridView)

        GDV_SHOWSHIFT.Columns.Clear()
        GDV_SHOWSHIFT.RowHeadersVisible = False

        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_Header_ShiftTable", "", DT_ColumnShift, DT_ColumnShiftFlag)

        Dim COL_ID As Integer
        Dim COL_HeaderName As String
        Dim COL_Field As String
        Dim COL_Format As String
        Dim COL_Width As String
        Dim COL_Align As Integer


        ' The outer loop walks order positions 1 to the row count and the inner loop adds the
        ' first active row with that order, then leaves. Inactive rows, a second row with the same
        ' order, and orders above the row count are skipped: four active rows ordered 1, 2, 5, 3
        ' give three columns.
        For I = 1 To DT_ColumnShift.Rows.Count
            For Each Dr As DataRow In DT_ColumnShift.Rows
                COL_ID = 0
                COL_HeaderName = ""
                COL_Field = ""
                COL_Format = ""
                COL_Width = ""
                COL_Align = 0
                If Dr("HeaderShift_Status") = True And Dr("HeaderShift_order") = I Then
                    COL_ID = Dr("HeaderShift_id")
                    ' The header shows two lines: the translated name, then the unit.
                    COL_HeaderName = LangText(Dr("HeaderShift_Name")) & vbLf & Dr("HeaderShift_Unit")
                    COL_Field = Dr("HeaderShift_Field")
                    COL_Format = Dr("HeaderShift_Format")
                    COL_Width = Dr("HeaderShift_Width")
                    COL_Align = Dr("HeaderShift_Alignment")

                    Dim NewColumn As New DataGridViewTextBoxColumn()
                    With NewColumn
                        .HeaderText = COL_HeaderName
                        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Name = COL_Field
                        ' Name and DataPropertyName both equal the field, so a bound DataTable
                        ' fills the column from its field of that name.
                        .DataPropertyName = COL_Field
                        ' The width is held as text and converted to an integer here; the
                        ' alignment number becomes a DataGridViewContentAlignment value below.
                        .Width = COL_Width
                        .DefaultCellStyle.Format = COL_Format
                        .DefaultCellStyle.Alignment = COL_Align
                        .ReadOnly = True
                    End With
                    GDV_SHOWSHIFT.Columns.Add(NewColumn)
                    Exit For
                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' Same column build as for the shift table, from ATT_Header_ShiftDaily into
    ''' DT_ColumnShiftDaily, with the format prefix handling below.
    ''' </summary>
    Private Sub CreateHeaderDataGridViewShiftDaily(ByRef GDV_SHOWSHIFTDaily As DataGridView)

        GDV_SHOWSHIFTDaily.Columns.Clear()
        GDV_SHOWSHIFTDaily.RowHeadersVisible = False

        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_Header_ShiftDaily", "", DT_ColumnShiftDaily, DT_ColumnShiftDailyFlag)

        Dim COL_ID As Integer
        Dim COL_HeaderName As String
        Dim COL_Field As String
        Dim COL_Format As String
        Dim COL_Width As String
        Dim COL_Align As Integer


        For I = 1 To DT_ColumnShiftDaily.Rows.Count
            For Each Dr As DataRow In DT_ColumnShiftDaily.Rows
                COL_ID = 0
                COL_HeaderName = ""
                COL_Field = ""
                COL_Format = ""
                COL_Width = ""
                COL_Align = 0
                If Dr("HeaderShift_Status") = True And Dr("HeaderShift_order") = I Then
                    COL_ID = Dr("HeaderShift_id")
                    COL_HeaderName = LangText(Dr("HeaderShift_Name")) & vbLf & Dr("HeaderShift_Unit")
                    COL_Field = Dr("HeaderShift_Field")
                    COL_Format = Dr("HeaderShift_Format")
                    COL_Width = Dr("HeaderShift_Width")
                    COL_Align = Dr("HeaderShift_Alignment")

                    ' "HH:mm" stays as the cell format and marks time display. A leading "HH" is
                    ' stripped and the rest used as a number format with unit Hour, so "HH0.00"
                    ' becomes "0.00". Any other format is kept whole with unit Minute.
                    If COL_Format = "HH:mm" Then
                        Config_TimeNumber = "Time"
                    ElseIf Mid(COL_Format, 1, 2) = "HH" Then
                        COL_Format = Mid(COL_Format, 3)
                        Config_TimeNumber = "Number"
                        Config_NormalReal = "Hour"
                    ElseIf Mid(COL_Format, 1, 2) = "dd" And IsNumeric(Mid(COL_Format, 3, 1)) Then
                        COL_Format = Mid(COL_Format, 3)
                        Config_TimeNumber = "Number"
                        Config_NormalReal = "Day"
                    Else
                        Config_TimeNumber = "Number"
                        Config_NormalReal = "Minute"
                    End If


                    Dim NewColumn As New DataGridViewTextBoxColumn()
                    With NewColumn
                        .HeaderText = COL_HeaderName
                        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Name = COL_Field
                        .DataPropertyName = COL_Field
                        .Width = COL_Width
                        .DefaultCellStyle.Format = COL_Format
                        .DefaultCellStyle.Alignment = COL_Align
                        .ReadOnly = True
                    End With
                    GDV_SHOWSHIFTDaily.Columns.Add(NewColumn)
                    Exit For
                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' Builds the summary grid's columns from ATT_Header_ShiftSum, expanding two marker fields into
    ''' several columns each.
    ''' </summary>
    Private Sub CreateHeaderDataGridViewShiftSum(ByRef GDV_SHOWSHIFTSUM As DataGridView)

        GDV_SHOWSHIFTSUM.Columns.Clear()
        GDV_SHOWSHIFTSUM.RowHeadersVisible = False

        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_Header_ShiftSum", "", DT_ColumnShiftSum, DT_ColumnShiftSumFlag)
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_Header_ShiftSum", "", DT_ColumnShiftSum, DT_ColumnShiftSumFlag)

        Dim COL_HeaderName As String
        Dim COL_Field As String
        Dim COL_Format As String
        Dim COL_Width As String
        Dim COL_Align As Integer


        For I = 1 To DT_ColumnShiftSum.Rows.Count
            For Each Dr As DataRow In DT_ColumnShiftSum.Rows
                COL_HeaderName = ""
                COL_Field = ""
                COL_Format = ""
                COL_Width = ""
                COL_Align = 0
                If Dr("HeaderShift_Status") = True And Dr("HeaderShift_order") = I Then
                    COL_HeaderName = LangText(Dr("HeaderShift_Name")) & vbLf & Dr("HeaderShift_Unit")
                    COL_Field = Dr("HeaderShift_Field")
                    COL_Format = Dr("HeaderShift_Format")
                    COL_Width = Dr("HeaderShift_Width")
                    COL_Align = Dr("HeaderShift_Alignment")

                    If COL_Format = "HH:mm" Then
                        Config_TimeNumber = "Time"
                    ElseIf Mid(COL_Format, 1, 2) = "HH" Then
                        COL_Format = Mid(COL_Format, 3)
                        Config_TimeNumber = "Number"
                        Config_NormalReal = "Hour"
                    ElseIf Mid(COL_Format, 1, 2) = "dd" Then
                        COL_Format = Mid(COL_Format, 3)
                        Config_TimeNumber = "Number"
                        Config_NormalReal = "Day"
                    Else
                        Config_TimeNumber = "Number"
                        Config_NormalReal = "Minute"
                    End If

                    ' The Loop_Day marker becomes one unbound column per ArrDate entry, all
                    ' sharing this row's width, format and alignment; Exit For then moves on to
                    ' the next order position.
                    If COL_Field = "Loop_Day" Then
                        For K As Integer = 1 To ArrDate.Length
                            Dim NewColumn As New DataGridViewTextBoxColumn()
                            With NewColumn
                                ' Weekday counting from Sunday gives 1 to 7, matching RetWeekDay,
                                ' so a Monday the 3rd is headed "Mo 3".
                                .HeaderText = RetWeekDay(Weekday(ArrDate(K - 1), FirstDayOfWeek.Sunday)) & " " & ArrDate(K - 1).Day
                                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                ' "#00" pads to two digits: K = 3 gives "Day03", K = 12 gives
                                ' "Day12".
                                .Name = "Day" & K.ToString("#00")
                                .Width = COL_Width
                                .DefaultCellStyle.Format = COL_Format
                                .DefaultCellStyle.Alignment = COL_Align
                                .ReadOnly = True
                            End With
                            GDV_SHOWSHIFTSUM.Columns.Add(NewColumn)
                        Next
                        Exit For
                    ElseIf COL_Field = "Loop_Leave" Then

                        ' All leave headers are read, sorted ascending by order, whatever their
                        ' status; inactive ones are added hidden below rather than left out.
                        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_Header_LeaveLimit", " ORDER BY HeaderShift_Order ASC", DT_ColumnLeave, DT_ColumnLeaveFlag)

                        For Each DrLeave As DataRow In DT_ColumnLeave.Rows

                            COL_HeaderName = LangText(DrLeave("HeaderShift_Name"))
                            COL_Field = DrLeave("HeaderShift_Field")
                            Dim NewColumn As New DataGridViewTextBoxColumn()
                            With NewColumn
                                .HeaderText = LangText(DrLeave("HeaderShift_Name"))
                                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                ' The name is the leave row's ID minus 2, padded to two digits, so
                                ' ID 5 gives "Leave03". Unlike the other columns these are
                                ' editable, and they take width, format and alignment from the
                                ' Loop_Leave row.
                                .Name = "Leave" & CInt(DrLeave("HeaderShift_ID") - 2).ToString("#00")
                                .Width = COL_Width
                                .DefaultCellStyle.Format = COL_Format
                                .DefaultCellStyle.Alignment = COL_Align
                                .ReadOnly = False
                                .Visible = True
                            End With
                            ' The LV_EmpID and LV_Year rows get no column; the empty Then branch
                            ' skips them.
                            If COL_Field = "LV_EmpID" Or COL_Field = "LV_Year" Then
                            Else
                                If DrLeave("HeaderShift_Status") = False Then
                                    NewColumn.Visible = False
                                End If
                                GDV_SHOWSHIFTSUM.Columns.Add(NewColumn)
                            End If
                        Next
                        Exit For

                    Else
                        ' Any other field becomes an ordinary read-only column bound by its field
                        ' name.
                        Dim NewColumn As New DataGridViewTextBoxColumn()
                        With NewColumn
                            .HeaderText = COL_HeaderName
                            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .Name = COL_Field
                            .DataPropertyName = COL_Field
                            .Width = COL_Width
                            .DefaultCellStyle.Format = COL_Format
                            .DefaultCellStyle.Alignment = COL_Align
                            .ReadOnly = True
                        End With
                        GDV_SHOWSHIFTSUM.Columns.Add(NewColumn)
                        Exit For
                    End If

                End If

            Next
        Next
    End Sub

End Class
