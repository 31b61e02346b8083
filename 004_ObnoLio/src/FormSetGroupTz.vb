Imports ObnoLio.SytaToDatabase
Public Class FormSetGroupTz
    ''' <summary>
    ''' Group time zone rows from Device_GroupTimeZone, reloaded by RefreshGtz; the paired flag is
    ''' passed to GetTable along with it.
    ''' </summary>
    Dim DT_Gtz As DataTable
    Dim DT_GtzFlag As Boolean
    ''' <summary>
    ''' Time zone rows from Device_TimeZone; GetTZName and GetTZID both search this table, so it
    ''' must be loaded before the grid is filled or saved.
    ''' </summary>
    Dim DT_tz As DataTable
    Dim DT_tzFlag As Boolean

    Private Sub FormSetGroupTz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is filled only when the time zone table was read, so DT_tz is ready before
        ' RefreshGtz turns ids into names.
        If (QuerySelectCommand.GetTable("*", "Device_TimeZone", "ORDER BY Tz_ID ASC", DT_tz, DT_tzFlag)) Then
            Dim count As Integer = 0

            Gtz_1.Items.Clear()
            Gtz_2.Items.Clear()
            Gtz_3.Items.Clear()
            ' A leading empty item lets a cell show no time zone; GetTZName returns "" for an
            ' unmatched id, which matches this item.
            Gtz_1.Items.Add("")
            Gtz_2.Items.Add("")
            Gtz_3.Items.Add("")
            For Each rdr As DataRow In DT_tz.Rows
                count += 1
                Gtz_1.Items.Add(rdr("Tz_Name"))
                Gtz_2.Items.Add(rdr("Tz_Name"))
                Gtz_3.Items.Add(rdr("Tz_Name"))
                ' The count is checked after each add, so each column offers at most 51 names.
                If count > 50 Then
                    Exit For
                End If
            Next
            RefreshGtz()
        End If
        Button_ViewTz.Text = LangText("Time zone")
        Button_Cancel.Text = LangText("Cancel")
        Button_Save.Text = LangText("Save")

        Gtz_id.HeaderText = LangText("Id")
        Gtz_Name.HeaderText = LangText("Name")
        Gtz_1.HeaderText = LangText("Time zone") + " 1"
        Gtz_2.HeaderText = LangText("Time zone") + " 2"
        Gtz_3.HeaderText = LangText("Time zone") + " 3"

        Me.Text = LangText("Group time zone")
    End Sub
    Private Sub RefreshGtz()
        dgv_Gtimezone.Rows.Clear()
        Dim count As Integer = 0
        If (QuerySelectCommand.GetTable("*", "Device_GroupTimeZone", "ORDER BY Gz_ID ASC", DT_Gtz, DT_GtzFlag)) Then
            For Each rdr As DataRow In DT_Gtz.Rows
                Dim temp() As String
                ' Gz_TzStr holds three time zone ids separated by colons; for example "2:0:5"
                ' gives the names for ids 2, 0 and 5, and 0 shows as the empty item unless a Tz_ID
                ' of 0 exists.
                temp = Split(rdr("Gz_TzStr").ToString, ":")
                dgv_Gtimezone.Rows.Add(rdr("Gz_id"), rdr("Gz_Name"), GetTZName(temp(0)), GetTZName(temp(1)), GetTZName(temp(2)))
                count += 1
                ' The check follows the add, so at most six groups are shown before Exit Sub ends
                ' the loop.
                If count > 5 Then
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Searches DT_tz in order and returns "" when no row has the id.
    ''' </summary>
    Private Function GetTZName(ByVal Tzid As Integer) As String
        GetTZName = ""
        For Each rdr As DataRow In DT_tz.Rows
            If CInt(rdr("Tz_ID")) = Tzid Then
                GetTZName = rdr("Tz_Name")
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Works in reverse to GetTZName; a blank or unmatched name gives 0, and that 0 is what
    ''' Button_Save sends for that slot.
    ''' </summary>
    Private Function GetTZID(ByVal TzName As String) As Integer
        GetTZID = 0
        For Each rdr As DataRow In DT_tz.Rows
            If rdr("Tz_Name") = TzName Then
                GetTZID = rdr("Tz_ID")
                Exit For
            End If
        Next
    End Function
    Private Sub Button_ViewTz_Click(sender As Object, e As EventArgs) Handles Button_ViewTz.Click
        FormSetTimeZone.ShowDialog()
    End Sub
    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub

    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        For Each Rowdgv As DataGridViewRow In dgv_Gtimezone.Rows
            Dim PassTemp(2) As Integer
            ' The three names selected in a row are turned back into ids in column order, forming
            ' the array passed to QueryGroupTimeZone.Update.
            PassTemp(0) = GetTZID(Rowdgv.Cells("Gtz_1").Value)
            PassTemp(1) = GetTZID(Rowdgv.Cells("Gtz_2").Value)
            PassTemp(2) = GetTZID(Rowdgv.Cells("Gtz_3").Value)
            QueryGroupTimeZone.Update(Rowdgv.Cells("Gtz_ID").Value, Rowdgv.Cells("Gtz_Name").Value, PassTemp)
        Next
        MessageBox.Show(LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Reloads the grid from Device_GroupTimeZone after the updates.
        RefreshGtz()
    End Sub

End Class
