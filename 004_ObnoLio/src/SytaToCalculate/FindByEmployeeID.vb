' Finds the schedule row for one employee on one date. An exact-date row in the variable work
' table takes precedence. Otherwise the first fixed row whose date range covers the day supplies a
' work ID, and that work's week table rows are cycled by weeks elapsed. Returns Nothing when
' nothing matches.
Imports System.Data.OleDb
Namespace SytaToCalculate
Public Class FindByEmployeeID

    Public Shared Function FindDayRow(ByVal EmpID As Integer, ByVal FindDay As Date, _
                                ByVal DT_WorkTableFix As DataTable, ByVal DT_WorkTableVar As DataTable) As DataRow
        Dim DT_Work_Table_Row As DataRow = Nothing
        Dim WorkID As Integer = 0
        Dim There_Is_Row As Boolean
        Dim DT_Week_Table As DataTable = Nothing
        Dim RowsCount As Integer

        'If There Is In Work Variable Table
        For Each Row As DataRow In DT_WorkTableVar.Rows
            If CInt(Row.Item("EmpWork_EmpID")) = EmpID AndAlso FindDay = CDate(Row.Item("EmpWork_DateChange")) Then
                DT_Work_Table_Row = Row
                GoTo FindDayRow
            End If
        Next

        'If There In Work Fix Table
        For Each Row As DataRow In DT_WorkTableFix.Rows
            If Row.Item("EmpWork_EmpID") = EmpID AndAlso (FindDay >= CDate(Row.Item("EmpWork_DateBegin")) And _
                                                         FindDay <= CDate(Row.Item("EmpWork_DateEnd"))) Then
                WorkID = Row.Item("EmpWork_WorkID")

                'Getting Row From Week Table
                'If We Get Row
                If SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_WeekTable", _
                                                "WHERE Work_ID = " & WorkID & " ORDER BY Week_ID ASC", _
                                                DT_Week_Table, There_Is_Row) Then
                    RowsCount = DT_Week_Table.Rows.Count
                    If There_Is_Row AndAlso RowsCount > 0 Then
                        ' Rows are ordered by Week_ID and repeat as a cycle: five week boundaries
                        ' since the begin date with two rows gives 5 Mod 2 = 1, the second row.
                        DT_Work_Table_Row = DT_Week_Table.Rows(CInt(DateDiff(DateInterval.WeekOfYear, CDate(Row.Item("EmpWork_DateBegin")), FindDay, FirstDayOfWeek.Monday) Mod RowsCount))
                    End If
                End If
                ' The first covering fixed row ends the search even when no week row was found.
                GoTo FindDayRow
            End If
        Next

FindDayRow:
        Return DT_Work_Table_Row
    End Function

End Class
End Namespace
