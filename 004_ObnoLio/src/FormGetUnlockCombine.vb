''' <summary>
''' Shows a grid of unlock combinations, each made of up to five group time zones. On load it reads
''' the group time zones and the saved combinations from the database, then builds one grid row for
''' each row of FormGetUserTzGz.GetDtCmTz. A row whose ID and group string match a saved combination
''' takes that combination's name. Any other row shows its ID with an empty name. Each group digit
''' is turned into a group time zone name through DT_Gz.
''' </summary>
Public Class FormGetUnlockCombine

    Private DT_Combine As DataTable
    Private DT_CombineFlag As Boolean
    Private DT_Gz As DataTable
    Private DT_GzFlag As Boolean
    Private Sub FormGetUnlockCombine_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Both tables must be filled before RefreshCombine runs, since it reads DT_Combine for
        ' names and DT_Gz for group names.
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_GroupTimeZone", "ORDER BY Gz_ID ASC", DT_Gz, DT_GzFlag)
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_GroupCombination", "ORDER BY Combine_ID ASC", DT_Combine, DT_CombineFlag)
        RefreshCombine()
        combine_ID.HeaderText = LangText("Id")
        combine_Name.HeaderText = LangText("Name")
        combine_G1.HeaderText = LangText("Group") & " 1"
        combine_G2.HeaderText = LangText("Group") & " 2"
        combine_G3.HeaderText = LangText("Group") & " 3"
        combine_G4.HeaderText = LangText("Group") & " 4"
        combine_G5.HeaderText = LangText("Group") & " 5"
        lbltext.Text = LangText("Status :")
        lblprefix.Text = LangText("Ready")
        Me.Text = LangText("Unlock combination")

    End Sub
    Private Sub RefreshCombine()
        Dim DataRowin As DataRow
        Dim DataRowout As DataRow

        dgv_Combine.Rows.Clear()
        For Each DataRowout In FormGetUserTzGz.GetDtCmTz.Rows
            Dim CombineFlagCheck As Boolean = False
            Dim tzgz(6) As Object
            Dim gz(4) As String
            '----------------------------
            For Each DataRowin In DT_Combine.Rows
                ' A saved combination is used only when both the ID and the full group string are
                ' equal. The same ID with different groups falls through to the unnamed row.
                If DataRowout("CmTz_ID") = DataRowin("Combine_ID") AndAlso DataRowout("CmTz_ValueStr") = DataRowin("Combine_Group") Then
                    CombineFlagCheck = True
                    ' Each character of the group string is one group ID. For example, "12003"
                    ' gives groups 1, 2, 0, 0 and 3, which show as two names, two blanks and a
                    ' third name.
                    gz(0) = Mid(DataRowin("Combine_Group").ToString, 1, 1)
                    gz(1) = Mid(DataRowin("Combine_Group").ToString, 2, 1)
                    gz(2) = Mid(DataRowin("Combine_Group").ToString, 3, 1)
                    gz(3) = Mid(DataRowin("Combine_Group").ToString, 4, 1)
                    gz(4) = Mid(DataRowin("Combine_Group").ToString, 5, 1)
                    tzgz(0) = DataRowin("Combine_ID")
                    tzgz(1) = DataRowin("Combine_Name")
                    tzgz(2) = GetGTZName(gz(0))
                    tzgz(3) = GetGTZName(gz(1))
                    tzgz(4) = GetGTZName(gz(2))
                    tzgz(5) = GetGTZName(gz(3))
                    tzgz(6) = GetGTZName(gz(4))
                    dgv_Combine.Rows.Add(tzgz)
                End If
                ' Stopping at the first match, together with Continue For below, keeps one grid
                ' row per CmTz row.
                If CombineFlagCheck Then Exit For
            Next
            If CombineFlagCheck Then Continue For
            gz(0) = Mid(DataRowout("CmTz_ValueStr").ToString, 1, 1)
            gz(1) = Mid(DataRowout("CmTz_ValueStr").ToString, 2, 1)
            gz(2) = Mid(DataRowout("CmTz_ValueStr").ToString, 3, 1)
            gz(3) = Mid(DataRowout("CmTz_ValueStr").ToString, 4, 1)
            gz(4) = Mid(DataRowout("CmTz_ValueStr").ToString, 5, 1)
            tzgz(0) = DataRowout("CmTz_ID")
            tzgz(1) = ""
            tzgz(2) = GetGTZName(gz(0))
            tzgz(3) = GetGTZName(gz(1))
            tzgz(4) = GetGTZName(gz(2))
            tzgz(5) = GetGTZName(gz(3))
            tzgz(6) = GetGTZName(gz(4))
            dgv_Combine.Rows.Add(tzgz)
        Next

    End Sub
    ''' <summary>
    ''' ID 0 yields an empty cell. An ID missing from DT_Gz yields the number itself as text.
    ''' Otherwise the first matching Gz_Name is returned.
    ''' </summary>
    Private Function GetGTZName(GTzid As Integer) As String
        Dim DataRowin As DataRow
        GetGTZName = ""

        If GTzid <> 0 Then
            GetGTZName = GTzid

            For Each DataRowin In DT_Gz.Rows()
                If CInt(DataRowin("Gz_ID")) = GTzid Then
                    GetGTZName = DataRowin("Gz_Name")
                    Exit For
                End If
            Next
        End If

    End Function
End Class
