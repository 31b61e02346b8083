Imports ObnoLio.Module_Login
Imports ObnoLio.SytaToDatabase.QueryDeleteCommand
Imports ObnoLio.SytaToDatabase.QueryInsertCommand
Imports ObnoLio.SytaToDatabase.QuerySelectCommand
Imports ObnoLio.SytaToDatabase.SysquerySelectCommand

Namespace SytaToDatabase
    ''' <summary>
    ''' Insert, update and delete for departments and groups over the shared AllConnection. Each
    ''' function checks ClsAllConnection first and returns False or 0 without running any SQL when
    ''' it is not set.
    ''' </summary>
    Partial Public Class QueryAllDepartment

        ' #############################################################################
        ' ## Department
        ' #############################################################################
#Region "Department Info"
        ' Delete Department Info
        Public Shared Function DeleteDepartment(ByVal ID As Integer) As Boolean
            ' Returns True only when the delete reports at least one removed row. An ID with no
            ' row and a missing connection both give False.
            Dim Affect As Integer = 0

            ' Check Connection
            If ClsAllConnection = True Then
                ' Only this Depart_ID is passed. The department screen deletes each sub-department
                ' with its own call.
                Affect = DeleteSingleField("ALL_Department", "Depart_ID", ID)
                ' DeleteDepartment turns the count from DeleteSingleField into a yes or no. For ID
                ' 12 with one matching row the count is 1 and the result is True. An ID that
                ' matches nothing leaves the count at 0 and gives False. A count above 1 also
                ' gives True, so the result does not say how many rows went.
                If Affect >= 1 Then
                    ' This is the only branch of DeleteDepartment that reports the delete as done.
                    ' Every other path returns False.
                    Return True
                Else
                    ' Any count below 1 lands here, including the 0 reported for an ID with no
                    ' row.
                    Return False
                End If
            Else
                ' This False for a missing connection is the same value as for a delete that
                ' removed nothing, so False alone does not say which of the two happened.
                Return False

            End If

        End Function

        ' Save Department
        Public Shared Function SaveAllDepartment(ByVal Company_ID As Integer, ByVal DepartmentName As String, ByVal Parent As Integer) As Integer
            ' Declared without a value, Affect starts at 0 as an Integer. Only ExecuteNonQuery in
            ' the connected branch changes it.
            Dim Affect As Integer

            ' Check Connection
            If ClsAllConnection = True Then

                ' SQL Command
                Dim SQLcommand As String = "INSERT INTO ALL_Department (Depart_Name, Company_ID, Depart_Parent) " & _
                                           "VALUES (@Depart_Name, @Company_ID, @Depart_parent)"

                ' Set Value Parameter
                Dim SqlAccessCmd As New OleDb.OleDbCommand(SQLcommand, AllConnection)
                ' OleDb binds these parameters by position, not by name, so the Add order must
                ' follow the placeholder order in the INSERT text. The names are only labels.
                ' Swapping the two Integer lines would store Company_ID as the parent and the
                ' parent as Company_ID.
                SqlAccessCmd.Parameters.Add("@Depart_Name", OleDb.OleDbType.VarWChar).Value = DepartmentName
                ' Company_ID is second in the column list, so it must be the second parameter. For
                ' Company_ID 3 and Parent 7 the row gets Company_ID 3 and Depart_Parent 7 only
                ' because of this order.
                SqlAccessCmd.Parameters.Add("@Company_ID", OleDb.OleDbType.Integer).Value = Company_ID
                ' Parent is written exactly as passed, with no lookup against ALL_Department here.
                ' A Parent of 0 is stored as 0, like any other integer.
                SqlAccessCmd.Parameters.Add("@Depart_parent", OleDb.OleDbType.Integer).Value = Parent

                ' The insert runs on the shared AllConnection, which this function neither opens
                ' nor closes. The connection must already be usable whenever ClsAllConnection is
                ' True. If the statement fails, the exception leaves the function before the
                ' parameters are cleared and before any value is returned.
                Affect = SqlAccessCmd.ExecuteNonQuery
                ' Empties the parameter collection of this local command once the insert has
                ' succeeded. The line is skipped when ExecuteNonQuery throws.
                SqlAccessCmd.Parameters.Clear()
            Else

                ' Nothing returned from a function typed Integer becomes 0. A missing connection
                ' therefore gives the same result as an insert that added no row.
                Return Nothing
            End If

            ' The value is the affected-row count, normally 1. It is not the Depart_ID the
            ' database assigns to the new row.
            Return Affect

        End Function

        ' Update Department Detail
        Public Shared Function UpdateDepartment(ByVal DepartmentName As String, ByVal Comp_ID As Integer, ByVal DepartParent As Integer, ByVal DepartId As Integer) As Boolean
            ' Name, company and parent are overwritten together, so a caller that only moves a
            ' department must still pass its current name. A parent of 0 puts the department
            ' directly under the given company, as a tree drop on a company node does.
            Dim Affect As Integer = 0

            ' Check Connection
            If ClsAllConnection = True Then

                ' SQL Command
                Dim SQLcommand As String = "UPDATE ALL_Department " & _
                                           "SET Depart_Name = @Depart_Name , Company_ID = @Company_ID, Depart_Parent = @Depart_parent " & _
                                           "WHERE Depart_ID = @Depart_ID"

                ' Set Value Parameter
                Dim SqlUpdateCmd As New OleDb.OleDbCommand(SQLcommand, AllConnection)
                ' Bound by position: the three SET values in order, then Depart_ID last to match
                ' the WHERE clause. Adding a parameter anywhere else shifts every later value into
                ' the wrong field.
                SqlUpdateCmd.Parameters.Add("@Depart_Name", OleDb.OleDbType.VarWChar).Value = DepartmentName
                ' Comp_ID fills the second SET placeholder. Passing a company other than the
                ' current one moves the department to that company in the same statement that
                ' renames it.
                SqlUpdateCmd.Parameters.Add("@Company_ID", OleDb.OleDbType.Integer).Value = Comp_ID
                ' With DepartParent 0 and Comp_ID 2, the row ends up directly under company 2.
                ' With DepartParent 5 it is stored under department 5. Nothing in this function
                ' compares that department's company with Comp_ID.
                SqlUpdateCmd.Parameters.Add("@Depart_parent", OleDb.OleDbType.Integer).Value = DepartParent
                ' DepartId is the fourth and last parameter, so it binds to the only placeholder
                ' in the WHERE clause.
                SqlUpdateCmd.Parameters.Add("@Depart_ID", OleDb.OleDbType.Integer).Value = DepartId

                ' A failing statement throws here. Nothing in this function catches it, so the
                ' caller receives the exception instead of False.
                Affect = SqlUpdateCmd.ExecuteNonQuery
                ' Runs only after a successful ExecuteNonQuery. The command is local, so nothing
                ' later in this function reads its parameters.
                SqlUpdateCmd.Parameters.Clear()

            Else
                ' No SQL is sent when the flag is not True, so the department row is left
                ' untouched. The caller gets the same False as for an unmatched ID.
                Return False
            End If

            ' An ID that matches no row gives 0 affected rows and so False. This is not an error.
            If Affect >= 1 Then
                ' For example, updating an existing DepartId 9 gives Affect 1 and therefore True.
                Return True
            Else
                ' Any count below 1 lands here.
                Return False
            End If
        End Function
#End Region

        ' #############################################################################
        ' ## Group
        ' #############################################################################
#Region "Group Info"
        ' Delete Group Info
        Public Shared Function DeleteGroups(ByVal ID As Integer) As Boolean
            ' Affect holds the count that DeleteSingleField returns for the ALL_Group table. Only
            ' the connected branch assigns it.
            Dim Affect As Integer = 0

            ' Check Connection
            If ClsAllConnection = True Then
                ' Same contract as DeleteDepartment: True only when at least one ALL_Group row was
                ' removed.
                Affect = DeleteSingleField("ALL_Group", "Grp_ID", ID)
                ' For Grp_ID 4 with one matching row the count is 1, which gives True. Counts
                ' above 1 also give True.
                If Affect >= 1 Then
                    ' This is the only branch of DeleteGroups that reports success.
                    Return True
                Else
                    ' Reached when DeleteSingleField reports fewer than one removed row.
                    Return False
                End If
            Else
                ' As in DeleteDepartment, a missing connection and a delete that removed nothing
                ' both return False, so the caller cannot tell them apart from the result.
                Return False
            End If


        End Function

        ' Save Group
        Public Shared Function SaveAllGroups(ByVal DepartmentID As Integer, ByVal GroupName As String, ByVal Day1_1 As String, ByVal Day1_2 As String, ByVal Day1_3 As String, ByVal Day2_1 As String, ByVal Day2_2 As String, ByVal Day2_3 As String, ByVal Day3_1 As String, ByVal Day3_2 As String, ByVal Day3_3 As String, ByVal Day4_1 As String, ByVal Day4_2 As String, ByVal Day4_3 As String, ByVal Day5_1 As String, ByVal Day5_2 As String, ByVal Day5_3 As String, ByVal Day6_1 As String, ByVal Day6_2 As String, ByVal Day6_3 As String, ByVal Day7_1 As String, ByVal Day7_2 As String, ByVal Day7_3 As String, ByVal Holiday1 As String, ByVal Holiday2 As String, ByVal Holiday3 As String, ByVal Holiday4 As String, ByVal Holiday5 As String, ByVal Holiday6 As String, ByVal Holiday7 As String, ByVal Holiday1_2 As String, ByVal Holiday2_2 As String, ByVal Holiday3_2 As String, ByVal Holiday4_2 As String, ByVal Holiday5_2 As String, ByVal Holiday6_2 As String, ByVal Holiday7_2 As String) As Integer

            ' There are 37 values: the name, the department, three slots for each of days 1 to 7
            ' (21), then two sets of seven holiday values (14). Every slot except Depart_ID is
            ' bound as text.
            Dim Affect As Integer

            ' Check Connection
            If ClsAllConnection = True Then

                ' SQL Command
                Dim SQLcommand As String = "INSERT INTO ALL_Group " & _
                                           "(Grp_Name, " & _
                                           "Depart_ID, " & _
                                           "Grp_Day_1_1, " & _
                                           "Grp_Day_1_2, " & _
                                           "Grp_Day_1_3, " & _
                                           "Grp_Day_2_1, " & _
                                           "Grp_Day_2_2, " & _
                                           "Grp_Day_2_3, " & _
                                           "Grp_Day_3_1, " & _
                                           "Grp_Day_3_2, " & _
                                           "Grp_Day_3_3, " & _
                                           "Grp_Day_4_1, " & _
                                           "Grp_Day_4_2, " & _
                                           "Grp_Day_4_3, " & _
                                           "Grp_Day_5_1, " & _
                                           "Grp_Day_5_2, " & _
                                           "Grp_Day_5_3, " & _
                                           "Grp_Day_6_1, " & _
                                           "Grp_Day_6_2, " & _
                                           "Grp_Day_6_3, " & _
                                           "Grp_Day_7_1, " & _
                                           "Grp_Day_7_2, " & _
                                           "Grp_Day_7_3, " & _
                                           "Grp_Holiday_1, " & _
                                           "Grp_Holiday_2, " & _
                                           "Grp_Holiday_3, " & _
                                           "Grp_Holiday_4, " & _
                                           "Grp_Holiday_5, " & _
                                           "Grp_Holiday_6, " & _
                                           "Grp_Holiday_7, " & _
                                           "Grp_Holiday_1_2, " & _
                                           "Grp_Holiday_2_2, " & _
                                           "Grp_Holiday_3_2, " & _
                                           "Grp_Holiday_4_2, " & _
                                           "Grp_Holiday_5_2, " & _
                                           "Grp_Holiday_6_2, " & _
                                           "Grp_Holiday_7_2 " & _
                                           ") " & _
                                           "VALUES " & _
                                           "(@Grp_Name, " & _
                                           "@Depart_ID, " & _
                                           "@Grp_Day_1_1, " & _
                                           "@Grp_Day_1_2, " & _
                                           "@Grp_Day_1_3, " & _
                                           "@Grp_Day_2_1, " & _
                                           "@Grp_Day_2_2, " & _
                                           "@Grp_Day_2_3, " & _
                                           "@Grp_Day_3_1, " & _
                                           "@Grp_Day_3_2, " & _
                                           "@Grp_Day_3_3, " & _
                                           "@Grp_Day_4_1, " & _
                                           "@Grp_Day_4_2, " & _
                                           "@Grp_Day_4_3, " & _
                                           "@Grp_Day_5_1, " & _
                                           "@Grp_Day_5_2, " & _
                                           "@Grp_Day_5_3, " & _
                                           "@Grp_Day_6_1, " & _
                                           "@Grp_Day_6_2, " & _
                                           "@Grp_Day_6_3, " & _
                                           "@Grp_Day_7_1, " & _
                                           "@Grp_Day_7_2, " & _
                                           "@Grp_Day_7_3, " & _
                                           "@Grp_Holiday_1, " & _
                                           "@Grp_Holiday_2, " & _
                                           "@Grp_Holiday_3, " & _
                                           "@Grp_Holiday_4, " & _
                                           "@Grp_Holiday_5, " & _
                                           "@Grp_Holiday_6, " & _
                                           "@Grp_Holiday_7, " & _
                                           "@Grp_Holiday_1_2, " & _
                                           "@Grp_Holiday_2_2, " & _
                                           "@Grp_Holiday_3_2, " & _
                                           "@Grp_Holiday_4_2, " & _
                                           "@Grp_Holiday_5_2, " & _
                                           "@Grp_Holiday_6_2, " & _
                                           "@Grp_Holiday_7_2 " & _
                                           ")"

                ' Set Value Parameter
                Dim SqlAccessCmd As New OleDb.OleDbCommand(SQLcommand, AllConnection)
                ' The 37 parameters are matched to the column list by position, so this sequence
                ' must mirror the INSERT order exactly. A swapped pair of text values would land
                ' in each other's columns without any error.
                SqlAccessCmd.Parameters.Add("@Grp_Name", OleDb.OleDbType.VarWChar).Value = GroupName
                ' Depart_ID is position 2 and the only value in this insert bound as Integer.
                ' Every other slot is VarWChar.
                SqlAccessCmd.Parameters.Add("@Depart_ID", OleDb.OleDbType.Integer).Value = DepartmentID
                ' The day slots start at position 3. Day n slot k sits at position 2 + 3*(n-1) +
                ' k, so Day1_1 is 3, Day1_3 is 5 and Day7_3 is 23.
                SqlAccessCmd.Parameters.Add("@Grp_Day_1_1", OleDb.OleDbType.VarWChar).Value = Day1_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_1_2", OleDb.OleDbType.VarWChar).Value = Day1_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_1_3", OleDb.OleDbType.VarWChar).Value = Day1_3
                ' By the same rule Day2_1 is 2 + 3 + 1 = 6, the sixth column in the INSERT list.
                SqlAccessCmd.Parameters.Add("@Grp_Day_2_1", OleDb.OleDbType.VarWChar).Value = Day2_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_2_2", OleDb.OleDbType.VarWChar).Value = Day2_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_2_3", OleDb.OleDbType.VarWChar).Value = Day2_3
                ' Check of the rule: Day3_1 is 2 + 6 + 1 = 9, which is the ninth column in the
                ' INSERT list, Grp_Day_3_1.
                SqlAccessCmd.Parameters.Add("@Grp_Day_3_1", OleDb.OleDbType.VarWChar).Value = Day3_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_3_2", OleDb.OleDbType.VarWChar).Value = Day3_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_3_3", OleDb.OleDbType.VarWChar).Value = Day3_3
                SqlAccessCmd.Parameters.Add("@Grp_Day_4_1", OleDb.OleDbType.VarWChar).Value = Day4_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_4_2", OleDb.OleDbType.VarWChar).Value = Day4_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_4_3", OleDb.OleDbType.VarWChar).Value = Day4_3
                ' Day5_1 is 2 + 12 + 1 = 15, matching Grp_Day_5_1 as the fifteenth column.
                SqlAccessCmd.Parameters.Add("@Grp_Day_5_1", OleDb.OleDbType.VarWChar).Value = Day5_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_5_2", OleDb.OleDbType.VarWChar).Value = Day5_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_5_3", OleDb.OleDbType.VarWChar).Value = Day5_3
                SqlAccessCmd.Parameters.Add("@Grp_Day_6_1", OleDb.OleDbType.VarWChar).Value = Day6_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_6_2", OleDb.OleDbType.VarWChar).Value = Day6_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_6_3", OleDb.OleDbType.VarWChar).Value = Day6_3
                ' Day7_1 is 2 + 18 + 1 = 21. The last day slot, Day7_3, closes the day block at
                ' 23.
                SqlAccessCmd.Parameters.Add("@Grp_Day_7_1", OleDb.OleDbType.VarWChar).Value = Day7_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_7_2", OleDb.OleDbType.VarWChar).Value = Day7_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_7_3", OleDb.OleDbType.VarWChar).Value = Day7_3
                ' The first holiday set starts right after Day7_3. Holiday k sits at position 23 +
                ' k, so Holiday1 is 24 and Holiday7 is 30.
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_1", OleDb.OleDbType.VarWChar).Value = Holiday1
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_2", OleDb.OleDbType.VarWChar).Value = Holiday2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_3", OleDb.OleDbType.VarWChar).Value = Holiday3
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_4", OleDb.OleDbType.VarWChar).Value = Holiday4
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_5", OleDb.OleDbType.VarWChar).Value = Holiday5
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_6", OleDb.OleDbType.VarWChar).Value = Holiday6
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_7", OleDb.OleDbType.VarWChar).Value = Holiday7
                ' The second holiday set follows at once. Holiday k_2 sits at position 30 + k, so
                ' Holiday1_2 is 31.
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_1_2", OleDb.OleDbType.VarWChar).Value = Holiday1_2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_2_2", OleDb.OleDbType.VarWChar).Value = Holiday2_2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_3_2", OleDb.OleDbType.VarWChar).Value = Holiday3_2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_4_2", OleDb.OleDbType.VarWChar).Value = Holiday4_2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_5_2", OleDb.OleDbType.VarWChar).Value = Holiday5_2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_6_2", OleDb.OleDbType.VarWChar).Value = Holiday6_2
                ' Holiday7_2 is position 37, the last placeholder. The collection now holds
                ' exactly as many parameters as the VALUES list has placeholders.
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_7_2", OleDb.OleDbType.VarWChar).Value = Holiday7_2

                ' As in the department insert, AllConnection is used as found and nothing here
                ' catches a failure. A rejected row reaches the caller as an exception rather than
                ' as a 0 count.
                Affect = SqlAccessCmd.ExecuteNonQuery
                ' Skipped if the insert throws. Otherwise it clears the 37 parameters of this
                ' local command.
                SqlAccessCmd.Parameters.Clear()
            Else

                ' As in SaveAllDepartment, Nothing becomes 0 for an Integer result.
                Return Nothing
            End If

            ' The affected-row count, not the new Grp_ID.
            Return Affect

        End Function

        ' Update Group
        Public Shared Function UpdateGroups(ByVal GroupsID As Integer, ByVal DepartmentID As Integer, ByVal GroupsName As String, ByVal Day1_1 As String, ByVal Day1_2 As String, ByVal Day1_3 As String, ByVal Day2_1 As String, ByVal Day2_2 As String, ByVal Day2_3 As String, ByVal Day3_1 As String, ByVal Day3_2 As String, ByVal Day3_3 As String, ByVal Day4_1 As String, ByVal Day4_2 As String, ByVal Day4_3 As String, ByVal Day5_1 As String, ByVal Day5_2 As String, ByVal Day5_3 As String, ByVal Day6_1 As String, ByVal Day6_2 As String, ByVal Day6_3 As String, ByVal Day7_1 As String, ByVal Day7_2 As String, ByVal Day7_3 As String, ByVal Holiday1 As String, ByVal Holiday2 As String, ByVal Holiday3 As String, ByVal Holiday4 As String, ByVal Holiday5 As String, ByVal Holiday6 As String, ByVal Holiday7 As String, ByVal Holiday1_2 As String, ByVal Holiday2_2 As String, ByVal Holiday3_2 As String, ByVal Holiday4_2 As String, ByVal Holiday5_2 As String, ByVal Holiday6_2 As String, ByVal Holiday7_2 As String) As Boolean
            ' Rewrites every column of the group, including Depart_ID. Callers must supply all
            ' current values even for a single change.
            Dim Affect As Integer = 0

            ' When the flag is not True, nothing below runs and the method returns False at once,
            ' leaving the group row as it was.
            If ClsAllConnection = True Then

                ' SQL Command
                Dim SQLcommand As String = "UPDATE ALL_Group " & _
                                           "SET " & _
                                           "Grp_Name = @Grp_Name, " & _
                                           "Depart_ID = @Depart_ID, " & _
                                           "Grp_Day_1_1 = @Grp_Day_1_1, " & _
                                           "Grp_Day_1_2 = @Grp_Day_1_2 , " & _
                                           "Grp_Day_1_3 = @Grp_Day_1_3 , " & _
                                           "Grp_Day_2_1 = @Grp_Day_2_1 , " & _
                                           "Grp_Day_2_2 = @Grp_Day_2_2 , " & _
                                           "Grp_Day_2_3 = @Grp_Day_2_3 , " & _
                                           "Grp_Day_3_1 = @Grp_Day_3_1 , " & _
                                           "Grp_Day_3_2 = @Grp_Day_3_2 , " & _
                                           "Grp_Day_3_3 = @Grp_Day_3_3 , " & _
                                           "Grp_Day_4_1 = @Grp_Day_4_1 , " & _
                                           "Grp_Day_4_2 = @Grp_Day_4_2 , " & _
                                           "Grp_Day_4_3 = @Grp_Day_4_3 , " & _
                                           "Grp_Day_5_1 = @Grp_Day_5_1 , " & _
                                           "Grp_Day_5_2 = @Grp_Day_5_2 , " & _
                                           "Grp_Day_5_3 = @Grp_Day_5_3 , " & _
                                           "Grp_Day_6_1 = @Grp_Day_6_1 , " & _
                                           "Grp_Day_6_2 = @Grp_Day_6_2 , " & _
                                           "Grp_Day_6_3 = @Grp_Day_6_3 , " & _
                                           "Grp_Day_7_1 = @Grp_Day_7_1 , " & _
                                           "Grp_Day_7_2 = @Grp_Day_7_2 , " & _
                                           "Grp_Day_7_3 = @Grp_Day_7_3 , " & _
                                           "Grp_Holiday_1 = @Grp_Holiday_1 , " & _
                                           "Grp_Holiday_2 = @Grp_Holiday_2 , " & _
                                           "Grp_Holiday_3 = @Grp_Holiday_3 , " & _
                                           "Grp_Holiday_4 = @Grp_Holiday_4 , " & _
                                           "Grp_Holiday_5 = @Grp_Holiday_5 , " & _
                                           "Grp_Holiday_6 = @Grp_Holiday_6 , " & _
                                           "Grp_Holiday_7 = @Grp_Holiday_7 ,  " & _
                                           "Grp_Holiday_1_2 = @Grp_Holiday_1_2 , " & _
                                           "Grp_Holiday_2_2 = @Grp_Holiday_2_2 , " & _
                                           "Grp_Holiday_3_2 = @Grp_Holiday_3_2 , " & _
                                           "Grp_Holiday_4_2 = @Grp_Holiday_4_2 , " & _
                                           "Grp_Holiday_5_2 = @Grp_Holiday_5_2 , " & _
                                           "Grp_Holiday_6_2 = @Grp_Holiday_6_2 , " & _
                                           "Grp_Holiday_7_2 = @Grp_Holiday_7_2  " & _
                                           "WHERE Grp_ID = @Grp_ID"


                ' Set Value Parameter
                Dim SqlAccessCmd As New OleDb.OleDbCommand(SQLcommand, AllConnection)

                ' The same positional rule as the insert applies. The order here follows the SET
                ' list, and the names play no part in matching.
                SqlAccessCmd.Parameters.Add("@Grp_Name", OleDb.OleDbType.VarWChar).Value = GroupsName
                ' Depart_ID is rewritten along with the name. Passing a different DepartmentID
                ' moves the group to that department in the same statement.
                SqlAccessCmd.Parameters.Add("@Depart_ID", OleDb.OleDbType.Integer).Value = DepartmentID
                ' The positions follow the insert layout: Day n slot k sits at 2 + 3*(n-1) + k, so
                ' Day1_1 is 3.
                SqlAccessCmd.Parameters.Add("@Grp_Day_1_1", OleDb.OleDbType.VarWChar).Value = Day1_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_1_2", OleDb.OleDbType.VarWChar).Value = Day1_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_1_3", OleDb.OleDbType.VarWChar).Value = Day1_3
                SqlAccessCmd.Parameters.Add("@Grp_Day_2_1", OleDb.OleDbType.VarWChar).Value = Day2_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_2_2", OleDb.OleDbType.VarWChar).Value = Day2_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_2_3", OleDb.OleDbType.VarWChar).Value = Day2_3
                ' Day3_1 again lands at position 9, the ninth SET assignment, Grp_Day_3_1.
                SqlAccessCmd.Parameters.Add("@Grp_Day_3_1", OleDb.OleDbType.VarWChar).Value = Day3_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_3_2", OleDb.OleDbType.VarWChar).Value = Day3_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_3_3", OleDb.OleDbType.VarWChar).Value = Day3_3
                SqlAccessCmd.Parameters.Add("@Grp_Day_4_1", OleDb.OleDbType.VarWChar).Value = Day4_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_4_2", OleDb.OleDbType.VarWChar).Value = Day4_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_4_3", OleDb.OleDbType.VarWChar).Value = Day4_3
                ' Day5_1 is position 15, the fifteenth assignment in the SET list.
                SqlAccessCmd.Parameters.Add("@Grp_Day_5_1", OleDb.OleDbType.VarWChar).Value = Day5_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_5_2", OleDb.OleDbType.VarWChar).Value = Day5_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_5_3", OleDb.OleDbType.VarWChar).Value = Day5_3
                SqlAccessCmd.Parameters.Add("@Grp_Day_6_1", OleDb.OleDbType.VarWChar).Value = Day6_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_6_2", OleDb.OleDbType.VarWChar).Value = Day6_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_6_3", OleDb.OleDbType.VarWChar).Value = Day6_3
                SqlAccessCmd.Parameters.Add("@Grp_Day_7_1", OleDb.OleDbType.VarWChar).Value = Day7_1
                SqlAccessCmd.Parameters.Add("@Grp_Day_7_2", OleDb.OleDbType.VarWChar).Value = Day7_2
                SqlAccessCmd.Parameters.Add("@Grp_Day_7_3", OleDb.OleDbType.VarWChar).Value = Day7_3
                ' Holiday1 through Holiday7 take positions 24 to 30 here too, directly after
                ' Day7_3 at 23.
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_1", OleDb.OleDbType.VarWChar).Value = Holiday1
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_2", OleDb.OleDbType.VarWChar).Value = Holiday2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_3", OleDb.OleDbType.VarWChar).Value = Holiday3
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_4", OleDb.OleDbType.VarWChar).Value = Holiday4
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_5", OleDb.OleDbType.VarWChar).Value = Holiday5
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_6", OleDb.OleDbType.VarWChar).Value = Holiday6
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_7", OleDb.OleDbType.VarWChar).Value = Holiday7
                ' Holiday1_2 through Holiday7_2 take positions 31 to 37, the last SET assignments
                ' before WHERE.
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_1_2", OleDb.OleDbType.VarWChar).Value = Holiday1_2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_2_2", OleDb.OleDbType.VarWChar).Value = Holiday2_2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_3_2", OleDb.OleDbType.VarWChar).Value = Holiday3_2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_4_2", OleDb.OleDbType.VarWChar).Value = Holiday4_2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_5_2", OleDb.OleDbType.VarWChar).Value = Holiday5_2
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_6_2", OleDb.OleDbType.VarWChar).Value = Holiday6_2
                ' After this line, 37 parameters are bound, one for each SET assignment. The key
                ' added next becomes the 38th.
                SqlAccessCmd.Parameters.Add("@Grp_Holiday_7_2", OleDb.OleDbType.VarWChar).Value = Holiday7_2
                ' Grp_ID comes last because the WHERE placeholder follows all SET placeholders.
                ' Added earlier, it would bind to Grp_Name, and every value after it would shift
                ' by one column.
                SqlAccessCmd.Parameters.Add("@Grp_ID", OleDb.OleDbType.Integer).Value = GroupsID

                ' The update executes on the shared AllConnection without opening or closing it. A
                ' failing UPDATE throws out of the method, so the Affect test below is not reached
                ' in that case.
                Affect = SqlAccessCmd.ExecuteNonQuery
                ' Reached only after a successful update. It clears all 38 parameters of this
                ' local command.
                SqlAccessCmd.Parameters.Clear()
            Else
                ' Returned when the connection flag is not True. No SQL runs and the group keeps
                ' its stored values.
                Return False
            End If

            ' Zero affected rows, as for an unknown Grp_ID, gives False.
            If Affect >= 1 Then
                ' A count of 1 or more from the UPDATE gives True.
                Return True
            Else
                ' Any count below 1 lands here, as for an unknown Grp_ID.
                Return False
            End If
        End Function
#End Region

    End Class
End Namespace
