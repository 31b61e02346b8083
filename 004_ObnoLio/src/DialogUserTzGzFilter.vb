''' <summary>
''' A dialog that lists devices whose series has Device_TZ set, lets the user tick them one by one
''' or all at once, and on OK stores the ticked device IDs in Var_UTZFilter. Load fills the grid
''' from a join of Device_Connection and Device_Series, the select-all and unselect-all handlers set
''' the Tick column, and OK reads that column back. Cancel closes without touching Var_UTZFilter.
''' </summary>
Public Class DialogUserTzGzFilter

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Index 0 never gets an ID, because ticked IDs are written from index 1 on, so the array
        ' always has one more slot than ticked rows. For example, two ticked rows give {0,
        ' firstId, secondId}, and no ticked rows give a single zero.
        Dim UserToFilter(0) As Integer
        Dim TickedCount As Integer = 0


        If dgvConnected.Rows.Count <> 0 Then
            dgvConnected.Rows.Item(0).Cells(2).Selected = True
            For Each Device As DataGridViewRow In dgvConnected.Rows
                If Device.Cells("Tick").Value = True Then
                    TickedCount = TickedCount + 1
                    ReDim Preserve UserToFilter(TickedCount)
                    UserToFilter(TickedCount) = CInt(Device.Cells("deviceId").Value)
                End If
            Next
        End If

        ' The whole array, including the unused slot 0, becomes the stored filter.
        Var_UTZFilter = UserToFilter

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogUserTzGzFilter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim qStr As New System.Text.StringBuilder
        Dim ConnTable As DataTable = Nothing

        qStr.Append("Device_Connection inner join Device_Series ")
        qStr.Append("on Device_Connection.Device_Series=Device_Series.Device_id")

        ' Only TZ series rows are fetched, sorted by serial number ascending, and the result is
        ' returned through ConnTable.
        SytaToDatabase.QuerySelectCommand.GetTable("*", qStr.ToString() _
                                    , "WHERE Device_Series.Device_TZ=True ORDER By Device_Connection.Device_SN ASC" _
                                    , ConnTable, False)

        dgvConnected.Rows.Clear()
        For Each iRow As DataRow In ConnTable.Rows
            ' Cells go in grid column order: unticked box, device ID, connection name, series
            ' name, and an empty last cell.
            dgvConnected.Rows.Add(False, iRow("Device_Connection.Device_ID") _
                                  , iRow("Device_Connection.Device_Name") _
                                  , iRow("Device_Series.Device_Name"), "")
        Next

        'Language Part
        'Text Language
        OK_Button.Text = LangText("OK")
        Cancel_Button.Text = LangText("Cancel")
        'Header Text
        Tick.HeaderText = ""
        Me.McType.HeaderText = LangText("Device Model")
        TickMcAll.Text = LangText("Select all")
        UnTickMcAll.Text = LangText("Unselect all")
        Me.Text = LangText("Filter")
        'End Language Part
    End Sub

    ''' <summary>
    ''' Does nothing on an empty grid.
    ''' </summary>
    Private Sub TickMcAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TickMcAll.Click
        If dgvConnected.Rows.Count <> 0 Then
            dgvConnected.Rows.Item(0).Cells(2).Selected = True
            For Each Device As DataGridViewRow In dgvConnected.Rows
                Device.Cells("Tick").Value = True
            Next
        End If
    End Sub

    Private Sub UnTickMcAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnTickMcAll.Click
        If dgvConnected.Rows.Count <> 0 Then
            dgvConnected.Rows.Item(0).Cells(2).Selected = True
            For Each Device As DataGridViewRow In dgvConnected.Rows
                Device.Cells("Tick").Value = False
            Next
        End If
    End Sub

    Private Sub dgvConnected_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvConnected.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' The context menu opens at the pointer, with coordinates relative to the grid.
            CMS_UserMC.Show(dgvConnected, e.X, e.Y)
        End If
    End Sub
End Class
