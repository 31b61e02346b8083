' Reads the schema version stored in the App_SoftSetting row named Database_Version and, when it
' is below the target held in DatabaseLastVersion, upgrades the database one step at a time. Each
' step is guarded by an exact version value and ends by writing the next number back as "db" plus
' the number. A successful step therefore falls straight into the next one, so one call can walk
' an old database through every later step. A step that throws shows an error message and leaves
' the version where it was, so no later step runs until the next call resumes from the stored
' value. ColumnExists reads the OLE DB column schema so that one step can skip changes that are
' already present.
Imports ObnoLio.SytaToDatabase
Imports System.Data
Imports System.Data.OleDb

Module Module_VerifyDB
    Function VerifyDatabaseVersion() As Boolean
        Try


            Dim tmpTable As DataTable = Nothing
            ' This is the version the chain of steps ends at. Each step below checks for one exact
            ' value from 2 to 12 and raises it by one, so this target is reached only if a step
            ' exists for every number between the stored version and it.
            Const DatabaseLastVersion As Integer = 13
            Dim DatabaseVersion As Integer
            Dim noRows As Boolean
            ' If GetTable returns False or sets noRows, no branch returns, so the function ends
            ' with its default result of False.
            If QuerySelectCommand.GetTable("*", "App_SoftSetting", "WHERE Cf_Name='Database_Version'", tmpTable, noRows) Then
                If noRows = False Then
                    Dim strTmp As String = ""
                    DatabaseVersion = 0
                    ' Drops the first two characters of the stored text, which matches the "db" &
                    ' number form each step writes back. For example, "db7" gives "7" and "db12"
                    ' gives "12".
                    strTmp = Mid(tmpTable.Rows(0)("Cf_Value1"), 3)
                    ' Text that is not numeric after the prefix skips every step and goes to the
                    ' Else branch below, which shows the update error and returns False.
                    If IsNumeric(strTmp) Then
                        DatabaseVersion = CInt(strTmp)
                        ' When the stored version equals the target, neither this branch nor the
                        ' ElseIf runs, and the function returns True without changing anything.
                        If DatabaseLastVersion > DatabaseVersion Then
                            ' The steps are separate Ifs, not ElseIfs, and each one reads the
                            ' DatabaseVersion left by the step before it. Starting at 5, for
                            ' example, the steps for 5, 6, 7 and so on up to 12 all run in this
                            ' one call. A stored version of 0 or 1 matches no step, so nothing is
                            ' changed and True is still returned.
                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 2 Then
                                Try
                                    Dim CommandString As String
                                    ' The Using block disposes the connection even if
                                    ' ExecuteNonQuery throws. This single ALTER adds both columns.
                                    Using AddConnectionOle As New OleDbConnection(App_strConnection)
                                    Dim cmdOle As New OleDbCommand("ALTER TABLE ATT_InOut ADD Emp_Admin Int NOT NULL DEFAULT 0,Emp_AdminEvent Text(255)", AddConnectionOle)
                                    AddConnectionOle.Open()
                                    cmdOle.ExecuteNonQuery()
                                    AddConnectionOle.Close()
                                    End Using

                                    ' Resets both new columns for every row with a positive AttID.
                                    CommandString = "UPDATE ATT_INOUT SET Emp_Admin=@Emp_Admin,Emp_AdminEvent=@Emp_AdminEvent"
                                    CommandString &= " WHERE AttID > 0"
                                    ' The connection is created inline here and is disposed by the
                                    ' Using on cmdOle2.Connection below.
                                    Dim cmdOle2 As New OleDbCommand(CommandString, New OleDbConnection(App_strConnection))
                                    ' OleDbCommand binds parameters by position, not by name. The
                                    ' order of these two Add calls must therefore match the order
                                    ' of the @ placeholders in CommandString.
                                    cmdOle2.Parameters.Add("@Emp_Admin", OleDbType.Integer).Value = 0
                                    cmdOle2.Parameters.Add("@Emp_AdminEvent", OleDbType.Char).Value = ""
                                    Using cmdOle2.Connection
                                    cmdOle2.Connection.Open()
                                    cmdOle2.ExecuteNonQuery()
                                    cmdOle2.Connection.Close()
                                    End Using
                                    cmdOle2 = Nothing

                                    DatabaseVersion = 3
                                    ' The new version is saved before the header rows are added.
                                    ' If AddHeaderShift then throws, the catch shows the error,
                                    ' but DatabaseVersion is already 3, so the next step still
                                    ' runs and these header rows are not retried on a later call.
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)

                                    SytaToDatabase.QueryHeaderColumn.AddHeaderShift("ATT_Header_AttLog", "Administrator", 100, "Text", "16", "IO_Admin", "Text", "")
                                    SytaToDatabase.QueryHeaderColumn.AddHeaderShift("ATT_Header_AttLog", "Event", 200, "Text", "16", "IO_AdminEvent", "Text", "")
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 3 Then
                                Try
                                    Using AddConnectionOle As New OleDbConnection(App_strConnection)
                                    Dim cmdOle As New OleDbCommand("ALTER TABLE ALL_Employee ADD Emp_TimeRule Text(255)", AddConnectionOle)
                                    AddConnectionOle.Open()
                                    cmdOle.ExecuteNonQuery()
                                    AddConnectionOle.Close()
                                    End Using

                                    Using AddConnectionOle2 As New OleDbConnection(App_strConnection)
                                    Dim cmdOle2 As New OleDbCommand("ALTER TABLE ALL_ExportOption ADD COLUMN Export_DosType BIT", AddConnectionOle2)
                                    AddConnectionOle2.Open()
                                    cmdOle2.ExecuteNonQuery()
                                    AddConnectionOle2.Close()
                                    End Using

                                    Using AddConnectionOle3 As New OleDbConnection(App_strConnection)
                                    ' The old TimeRule_UpDownSplit must be dropped here before the
                                    ' next ALTER adds a column with the same name as a Double.
                                    Dim cmdOle3 As New OleDbCommand("ALTER TABLE ATT_TimeRule DROP TimeRule_UpDownSplit,TimeRule_Start,TimeRule_Stop,TimeRule_Count", AddConnectionOle3)
                                    AddConnectionOle3.Open()
                                    cmdOle3.ExecuteNonQuery()
                                    AddConnectionOle3.Close()
                                    End Using

                                    Using AddConnectionOle4 As New OleDbConnection(App_strConnection)
                                    Dim cmdOle4 As New OleDbCommand("ALTER TABLE ATT_TimeRule ADD TimeRule_DivideValue Double NOT NULL DEFAULT 0,TimeRule_UpDownSplit Double NOT NULL DEFAULT 0", AddConnectionOle4)
                                    AddConnectionOle4.Open()
                                    cmdOle4.ExecuteNonQuery()
                                    AddConnectionOle4.Close()
                                    End Using

                                    ' Every existing time rule row is deleted after the
                                    ' ATT_TimeRule columns are reshaped and before
                                    ' ATT_TimeRuleStep is created.
                                    SytaToDatabase.QueryTimeRule.DeleteAll()

                                    Using AddConnectionOle5 As New OleDbConnection(App_strConnection)
                                    ' Creates a table keyed by an identity column Tr_id. Each row
                                    ' holds a start, stop and count value, linked to a rule
                                    ' through Tr_RuleID.
                                    Dim cmdOle5 As New OleDbCommand("CREATE TABLE ATT_TimeRuleStep ( Tr_id int identity ,Tr_RuleID int NOT NULL DEFAULT 0,Tr_Start double NOT NULL DEFAULT 0,Tr_Stop double NOT NULL DEFAULT 0,Tr_Count double NOT NULL DEFAULT 0,CONSTRAINT [pk_Tr_id] PRIMARY KEY (Tr_id)) ", AddConnectionOle5)
                                    AddConnectionOle5.Open()
                                    cmdOle5.ExecuteNonQuery()
                                    AddConnectionOle5.Close()
                                    End Using

                                    ' Sets the format "HH:mm" on the ATT_Header_ShiftDaily entries
                                    ' at the numbered positions listed below. The next block does
                                    ' the same for ATT_Header_ShiftSum.
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftDaily", 4, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftDaily", 5, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftDaily", 14, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftDaily", 15, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftDaily", 16, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftDaily", 17, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftDaily", 18, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftDaily", 19, "HH:mm")

                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftSum", 3, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftSum", 4, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftSum", 13, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftSum", 14, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftSum", 15, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftSum", 16, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftSum", 17, "HH:mm")
                                    SytaToDatabase.QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftSum", 18, "HH:mm")

                                    DatabaseVersion = 4
                                    ' The version moves to 4 only after all the ALTERs, the
                                    ' DeleteAll, the CREATE TABLE and the header updates have
                                    ' succeeded. A failure anywhere in this step leaves the stored
                                    ' version at 3.
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 4 Then
                                Try
                                    ' The ColumnExists checks let this step run whatever state
                                    ' ATT_InOut is in. Emp_AdminText is dropped only if it is
                                    ' present.
                                    If ColumnExists("ATT_InOut", "Emp_AdminText") Then
                                    Using AddConnectionOle As New OleDbConnection(App_strConnection)
                                    Dim cmdOle As New OleDbCommand("ALTER TABLE ATT_InOut DROP Emp_AdminText", AddConnectionOle)
                                    AddConnectionOle.Open()
                                    cmdOle.ExecuteNonQuery()
                                    AddConnectionOle.Close()
                                    End Using
                                    End If

                                    ' The step for version 2 already adds Emp_AdminEvent, so for
                                    ' databases that came through that step, this add is skipped.
                                    If Not ColumnExists("ATT_InOut", "Emp_AdminEvent") Then
                                    Using AddConnectionOle2 As New OleDbConnection(App_strConnection)
                                    Dim cmdOle2 As New OleDbCommand("ALTER TABLE ATT_InOut ADD Emp_AdminEvent Text(255)", AddConnectionOle2)
                                    AddConnectionOle2.Open()
                                    cmdOle2.ExecuteNonQuery()
                                    AddConnectionOle2.Close()
                                    End Using
                                    End If

                                    DatabaseVersion = 5
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 5 Then
                                Try
                                    ' Adds a Device_Ver column to Device_Series, then a
                                    ' HeaderShift_Unit column to each of the six header tables,
                                    ' each ALTER on its own connection.
                                    Using AddConnectionOle As New OleDbConnection(App_strConnection)
                                    Dim cmdOle As New OleDbCommand("ALTER TABLE Device_Series ADD Device_Ver Text(255)", AddConnectionOle)
                                    AddConnectionOle.Open()
                                    cmdOle.ExecuteNonQuery()
                                    AddConnectionOle.Close()
                                    End Using

                                    Using AddConnectionOle2 As New OleDbConnection(App_strConnection)
                                    Dim cmdOle2 As New OleDbCommand("ALTER TABLE ATT_Header_ShiftDaily ADD HeaderShift_Unit Text(50)", AddConnectionOle2)
                                    AddConnectionOle2.Open()
                                    cmdOle2.ExecuteNonQuery()
                                    AddConnectionOle2.Close()
                                    End Using

                                    Using AddConnectionOle3 As New OleDbConnection(App_strConnection)
                                    Dim cmdOle3 As New OleDbCommand("ALTER TABLE ATT_Header_ShiftSum ADD HeaderShift_Unit Text(50)", AddConnectionOle3)
                                    AddConnectionOle3.Open()
                                    cmdOle3.ExecuteNonQuery()
                                    AddConnectionOle3.Close()
                                    End Using

                                    Using AddConnectionOle4 As New OleDbConnection(App_strConnection)
                                    Dim cmdOle4 As New OleDbCommand("ALTER TABLE ATT_Header_ShiftTable ADD HeaderShift_Unit Text(50)", AddConnectionOle4)
                                    AddConnectionOle4.Open()
                                    cmdOle4.ExecuteNonQuery()
                                    AddConnectionOle4.Close()
                                    End Using

                                    Using AddConnectionOle5 As New OleDbConnection(App_strConnection)
                                    Dim cmdOle5 As New OleDbCommand("ALTER TABLE ATT_Header_AttLog ADD HeaderShift_Unit Text(50)", AddConnectionOle5)
                                    AddConnectionOle5.Open()
                                    cmdOle5.ExecuteNonQuery()
                                    AddConnectionOle5.Close()
                                    End Using

                                    Using AddConnectionOle6 As New OleDbConnection(App_strConnection)
                                    Dim cmdOle6 As New OleDbCommand("ALTER TABLE ATT_Header_AttLogDay ADD HeaderShift_Unit Text(50)", AddConnectionOle6)
                                    AddConnectionOle6.Open()
                                    cmdOle6.ExecuteNonQuery()
                                    AddConnectionOle6.Close()
                                    End Using

                                    Using AddConnectionOle7 As New OleDbConnection(App_strConnection)
                                    Dim cmdOle7 As New OleDbCommand("ALTER TABLE ATT_Header_AttLogSumHour ADD HeaderShift_Unit Text(50)", AddConnectionOle7)
                                    AddConnectionOle7.Open()
                                    cmdOle7.ExecuteNonQuery()
                                    AddConnectionOle7.Close()
                                    End Using

                                    'Minor Bug/ Changes
                                    Dim tmpTableDeviceSeries As DataTable = Nothing
                                    ' The device rows are loaded in Device_ID order, and each one
                                    ' is rewritten through UpdateByVerifyDB with its own name,
                                    ' time zone and bell values passed back in.
                                    QuerySelectCommand.GetTable("*", "Device_Series", "ORDER BY Device_ID ASC", tmpTableDeviceSeries, False)
                                    For Each rowDevice As DataRow In tmpTableDeviceSeries.Rows
                                        ' Device_ID 2 gets the series "CZ" and the last argument
                                        ' "BW". IDs 11, 13 and 14 keep their series and get "TFT".
                                        ' Every other ID keeps its series and gets "BW".
                                        Select Case CInt(rowDevice("Device_ID"))
                                            Case 2
                                                QueryDeviceSeries.UpdateByVerifyDB(rowDevice("Device_ID"), rowDevice("Device_Name"), "CZ", rowDevice("Device_TZ"), rowDevice("Device_Bell"), "BW")
                                            Case 11
                                                QueryDeviceSeries.UpdateByVerifyDB(rowDevice("Device_ID"), rowDevice("Device_Name"), rowDevice("Device_Series"), rowDevice("Device_TZ"), rowDevice("Device_Bell"), "TFT")
                                            Case 13
                                                QueryDeviceSeries.UpdateByVerifyDB(rowDevice("Device_ID"), rowDevice("Device_Name"), rowDevice("Device_Series"), rowDevice("Device_TZ"), rowDevice("Device_Bell"), "TFT")
                                            Case 14
                                                QueryDeviceSeries.UpdateByVerifyDB(rowDevice("Device_ID"), rowDevice("Device_Name"), rowDevice("Device_Series"), rowDevice("Device_TZ"), rowDevice("Device_Bell"), "TFT")
                                            Case Else
                                                QueryDeviceSeries.UpdateByVerifyDB(rowDevice("Device_ID"), rowDevice("Device_Name"), rowDevice("Device_Series"), rowDevice("Device_TZ"), rowDevice("Device_Bell"), "BW")
                                        End Select
                                    Next

                                    DatabaseVersion = 6
                                    ' Version 6 is saved only after every device row has been
                                    ' rewritten.
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 6 Then
                                Try
                                    ' Adds the Transaction_TextExport configuration entry with the
                                    ' values "c:\" and "No".
                                    QueryConfiguration.Add("Transaction_TextExport", "c:\", "No")
                                    DatabaseVersion = 7
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 7 Then
                                Try
                                    Using AddConnectionOle As New OleDbConnection(App_strConnection)
                                    Dim cmdOle As New OleDbCommand("ALTER TABLE ALL_ExportOption ADD Export_ExtFunction Text(50)", AddConnectionOle)
                                    AddConnectionOle.Open()
                                    cmdOle.ExecuteNonQuery()
                                    AddConnectionOle.Close()
                                    End Using

                                    DatabaseVersion = 8
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 8 Then
                                Try
                                    ' Adds two header columns to ATT_Header_ShiftSum, one with the
                                    ' format "0.#" and one with "HH:mm".
                                    QueryHeaderColumn.AddHeaderShift("ATT_Header_ShiftSum", "FN Day", 25, "0.#", "32", "Loop_Day", "Number", "")
                                    QueryHeaderColumn.AddHeaderShift("ATT_Header_ShiftSum", "FN Leave", 25, "HH:mm", "32", "Loop_Leave", "Number", "")
                                    DatabaseVersion = 9
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 9 Then
                                Try

                                    Using AddConnectionOle As New OleDbConnection(App_strConnection)
                                    Dim cmdOle As New OleDbCommand("ALTER TABLE ALL_ExportOption ADD Export_Encoding Text(100)", AddConnectionOle)
                                    AddConnectionOle.Open()
                                    cmdOle.ExecuteNonQuery()
                                    AddConnectionOle.Close()
                                    End Using

                                    DatabaseVersion = 10
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 10 Then
                                Try
                                    Dim tmpTableEmployee As DataTable = Nothing
                                    ' If the employee table can't be read, the loop is skipped,
                                    ' but the version is still raised to 11.
                                    If QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER By Emp_McId ASC", tmpTableEmployee, False) Then
                                        For Each rowEmployee As DataRow In tmpTableEmployee.Rows
                                            ' IsDBNull is tested first with OrElse, so the
                                            ' comparison with "" runs only on non-null values.
                                            ' Comparing DBNull with a string would throw and send
                                            ' this step to its catch. Each employee with a null or
                                            ' empty password is given the device password "-1".
                                            If IsDBNull(rowEmployee("Emp_Password")) OrElse rowEmployee("Emp_Password") = "" Then
                                                QueryAllEmployee.UpdateEmployeeDevicePassword(rowEmployee("Emp_ID"), "-1")
                                            End If
                                        Next
                                    End If

                                    DatabaseVersion = 11
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 11 Then
                                Try
                                    ' This step makes no change to the data. It only raises the
                                    ' stored version to 12, so the chain can go on to the step for
                                    ' 12.
                                    DatabaseVersion = 12
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                            If DatabaseLastVersion > DatabaseVersion And DatabaseVersion = 12 Then
                                Try
                                    ' Adds two configuration entries, AutoConnect_Time and
                                    ' AutoConnect_Export. The first is given four values and the
                                    ' second three, as QueryConfiguration.Add accepts both forms.
                                    QueryConfiguration.Add("AutoConnect_Time", "No", "00:00/15:00", "1000000")
                                    QueryConfiguration.Add("AutoConnect_Export", "No", "0")

                                    DatabaseVersion = 13
                                    SytaToDatabase.QueryConfiguration.Update("Database_Version", "db" & DatabaseVersion)
                                Catch ex As Exception
                                    MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If

                        ElseIf DatabaseVersion > DatabaseLastVersion Then
                            MessageBox.Show(LangText("Please update to the latest version of the program."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                        ' Reached whenever the stored version was numeric, whether the steps
                        ' succeeded, failed with their own message, or were not needed. Step
                        ' failures are caught inside their own Try blocks and never reach this
                        ' return.
                        Return True

                    Else
                        ' The Cf_Value1 text did not give a number after its first two characters,
                        ' so the version can't be compared with the target.
                        MessageBox.Show(LangText("Problem to update the database. Please contact your administrator."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If

                End If
            End If
        Catch ex As Exception
            ' An exception outside the step blocks, such as one from GetTable or from reading
            ' Cf_Value1, gives False without any message. A missing row or a False result from
            ' GetTable also ends with False, through the default return.
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Returns True when the given table of the local database has a column with the given name.
    ''' </summary>
    Private Function ColumnExists(ByVal tableName As String, ByVal columnName As String) As Boolean
        ' Opens its own connection on each call, so it can be used between the step ALTERs, which
        ' each open and close their own connection.
        Using conn As New OleDbConnection(App_strConnection)
            conn.Open()
            ' For OleDbSchemaGuid.Columns, the restriction order is catalog, schema, table name,
            ' column name. Leaving the first two as Nothing matches any catalog and schema.
            Dim schema As DataTable = conn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, tableName, columnName})
            ' A null schema table or one with no rows means the column was not found. The lookup
            ' is made by the OLE DB provider, not by comparing names in this code.
            Return schema IsNot Nothing AndAlso schema.Rows.Count > 0
        End Using
    End Function


End Module
