' Lets the user edit display settings for each column of a leave-shift header table: label, deduct
' and show flags, width and alignment. The table name comes from Var_Grobal. On load the form
' translates its captions and calls RefreshGridView, which copies every table row into the grid.
' The save handler writes each grid row back through QueryHeaderColumn.UpdateHeaderLeaveShift and
' closes the form with OK. DatabaseExcute is set before the grid is filled because both the read
' and the write use it as the table name.
Imports System.Data.OleDb
Imports ObnoLio.SytaToDatabase

Public Class FormHeaderLeaveConfig
    Private DatabaseExcute As String
    Private Dt_HeaderShow As New DataTable
    Private Dt_HeaderShowFlag As Boolean

    Private Sub FormHeaderConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LangText("Display settings") & " : " & Var_Grobal.Var_ColumnHerder_TextName
        DatabaseExcute = Var_Grobal.Var_ColumnHerder_DBName 'ตาราง
        RefreshGridView()
        ButtonSave.Text = LangText("Save")
        'ภาษา
        HName.HeaderText = LangText("Item")
        HDeduct.HeaderText = LangText("Deduct")
        HShow.HeaderText = LangText("Show")
        HWidth.HeaderText = LangText("Width")
        HAlign.HeaderText = LangText("Alignment")

        ' The width and alignment columns appear only when this global flag is set.
        If Var_Grobal.Var_LeaveHeaderWidth = True Then
            HWidth.Visible = True
            HAlign.Visible = True
        Else
            HWidth.Visible = False
            HAlign.Visible = False
        End If

        ' The choices are translated text, so the save handler compares cell values against the
        ' same LangText strings.
        HAlign.Items.Clear()
        HAlign.Items.AddRange(New Object() {LangText("Left"), LangText("Center"), LangText("Right")})
    End Sub

    Private Sub RefreshGridView()
        Try
            DataGridView_Header.Rows.Clear()
            QuerySelectCommand.GetTable("*", DatabaseExcute, "ORDER BY HeaderShift_ID ASC", Dt_HeaderShow, Dt_HeaderShowFlag)
            For Each dr As DataRow In Dt_HeaderShow.Rows
                ' Six cells match the six grid columns. Cell 2 takes source column 9, cell 3 takes
                ' column 2, and cell 4 takes column 4, so grid order differs from table order.
                Dim row1(5) As Object
                ' Source columns 3, 5, 7 and 8 are ignored. A table with fewer than ten columns
                ' throws here, and the catch block clears the grid.
                For i As Integer = 0 To 9
                    Select Case i
                        Case 0
                            row1(0) = dr(i) ' id field
                        Case 1
                            row1(1) = LangText(dr(i)) 'ชื่อ field
                        Case 2
                            row1(3) = dr(i)
                        Case 4
                            row1(4) = dr(i)
                        Case 6
                            ' Stored alignment codes map as 32 to Center, 64 to Right, and any
                            ' other value to Left, matching the codes written on save.
                            If dr(i) = "32" Then
                                row1(5) = LangText("Center")
                            ElseIf dr(i) = "64" Then
                                row1(5) = LangText("Right")
                            Else
                                row1(5) = LangText("Left")
                            End If
                        Case 9
                            row1(2) = dr(i)
                    End Select
                Next
                Dim RowIndex As Integer = DataGridView_Header.Rows.Add(row1)
                ' The Tag keeps the untranslated name so that saving can restore it.
                DataGridView_Header.Rows(RowIndex).Cells(1).Tag = dr(1)

            Next
            ' The first two items cannot change Deduct or Show. Rows that do not exist are skipped.
            If DataGridView_Header.Rows.Count > 0 Then
                DataGridView_Header.Rows(0).Cells(2).ReadOnly = True
                DataGridView_Header.Rows(0).Cells(3).ReadOnly = True
            End If

            If DataGridView_Header.Rows.Count > 1 Then
                DataGridView_Header.Rows(1).Cells(2).ReadOnly = True
                DataGridView_Header.Rows(1).Cells(3).ReadOnly = True
            End If
        Catch ex As Exception
            ' After a failure the grid is emptied, so a later save writes nothing.
            DataGridView_Header.Rows.Clear()
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim H_Align As String
        For Each row As DataGridViewRow In DataGridView_Header.Rows
            H_Align = "16"
            If row.Cells(5).Value = LangText("Center") Then 'AllignCenter
                H_Align = "32"
            ElseIf row.Cells(5).Value = LangText("Right") Then 'AllignRight
                H_Align = "64"
            Else
                H_Align = "16" 'AllignLeft= 16
            End If
            Dim H_Name As Object = row.Cells(1).Value
            ' If the label still equals the translation of its stored key, the key is written back
            ' instead. For example, an unchanged "Item" shown translated is saved as "Item", while
            ' an edited label is saved exactly as typed.
            If row.Cells(1).Tag IsNot Nothing AndAlso Object.Equals(row.Cells(1).Value, LangText(CStr(row.Cells(1).Tag))) Then
                H_Name = row.Cells(1).Tag
            End If
            QueryHeaderColumn.UpdateHeaderLeaveShift(DatabaseExcute, row.Cells(0).Value, H_Name, row.Cells(2).Value, row.Cells(3).Value, row.Cells(4).Value, H_Align)
        Next
        If MessageBox.Show(LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            ' Setting OK tells the caller that the settings were saved.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
