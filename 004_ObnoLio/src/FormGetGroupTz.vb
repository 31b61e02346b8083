''' <summary>
''' Shows group time zones in a grid, one row per group with its id, name and up to three time zone
''' names. On load it fills two tables from the database. RefreshGtz then walks the group rows
''' returned by FormGetUserTzGz.GetDtGz. For each row, VerifyGz looks for a matching entry in the
''' loaded group table, and GetTZName turns time zone ids into their names.
''' </summary>
Public Class FormGetGroupTz

    Private DT_Gtz As DataTable
    Private DT_GtzFlag As Boolean
    Private DT_tz As DataTable
    Private DT_tzFlag As Boolean

    Private Sub FormGetGroupTz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_GroupTimeZone", "ORDER BY Gz_ID ASC", DT_Gtz, DT_GtzFlag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_TimeZone", "ORDER BY Tz_ID ASC", DT_tz, DT_tzFlag)
        ' Runs only after both tables are loaded, because VerifyGz and GetTZName scan DT_Gtz and
        ' DT_tz.
        RefreshGtz()
        'lang
        Me.Gtz_id.HeaderText = Module_Language.LangText("Id")
        Me.Gtz_Name.HeaderText = Module_Language.LangText("Name")
        Me.Gtz_1.HeaderText = Module_Language.LangText("Time zone") + " 1"
        Me.Gtz_2.HeaderText = Module_Language.LangText("Time zone") + " 2"
        Me.Gtz_3.HeaderText = Module_Language.LangText("Time zone") + " 3"
        Me.Text = Module_Language.LangText("Group time zone")

    End Sub

    Private Sub RefreshGtz()
        dgv_Gtimezone.Rows.Clear()
        For Each dr As DataRow In FormGetUserTzGz.GetDtGz.Rows
            Dim ObjArr(4) As Object
            Dim strSplit() As String
            If VerifyGz(dr.Item("Gz_ID"), dr.Item("Gz_ValueStr"), ObjArr) Then
                dgv_Gtimezone.Rows.Add(ObjArr)
            Else
                ' With no matching stored group, the row is built from Gz_ValueStr with an empty
                ' name, and each empty part becomes 0, so "1::3" gives ids 1, 0 and 3.
                strSplit = Split(dr.Item("Gz_ValueStr").ToString, ":")
                For i = 0 To strSplit.Length - 1
                    If strSplit(i) = "" Then
                        strSplit(i) = 0
                    End If
                Next
                ObjArr(0) = dr.Item("Gz_id")
                ObjArr(1) = ""
                ObjArr(2) = GetTZName(strSplit(0))
                ObjArr(3) = GetTZName(strSplit(1))
                ObjArr(4) = GetTZName(strSplit(2))
                dgv_Gtimezone.Rows.Add(ObjArr)
            End If
        Next
    End Sub
    Private Function GetTZName(ByVal Tzid As Integer) As String
        ' If no Tz_ID matches, the id itself is shown as text, so id 7 with no such row displays
        ' "7".
        GetTZName = Tzid
        For Each Dr As DataRow In DT_tz.Rows
            If CInt(Dr.Item("Tz_ID")) = Tzid Then 'Gz = group time zones  Tz = time zones
                GetTZName = Dr.Item("Tz_Name")
                Exit For
            End If
        Next
    End Function

    Private Function VerifyGz(ByVal gid As Integer, ByVal gstr As String, ByRef ObjArr() As Object) As Boolean
        VerifyGz = False
        For Each Dr As DataRow In DT_Gtz.Rows
            ' A match needs both the same id and a Gz_TzStr equal to the given string, and only
            ' the first match fills ObjArr.
            If Dr.Item("Gz_ID") = gid And Dr.Item("Gz_TzStr") = gstr Then
                VerifyGz = True
                Dim strSplit() As String
                strSplit = Split(Dr.Item("Gz_TzStr").ToString, ":")
                ObjArr(0) = Dr.Item("Gz_id")
                ObjArr(1) = Dr.Item("Gz_Name")
                ObjArr(2) = GetTZName(strSplit(0))
                ObjArr(3) = GetTZName(strSplit(1))
                ObjArr(4) = GetTZName(strSplit(2))
                Exit For
            End If
        Next
    End Function

End Class
