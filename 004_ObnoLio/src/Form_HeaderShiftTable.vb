''' <summary>
''' Lets the user choose which header columns of the table named by Var_ColumnHerder_DBName are
''' shown, and in what order, using two list views: hidden rows (status false) and shown rows
''' (status true, sorted by their order value). Each change is written straight to the database
''' through TimeShift. A row is hidden with order 0, or shown with a 1-based position.
''' RefreshListView then rebuilds both lists from the database, so the screen always follows the
''' stored state. Items are matched back to rows only by their translated name text, searched in
''' DT_ShiftTable, which holds the rows of the latest refresh.
''' </summary>
Public Class Form_HeaderShiftTable


    Private Sub Form_HeaderShiftTable_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the shared table name when the form closes; Load reads it, so callers must set it
        ' again before reopening the form.
        Var_ColumnHerder_DBName = ""
    End Sub

    Private Sub Form_HeaderShiftTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LangText("Display settings") & " : " & LangText(Var_ColumnHerder_TextName)
        ' Handlers use this field rather than the shared value, so they keep the table chosen at
        ' load time.
        DatabaseExcute = Var_ColumnHerder_DBName
        RefreshListView()

        ColumnHeader2.Text = LangText("                 ") & LangText("Not show")
        Btn_HeaderConfig.Text = LangText("Setup")
        ColumnHeader1.Text = LangText("                  ") & LangText("Show")
    End Sub

    ''' <summary>
    ''' Filled by RefreshListView; after each refresh it holds the rows ordered by
    ''' HeaderShift_Order, and every handler scans it to turn item text into a HeaderShift_ID.
    ''' </summary>
    Dim DT_ShiftTable As DataTable
    Dim DT_ShiftTableFlag As Boolean

    ''' <summary>
    ''' Rebuilds both lists from two queries on the same table: the hidden list comes from the query
    ''' sorted by ID, and the shown list from the query sorted by order.
    ''' </summary>
    Private Sub RefreshListView()
        Try
            Me.ListViewShiftTableNone.Items.Clear()
            Me.ListViewShiftTableShow.Items.Clear()

            SytaToDatabase.QuerySelectCommand.GetTable("*", DatabaseExcute, "ORDER BY HeaderShift_ID ASC", DT_ShiftTable, DT_ShiftTableFlag)
            For Each _rw As DataRow In DT_ShiftTable.Rows
                If Not CBool(_rw.Item("HeaderShift_Status")) Then
                    Dim _item As New ListViewItem(LangText(_rw.Item("HeaderShift_Name").ToString))
                    Me.ListViewShiftTableNone.Items.Add(_item)
                    _item = Nothing
                End If
            Next

            ' Reusing the same DataTable means this second result replaces the first one, which is
            ' the one later handlers search.
            SytaToDatabase.QuerySelectCommand.GetTable("*", DatabaseExcute, "ORDER BY HeaderShift_Order ASC", DT_ShiftTable, DT_ShiftTableFlag)
            For Each _rw As DataRow In DT_ShiftTable.Rows
                If CBool(_rw.Item("HeaderShift_Status")) Then
                    Dim _item As New ListViewItem(LangText(_rw.Item("HeaderShift_Name").ToString))
                    Me.ListViewShiftTableShow.Items.Add(_item)
                    _item = Nothing
                End If
            Next
        Catch ex As Exception
            ' On a query failure the error is shown and the lists stay cleared or partly filled.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Dim DatabaseExcute As String
    Dim ArrayHeader() As String

    ''' <summary>
    ''' Moves the selected hidden items to the end of the shown list on screen, then saves the whole
    ''' shown list's order.
    ''' </summary>
    Private Sub ButtonShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShow.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            For Each _item As ListViewItem In Me.ListViewShiftTableNone.Items
                If _item.Selected Then
                    For Each _rw As DataRow In DT_ShiftTable.Rows
                        If LangText(_rw.Item("HeaderShift_Name")) = _item.Text Then
                            ' Only the text is appended here; the item stays in the hidden list
                            ' until RefreshListView rebuilds both lists from the saved status.
                            Me.ListViewShiftTableShow.Items.Add(_item.Text)
                            Me.ListViewShiftTableShow.Refresh()
                        End If
                    Next
                End If
            Next

            ' Numbers the shown list top to bottom from 1. With A and B shown and C added, the
            ' rows are saved as A=1, B=2, C=3. Each row whose translated name matches an item gets
            ' the next number.
            Dim i As Integer = 1
            For Each _item As ListViewItem In Me.ListViewShiftTableShow.Items
                For Each _rw As DataRow In DT_ShiftTable.Rows
                    If LangText(_rw.Item("HeaderShift_Name")) = _item.Text Then
                        Call SytaToDatabase.QueryHeaderColumn.TimeShift(DatabaseExcute, _rw.Item("HeaderShift_ID"), True, i)
                        i += 1
                    End If
                Next
            Next
            RefreshListView()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' After a failure, reloading from the database makes the lists show whatever was
            ' actually saved.
            RefreshListView()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Hides the selected shown items by saving them with status false and order 0, then closes the
    ''' gap in the remaining order.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            For Each _item As ListViewItem In Me.ListViewShiftTableShow.Items
                If _item.Selected Then
                    For Each _rw As DataRow In DT_ShiftTable.Rows
                        If LangText(_rw.Item("HeaderShift_Name")) = _item.Text Then
                            Call SytaToDatabase.QueryHeaderColumn.TimeShift(DatabaseExcute, _rw.Item("HeaderShift_ID"), False, 0)
                        End If
                    Next
                End If
            Next
            ' This first refresh removes the newly hidden rows from the shown list, so the
            ' renumbering below walks only the rows still shown.
            RefreshListView()

            ' With A, B, C shown and B hidden, the rows are saved as A=1 and C=2.
            Dim i As Integer = 1
            For Each _item As ListViewItem In Me.ListViewShiftTableShow.Items
                For Each _rw As DataRow In DT_ShiftTable.Rows
                    If LangText(_rw.Item("HeaderShift_Name")) = _item.Text Then
                        Call SytaToDatabase.QueryHeaderColumn.TimeShift(DatabaseExcute, _rw.Item("HeaderShift_ID"), True, i)
                        i += 1
                    End If
                Next
            Next
            RefreshListView()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            RefreshListView()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Btn_HeaderConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_HeaderConfig.Click
        ' Reloads only when the settings dialog returns OK, since that is when the rows may have
        ' changed.
        If FormHeaderConfig.ShowDialog = Windows.Forms.DialogResult.OK Then
            RefreshListView()
        End If
    End Sub

    ''' <summary>
    ''' Dropping onto the hidden list hides items only when the drop lands on empty space. It acts
    ''' on the items selected in the shown list rather than on the dragged item. A drop onto an
    ''' existing item changes nothing.
    ''' </summary>
    Private Sub ListViewShiftTableNone_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewShiftTableNone.DragDrop
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim Xp As Integer
            Dim Yp As Integer

            Dim DestinationLV As ListView = CType(sender, ListView)
            Xp = DestinationLV.PointToClient(New Point(e.X, e.Y)).X
            Yp = DestinationLV.PointToClient(New Point(e.X, e.Y)).Y

            If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", False) Then
                Dim DragDropedItem As ListViewItem = CType(e.Data.GetData("System.Windows.Forms.ListViewItem"), ListViewItem)
                Dim dropTargetItem As ListViewItem = CType(sender, ListView).GetItemAt(Xp, Yp)

                If dropTargetItem Is Nothing Then
                    For Each _item As ListViewItem In Me.ListViewShiftTableShow.Items
                        If _item.Selected Then
                            For Each _rw As DataRow In DT_ShiftTable.Rows
                                If LangText(_rw.Item("HeaderShift_Name")) = _item.Text Then
                                    Call SytaToDatabase.QueryHeaderColumn.TimeShift(DatabaseExcute, _rw.Item("HeaderShift_ID"), False, 0)
                                End If
                            Next
                        End If
                    Next
                    RefreshListView()

                    Dim i As Integer = 1
                    For Each _item As ListViewItem In Me.ListViewShiftTableShow.Items
                        For Each _rw As DataRow In DT_ShiftTable.Rows
                            If LangText(_rw.Item("HeaderShift_Name")) = _item.Text Then
                                Call SytaToDatabase.QueryHeaderColumn.TimeShift(DatabaseExcute, _rw.Item("HeaderShift_ID"), True, i)
                                i += 1
                            End If
                        Next
                    Next
                    RefreshListView()
                End If
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            RefreshListView()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ListViewShiftTableNone_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewShiftTableNone.DragEnter
        ' Accepts any drag as a move so the drop events fire; what was dragged is checked in the
        ' DragDrop handlers.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub ListViewShiftTableNone_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListViewShiftTableNone.ItemDrag
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' A drop on empty space adds the selected hidden items to the end; a drop onto an item places
    ''' the dragged item just before it. Either way, the shown list's order is then saved.
    ''' </summary>
    Private Sub ListViewShiftTableShow_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewShiftTableShow.DragDrop
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim Xp As Integer
            Dim Yp As Integer

            Dim DestinationLV As ListView = CType(sender, ListView)
            Xp = DestinationLV.PointToClient(New Point(e.X, e.Y)).X
            Yp = DestinationLV.PointToClient(New Point(e.X, e.Y)).Y

            If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", False) Then
                Dim DragDropedItem As ListViewItem = CType(e.Data.GetData("System.Windows.Forms.ListViewItem"), ListViewItem)
                Dim dropTargetItem As ListViewItem = CType(sender, ListView).GetItemAt(Xp, Yp)

                If dropTargetItem Is Nothing Then
                    For Each _item As ListViewItem In Me.ListViewShiftTableNone.Items
                        If _item.Selected Then
                            For Each _rw As DataRow In DT_ShiftTable.Rows
                                If LangText(_rw.Item("HeaderShift_Name")) = _item.Text Then
                                    Me.ListViewShiftTableShow.Items.Add(_item.Text)
                                    Me.ListViewShiftTableShow.Refresh()
                                End If
                            Next
                        End If
                    Next

                    Dim i As Integer = 1
                    For Each _item As ListViewItem In Me.ListViewShiftTableShow.Items
                        For Each _rw As DataRow In DT_ShiftTable.Rows
                            If LangText(_rw.Item("HeaderShift_Name")) = _item.Text Then
                                Call SytaToDatabase.QueryHeaderColumn.TimeShift(DatabaseExcute, _rw.Item("HeaderShift_ID"), True, i)
                                i += 1
                            End If
                        Next
                    Next
                    RefreshListView()
                Else
                    ' The clone is inserted before the original is removed, so the target index is
                    ' still valid. Dragging C onto A in A, B, C gives C, A, B, C, then C, A, B
                    ' after removal. Dragging from the hidden list removes the item there instead.
                    DestinationLV.Items.Insert(dropTargetItem.Index, DragDropedItem.Clone)
                    DragDropedItem.Remove()

                    ' Saves the new screen order. In the example above, the rows become C=1, A=2,
                    ' B=3, and status true also shows an item dropped in from the hidden list.
                    Dim i As Integer = 1
                    For Each _item As ListViewItem In Me.ListViewShiftTableShow.Items
                        For Each _rw As DataRow In DT_ShiftTable.Rows
                            If LangText(_rw.Item("HeaderShift_Name")) = _item.Text Then
                                Call SytaToDatabase.QueryHeaderColumn.TimeShift(DatabaseExcute, _rw.Item("HeaderShift_ID"), True, i)
                                i += 1
                            End If
                        Next
                    Next
                    RefreshListView()
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            RefreshListView()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ListViewShiftTableShow_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewShiftTableShow.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub ListViewShiftTableShow_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListViewShiftTableShow.ItemDrag
        ' The dragged ListViewItem becomes the drag data, which the DragDrop handlers read back by
        ' its type name.
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub
End Class
