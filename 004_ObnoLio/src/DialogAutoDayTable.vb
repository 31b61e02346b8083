''' <summary>
''' A selection dialog for day-table entries, communicating through the shared
''' Var_Grobal.Var_DayAuto array. On load, it lists days with Day_Function 0 sorted by name, hiding
''' any Day_ID already in the array, then shrinks the array to one element. OK or Cancel then
''' rebuild the array before closing.
''' </summary>
Public Class DialogAutoDayTable
    Dim DT_DayOfWeek As DataTable = Nothing
    Dim DT_DayOfWeekFlag As Boolean
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim row As DataGridViewRow
        Dim i As Integer = 0
        ' Slot 0 holds 0, and selected IDs start at index 1. For example, selecting rows with IDs
        ' 5 and 9 gives {0, 5, 9}.
        ReDim Var_Grobal.Var_DayAuto(i)
        Var_Grobal.Var_DayAuto(0) = 0
        Try
            ' An exception, such as CInt failing on a cell, ends the loop quietly and keeps the
            ' IDs collected so far, and the dialog still returns OK.
            For Each row In DgvDayTable.Rows
                If row.Selected = True Then
                    i += 1
                    ReDim Preserve Var_Grobal.Var_DayAuto(i)
                    Var_Grobal.Var_DayAuto(i) = CInt(row.Cells("Column_ID").Value)
                End If
            Next
        Catch ex As Exception
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' This is the same single-zero shape that OK produces when no row is selected.
        ReDim Var_Grobal.Var_DayAuto(0)
        Var_Grobal.Var_DayAuto(0) = 0

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogAutoDayTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshListviewDayofWeek()
    End Sub


    Private Sub RefreshListviewDayofWeek()
        Try
            SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_DayTable", "WHERE Day_Function = 0 ORDER BY Day_Name ASC", DT_DayOfWeek, DT_DayOfWeekFlag)
            DgvDayTable.Rows.Clear()

            Dim CheckDayOfWeek As Boolean = False
            For Each dtRow As DataRow In DT_DayOfWeek.Rows
                CheckDayOfWeek = False
                Dim i As Integer
                ' This is a linear scan, so days passed in before opening are not offered again.
                For i = 0 To Var_Grobal.Var_DayAuto.Length - 1
                    If Var_Grobal.Var_DayAuto(i) = dtRow("Day_ID") Then
                        CheckDayOfWeek = True
                        Exit For
                    End If
                Next
                If CheckDayOfWeek = False Then
                    Dim RowSD()
                    RowSD = New Object() {dtRow("Day_ID").ToString, dtRow("Day_Name").ToString}
                    DgvDayTable.Rows.Add(RowSD)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs even after an error, so the incoming IDs serve only this filtering.
            ReDim Var_Grobal.Var_DayAuto(0)
        End Try
    End Sub

End Class
