' Lets an administrator view and edit unlock combinations, each made of up to five group time
' zones. On load, the group time zone table is read into DT_Gz, and its names fill the five
' drop-down grid columns. RefreshCombine then reads the combinations, splitting each stored group
' string into single-digit IDs and showing them as names. On save, the chosen names are turned
' back into IDs and written row by row. GetGTZName and GetGTZID both depend on DT_Gz being loaded
' first.
Imports ObnoLio.SytaToDatabase

Public Class FormUnlockCombine
    Dim DT_Combine As DataTable
    Dim DT_CombineFlag As Boolean

    Dim DT_Gz As DataTable
    Dim DT_GzFlag As Boolean

    ''' <summary>
    ''' Combinations are loaded only when the group table loads, because their names are looked up
    ''' in DT_Gz.
    ''' </summary>
    Private Sub FormUnlockCombine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If QuerySelectCommand.GetTable("*", "Device_GroupTimeZone", "ORDER BY Gz_ID ASC", DT_Gz, DT_GzFlag) = True Then
            Dim DT1 As New DataTable
            Dim DT2 As New DataTable
            Dim DT3 As New DataTable
            Dim DT4 As New DataTable
            Dim DT5 As New DataTable

            Dim GCount As Integer = 0
            combine_G1.Items.Clear()
            combine_G2.Items.Clear()
            combine_G3.Items.Clear()
            combine_G4.Items.Clear()
            combine_G5.Items.Clear()

            ' The leading blank item lets a cell show a group that has no match, since GetGTZName
            ' returns an empty string.
            combine_G1.Items.Add("")
            combine_G2.Items.Add("")
            combine_G3.Items.Add("")
            combine_G4.Items.Add("")
            combine_G5.Items.Add("")



            For Each row As DataRow In DT_Gz.Rows
                GCount += 1

                combine_G1.Items.Add(row("Gz_Name"))
                combine_G2.Items.Add(row("Gz_Name"))
                combine_G3.Items.Add(row("Gz_Name"))
                combine_G4.Items.Add(row("Gz_Name"))
                combine_G5.Items.Add(row("Gz_Name"))
                ' GCount is checked after the add, so each list gets up to six names, not five.
                ' For example, the sixth row is added and then the loop exits.
                If GCount > 5 Then
                    Exit For
                End If
            Next

            RefreshCombine()
        End If

        combine_ID.HeaderText = LangText("Id")
        combine_Name.HeaderText = LangText("Name")
        combine_G1.HeaderText = LangText("Group") & " 1"
        combine_G2.HeaderText = LangText("Group") & " 2"
        combine_G3.HeaderText = LangText("Group") & " 3"
        combine_G4.HeaderText = LangText("Group") & " 4"
        combine_G5.HeaderText = LangText("Group") & " 5"
        lbltext.Text = LangText("Status :")
        lblprefix.Text = LangText("Ready")
        Button_Save.Text = LangText("Save")
        Me.Text = LangText("Unlock combination")
    End Sub

    Private Sub RefreshCombine()
        dgv_Combine.Rows.Clear()

        If QuerySelectCommand.GetTable("*", "Device_GroupCombination", "ORDER BY Combine_ID ASC", DT_Combine, DT_CombineFlag) = True Then
            Dim strGroup As String

            ' At most ten combinations are shown. Exit Sub leaves after the tenth row is added.
            Dim shownCount As Integer = 0
            For Each row As DataRow In DT_Combine.Rows
                Dim row_add(6)

                ' Each character of Combine_Group is one group ID. For example, "12000" shows the
                ' names for Gz_ID 1 and 2, and the other columns are blank unless some row has
                ' Gz_ID 0.
                strGroup = CType(row("Combine_Group"), String)
                row_add(0) = row("Combine_ID")
                row_add(1) = row("Combine_Name")
                row_add(2) = GetGTZName(CType(Mid(strGroup, 1, 1), Integer))
                row_add(3) = GetGTZName(CType(Mid(strGroup, 2, 1), Integer))
                row_add(4) = GetGTZName(CType(Mid(strGroup, 3, 1), Integer))
                row_add(5) = GetGTZName(CType(Mid(strGroup, 4, 1), Integer))
                row_add(6) = GetGTZName(CType(Mid(strGroup, 5, 1), Integer))

                dgv_Combine.Rows.Add(row_add)

                shownCount += 1
                If shownCount = 10 Then Exit Sub
            Next


        End If
    End Sub

    ''' <summary>
    ''' Scans DT_Gz in ID order. If no Gz_ID matches, the result is an empty string.
    ''' </summary>
    Private Function GetGTZName(GTzid As Integer) As String
        Dim RetrunName As String = ""

        For Each row As DataRow In DT_Gz.Rows
            If CType(row("Gz_ID"), Integer) = GTzid Then
                RetrunName = row("Gz_Name")
                Exit For
            End If
        Next

        Return RetrunName
    End Function

    ''' <summary>
    ''' Returns 0 when nothing matches, including the blank choice. When names are duplicated, the
    ''' first row in Gz_ID order wins.
    ''' </summary>
    Private Function GetGTZID(GTzName As String) As Integer
        Dim RetrunId As Integer = 0

        For Each row As DataRow In DT_Gz.Rows
            ' Null and empty names are skipped so they never match or compare against DBNull.
            If IsDBNull(row("Gz_Name")) = True OrElse row("Gz_Name") = "" Then
                Continue For
            End If
            If row("Gz_Name") = GTzName Then
                RetrunId = CType(row("Gz_ID"), Integer)
                Exit For
            End If
        Next

        Return RetrunId
    End Function



    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        ' Every grid row is written back with its own ID and name, whether or not it was edited.
        For Each row As DataGridViewRow In dgv_Combine.Rows
            Dim row_up(4) As Integer

            'GroupCombine 
            row_up(0) = GetGTZID(CType(row.Cells("combine_G1").Value, String))
            row_up(1) = GetGTZID(CType(row.Cells("combine_G2").Value, String))
            row_up(2) = GetGTZID(CType(row.Cells("combine_G3").Value, String))
            row_up(3) = GetGTZID(CType(row.Cells("combine_G4").Value, String))
            row_up(4) = GetGTZID(CType(row.Cells("combine_G5").Value, String))
            QueryGroupCombine.Update(CType(row.Cells("combine_ID").Value, Integer),
                                     CType(row.Cells("combine_Name").Value, String),
                                     row_up)
        Next

        ' The log entry and message come after the loop, and the grid is then reloaded to show the
        ' stored values.
        QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Unlock combination"), LangTextID("Edit"))
        MessageBox.Show(LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        RefreshCombine()
    End Sub


End Class
