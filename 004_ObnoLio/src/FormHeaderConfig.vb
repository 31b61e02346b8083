''' <summary>
''' Lets the user edit column-header display settings kept in the table named by
''' Var_Grobal.Var_ColumnHerder_DBName. Load sets the translated captions, then RefreshGridView
''' copies six of each row's fields into DataGridView_Header and turns stored alignment codes into
''' translated labels. ButtonSave_Click reverses that mapping and writes each grid row back through
''' UpdateHeaderShift. Both directions depend on the same LangText labels and on the original header
''' name kept in each name cell's Tag.
''' </summary>
Public Class FormHeaderConfig
    Private DatabaseExcute As String
    Private Dt_HeaderShow As New DataTable
    Private Dt_HeaderShowFlag As Boolean

    Private Sub FormHeaderConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = Module_Language.LangText("Display settings") & " : " & Var_Grobal.Var_ColumnHerder_TextName
        Me.DatabaseExcute = Var_Grobal.Var_ColumnHerder_DBName

        Call RefreshGridView()

        Me.ButtonSave.Text = Module_Language.LangText("Save")
        Me.HName.HeaderText = Module_Language.LangText("Item")
        Me.HFormat.HeaderText = Module_Language.LangText("Format")
        Me.HWidth.HeaderText = Module_Language.LangText("Width")
        Me.HAlign.HeaderText = Module_Language.LangText("Alignment")
        Me.HUnit.HeaderText = Module_Language.LangText("Unit")
        Me.HAlign.Items.Clear()
        Me.HAlign.Items.AddRange(New Object() {Module_Language.LangText("Left"), Module_Language.LangText("Center"), Module_Language.LangText("Right")})

    End Sub

    ''' <summary>
    ''' Reloads the grid from DatabaseExcute ordered by HeaderShift_ID; on any exception ButtonSave
    ''' is disabled so a partly loaded grid cannot be saved.
    ''' </summary>
    Private Sub RefreshGridView()
        Try
            Me.ButtonSave.Enabled = True
            Me.DataGridView_Header.Rows.Clear()

            '---------แสดงปกติ---------
            SytaToDatabase.QuerySelectCommand.GetTable("*", Me.DatabaseExcute, "ORDER BY HeaderShift_ID ASC", Dt_HeaderShow, Dt_HeaderShowFlag)

            For Each dr As DataRow In Dt_HeaderShow.Rows

                Dim ShowData(5) As Object
                ' Only indices 0, 1, 4, 5, 6 and 9 are copied into the six grid cells, so the
                ' table needs at least ten columns.
                For i As Integer = 0 To 9
                    Select Case i
                        Case 0 : ShowData(0) = dr(i) 'id
                        Case 1 : ShowData(1) = Module_Language.LangText(CStr(dr(i))) 'ชื่อหัวข้อ
                        Case 4 : ShowData(2) = dr(i)  'ความกว้าง
                        Case 5 : ShowData(3) = dr(i) 'รูปแบบ
                        Case 6 'จัดตำแหน่ง
                            ' Alignment is stored as a code string: "32" shows as Center, "64" as
                            ' Right, and anything else, such as "16", as Left.
                            If dr(i) = "32" Then
                                ShowData(4) = Module_Language.LangText("Center")
                            ElseIf dr(i) = "64" Then
                                ShowData(4) = Module_Language.LangText("Right")
                            Else
                                ShowData(4) = Module_Language.LangText("Left")
                            End If
                        Case 9 : ShowData(5) = dr(i) 'unit
                    End Select
                Next
                Dim RowIndex As Integer = Me.DataGridView_Header.Rows.Add(ShowData)
                ' The untranslated name goes into the Tag so saving can write back the original
                ' key rather than the displayed translation.
                Me.DataGridView_Header.Rows(RowIndex).Cells(1).Tag = dr(1)
            Next

        Catch ex As Exception
            Me.ButtonSave.Enabled = False
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        '-----บันทึกชื่อ Herder-----
        For Each dr As DataGridViewRow In Me.DataGridView_Header.Rows
            ' Reverses the load mapping: a row showing the translated Right label saves "64",
            ' Center saves "32", and any other value saves "16".
            Dim Var_HAlign As String = "16"

            If dr.Cells(4).Value = Module_Language.LangText("Center") Then
                Var_HAlign = "32"
            ElseIf dr.Cells(4).Value = Module_Language.LangText("Right") Then
                Var_HAlign = "64"
            Else
                Var_HAlign = "16"
            End If

            Dim Var_Hunit As String = ""
            ' The unit cell can hold DBNull from the table, which is saved as an empty string.
            If Not IsDBNull(dr.Cells(5).Value) Then
                Var_Hunit = dr.Cells(5).Value
            End If

            Dim Var_HName As Object = dr.Cells(1).Value
            ' If the cell still equals the translation of its Tag, the name was not edited, so the
            ' original key is saved. A name the user changed is saved as typed.
            If dr.Cells(1).Tag IsNot Nothing AndAlso Object.Equals(dr.Cells(1).Value, Module_Language.LangText(CStr(dr.Cells(1).Tag))) Then
                Var_HName = dr.Cells(1).Tag
            End If

            SytaToDatabase.QueryHeaderColumn.UpdateHeaderShift(Me.DatabaseExcute, dr.Cells(0).Value, Var_HName, dr.Cells(2).Value, dr.Cells(3).Value, Var_HAlign, Var_Hunit)
        Next

        ' The OK result converts to True, so after the message the form closes with
        ' DialogResult.OK.
        If MessageBox.Show(Module_Language.LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
