' Inserts, updates and deletes rows in ALL_Employee and its related tables (résumé, bank,
' templates, special fixes, income and leave limits) through OLE DB commands built on
' App_strConnection. Each function opens its own connection inside a Using block, runs one or more
' non-query commands and reports only True or False, turning any exception into False.
' AddNewEmployee is the one function that reads before it writes. It uses
' QuerySelectCommand.GetTable to choose between insert and update, and after an insert it writes
' the résumé, bank, per-device time-zone and fixed-schedule rows keyed by the new Emp_ID. The
' other functions are single-purpose writes that share nothing but the connection string, and no
' transaction spans any two commands.
Imports System
Imports System.Data.OleDb
Imports System.Text
Imports System.Math
Imports System.Data.SqlClient
Imports ObnoLio.SytaToCrypt
Namespace SytaToDatabase
''' <summary>
''' Has no fields, so every call works only from its arguments and App_strConnection. Nothing is
''' cached between calls, and two calls see each other's work only through rows already written to
''' the database.
''' </summary>
Public Class QueryAllEmployee
    ''' <summary>
    ''' Upserts an employee by serial number or machine id. A match refreshes only the display name,
    ''' privilege and password. With no match, a new employee is created with fixed defaults plus
    ''' its companion rows. Returns False when the insert fails or a later step throws, and rows
    ''' written before that point stay in the database.
    ''' </summary>
    Public Shared Function AddNewEmployee(ByVal SEmp_McId As Integer, ByVal SEmp_SN As String, ByVal SEmp_Name As String, ByVal SEmp_Department As Integer, ByVal SEmp_company As String, ByVal SEmp_ShowName As String, ByVal SEmp_Password As String, ByVal SEmp_Privilege As Integer, ByVal SEmp_CardID As Integer, ByVal SEmp_Group As Integer, ByVal SEmp_Timezone As String, ByVal SEmp_Pin2 As Integer, ByVal SEmp_EnableRename As Boolean) As Boolean
        Try
            ' GetTable fills the table and this flag by reference, and the scan below runs only
            ' when the flag shows that rows came back.
            Dim noRows As Boolean
            Dim MyTable_DevCon As DataTable = Nothing
            Dim MyTable_Emp As DataTable = Nothing
            ' Holds the matched Emp_ID for the WHERE clause of the update branch. It stays 0 when
            ' nothing matches, and in that case the update branch is never taken.
            Dim tmpEmp_ID As Integer = 0
            Dim IsEmp As Boolean = False
            ' Reads the whole employee table. Ordering by name only decides which row wins when
            ' several rows share the same SN or McId.
            QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER BY Emp_Name ASC", MyTable_Emp, noRows)
            If Not (noRows) Then
                For Each Coldr As DataRow In MyTable_Emp.Rows
                    ' VB Or does not short-circuit, so both columns are compared and either match
                    ' counts. Example: a stored row has SN "A01" and McId 5, and a call with SN
                    ' "B02" and McId 5 matches on McId. It then takes the update branch, leaving
                    ' name, department and every other column unchanged.
                    If (Coldr("Emp_SN") = SEmp_SN) Or (Coldr("Emp_McId") = SEmp_McId) Then
                        tmpEmp_ID = Coldr("Emp_ID")
                        IsEmp = True
                        ' The first matching row decides the outcome; later duplicates are never
                        ' looked at.
                        Exit For
                    End If
                Next
            End If
            ' Insert path: the employee row goes first, and the companion rows that other methods
            ' update by Emp_ID follow it.
            If Not (IsEmp) Then
                ' This inner Try isolates the INSERT. If it throws, the function returns False
                ' before any companion row refers to an employee that was not written.
                Try
                    Dim strCom As New StringBuilder
                    ' The 22 column names must line up in order with the 22 ? markers and the 22
                    ' Parameters.Add calls below. OLE DB binds ? markers strictly by position, and
                    ' the @ names passed to Add play no part in the matching.
                    strCom.Append("INSERT INTO ALL_Employee(Emp_McId,Emp_SN,Emp_Name,Emp_Department,Emp_company,Emp_Work_Type,")
                    strCom.Append("Emp_ShowName,Emp_Password,Emp_privilege,Emp_CardID,Emp_Group,Emp_TimeZone,Emp_Pin2,")
                    strCom.Append("Emp_EnableRename,Emp_Enable,Emp_Cal_Late,Emp_Cal_Early,Emp_Cal_OT,")
                    strCom.Append("Emp_Cin,Emp_Cout,Emp_Cal_Holiday,Emp_Cal_RealDay) ")
                    strCom.Append("VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)")
                    Using connection As New OleDbConnection(App_strConnection)
                    Dim cmd As New OleDbCommand(strCom.ToString, connection)
                    cmd.Parameters.Add("@Emp_McId", OleDbType.Integer).Value = SEmp_McId
                    cmd.Parameters.Add("@Emp_SN", OleDbType.VarChar).Value = SEmp_SN
                    cmd.Parameters.Add("@Emp_Name", OleDbType.VarChar).Value = SEmp_Name
                    cmd.Parameters.Add("@Emp_Department", OleDbType.Integer).Value = SEmp_Department
                    ' The company argument is a String but is bound as an OleDb Integer, so
                    ' conversion happens at execution. Text that is not a whole number makes
                    ' ExecuteNonQuery throw, and the function returns False.
                    cmd.Parameters.Add("@Emp_company", OleDbType.Integer).Value = SEmp_company
                    ' Every new employee starts with Emp_Work_Type 2; UpdateEmployee can change it
                    ' later from the form array.
                    cmd.Parameters.Add("@Emp_Work_Type", OleDbType.Integer).Value = 2
                    cmd.Parameters.Add("@Emp_ShowName", OleDbType.VarChar).Value = SEmp_ShowName
                    ' The password is stored only after StringCrypt.RCrypt, the same call used on
                    ' every password column this class writes.
                    cmd.Parameters.Add("@Emp_Password", OleDbType.VarChar).Value = StringCrypt.RCrypt(SEmp_Password)
                    cmd.Parameters.Add("@Emp_privilege", OleDbType.Integer).Value = SEmp_Privilege
                    cmd.Parameters.Add("@Emp_CardID", OleDbType.Integer).Value = SEmp_CardID
                    cmd.Parameters.Add("@Emp_Group", OleDbType.Integer).Value = SEmp_Group
                    cmd.Parameters.Add("@Emp_TimeZone", OleDbType.VarChar).Value = SEmp_Timezone
                    cmd.Parameters.Add("@Emp_Pin2", OleDbType.Integer).Value = SEmp_Pin2
                    cmd.Parameters.Add("@Emp_EnableRename", OleDbType.Boolean).Value = SEmp_EnableRename
                    ' Fixed starting flags: enabled, late and early calculation on, overtime off,
                    ' clock-in and clock-out on, holiday and real-day off. UpdateEmployee later
                    ' overwrites all of these except Emp_Enable.
                    cmd.Parameters.Add("@Emp_Enable", OleDbType.Boolean).Value = True
                    cmd.Parameters.Add("@Emp_Cal_Late", OleDbType.Boolean).Value = True
                    cmd.Parameters.Add("@Emp_Cal_Early", OleDbType.Boolean).Value = True
                    cmd.Parameters.Add("@Emp_Cal_OT", OleDbType.Boolean).Value = False
                    cmd.Parameters.Add("@Emp_Cin", OleDbType.Boolean).Value = True
                    cmd.Parameters.Add("@Emp_Cout", OleDbType.Boolean).Value = True
                    cmd.Parameters.Add("@Emp_Cal_Holiday", OleDbType.Boolean).Value = False
                    cmd.Parameters.Add("@Emp_Cal_RealDay", OleDbType.Boolean).Value = False
                    ' The connection opens just before execution. If ExecuteNonQuery throws, the
                    ' Using block still disposes the connection, so the explicit Close runs only
                    ' on success.
                    cmd.Connection.Open()
                    cmd.ExecuteNonQuery()
                    cmd.Connection.Close()
                    End Using
                Catch ex As Exception
                    ' Leaving here means none of the résumé, bank, time-zone or schedule rows are
                    ' written for a failed insert.
                    Return False
                End Try
                ' The join text is passed as the table argument of GetTable, so it becomes the
                ' FROM part of the query.
                Dim strSQLComd As New StringBuilder
                strSQLComd.Append("Device_Connection inner join Device_Series ")
                strSQLComd.Append("on Device_Connection.Device_Series=Device_Series.Device_id")
                ' The device list is loaded once and reused for every time-zone row below. noRows
                ' is overwritten by this read and the next one, and an empty device list simply
                ' produces no time-zone rows.
                QuerySelectCommand.GetTable("*", strSQLComd.ToString, "ORDER By Device_Connection.Device_SN ASC", MyTable_DevCon, noRows)
                ' Employees are re-read newest ID first, so the first row holds the highest
                ' Emp_ID, which this code treats as the row just inserted. Example: with existing
                ' IDs 1 to 40 and the insert given 41, the single pass below uses 41.
                QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER BY Emp_ID DESC", MyTable_Emp, noRows)
                Dim SqlEmpID As Integer = 0
                ' The Exit For at the end of the body limits this loop to one pass. An empty table
                ' writes no companion rows, and the function still returns True.
                For Each EMProw As DataRow In MyTable_Emp.Rows
                    SqlEmpID = EMProw("Emp_ID")
                    Dim strCom As New StringBuilder
                    ' The résumé row starts with only the key and three dates, which gives
                    ' UpdateEmployee and UpdateEmployeeImage a row to update. Without it those
                    ' UPDATEs affect zero rows and still report True.
                    strCom.Append("INSERT INTO ALL_EmployeeResume(Emp_ID,Emp_Startjob,Emp_Turnpro,Emp_Birthday) ")
                    strCom.Append("VALUES (?,?,?,?)")
                    Using connection2 As New OleDbConnection(App_strConnection)
                    Dim cmd2 As New OleDbCommand(strCom.ToString, connection2)
                    cmd2.Parameters.Add("@Emp_ID", OleDbType.Integer).Value = SqlEmpID
                    ' All three dates start as the current date and time; UpdateEmployee later
                    ' replaces them with values parsed from the form strings.
                    cmd2.Parameters.Add("@Emp_Startjob", OleDbType.Date).Value = Now
                    cmd2.Parameters.Add("@Emp_Turnpro", OleDbType.Date).Value = Now
                    cmd2.Parameters.Add("@Emp_Birthday", OleDbType.Date).Value = Now
                    cmd2.Connection.Open()
                    cmd2.ExecuteNonQuery()
                    cmd2.Connection.Close()
                    End Using
                    Dim strCom2 As String
                    ' The bank row holds only Emp_ID so that the third UPDATE in UpdateEmployee
                    ' has a row to change.
                    strCom2 = "INSERT INTO ALL_EmployeeBookBanks(Emp_ID) VALUES (?)"
                    Using connection3 As New OleDbConnection(App_strConnection)
                    Dim cmd3 As New OleDbCommand(strCom2, connection3)
                    cmd3.Parameters.Add("@Emp_ID", OleDbType.Integer).Value = SqlEmpID
                    cmd3.Connection.Open()
                    cmd3.ExecuteNonQuery()
                    cmd3.Connection.Close()
                    End Using
                    For Each DEVrow As DataRow In MyTable_DevCon.Rows
                        ' Only devices whose Device_TZ value converts to True get a time-zone row
                        ' for the new employee. The row gets 0 and "0:0:0" as its starting
                        ' arguments.
                        If DEVrow("Device_TZ") Then
                            ' Both joined tables carry a Device_ID-named column, so the device id
                            ' is read by its table-qualified column name.
                            QueryEmpTimeZone.AddNew(SqlEmpID, CInt(DEVrow("Device_Connection.Device_ID")), 0, "0:0:0")
                        End If
                    Next
                    'Add Fix Schedule Row
                    QueryEmpScheduleFix.AddNew(SqlEmpID, 16)
                    ' Stops after the newest employee, so companion rows are written for one
                    ' Emp_ID only.
                    Exit For
                Next
            Else
                ' Update path for an existing match: only the display name, privilege and password
                ' change, and the row's other columns keep their stored values.
                Dim strCom As New StringBuilder
                strCom.Append("UPDATE ALL_Employee SET ")
                strCom.Append("Emp_ShowName = ?,")
                strCom.Append("Emp_privilege = ?,")
                strCom.Append("Emp_Password = ?")
                ' The matched Emp_ID is spliced into the text, while the three SET values are ?
                ' markers whose parameters are added below in the same order.
                strCom.Append(" WHERE Emp_ID = " & tmpEmp_ID)
                Using sqlconnection As New OleDbConnection(App_strConnection)
                Dim sqlcommand As New OleDbCommand(strCom.ToString, sqlconnection)
                sqlcommand.Parameters.Add("@Emp_ShowName", OleDbType.VarChar).Value = SEmp_ShowName
                sqlcommand.Parameters.Add("@Emp_privilege", OleDbType.Integer).Value = SEmp_Privilege
                sqlcommand.Parameters.Add("@Emp_Password", OleDbType.VarChar).Value = StringCrypt.RCrypt(SEmp_Password)
                sqlcommand.Connection.Open()
                sqlcommand.ExecuteNonQuery()
                sqlcommand.Connection.Close()
                End Using
            End If
            ' True means no exception was raised, not that a given number of rows changed.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes a full edit form back as three UPDATEs on employee, résumé and bank, each keyed by
    ''' element 0 of its own array. Each runs on its own connection with no shared transaction, so
    ''' if the second or third throws, the earlier ones stay applied and the function returns False.
    ''' </summary>
    Public Shared Function UpdateEmployee(ByVal StrEmployee() As String, ByVal StrEmpResume() As String, ByVal StrEmpBank() As String, ByVal UserPic() As Byte) As Boolean
        Try

            ' StrEmployee needs at least 20 elements: indexes 0–5, 8, 9 and 12–19 are read, and 6,
            ' 7, 10 and 11 are not read here. A shorter array throws IndexOutOfRangeException,
            ' which turns into False.
            Dim strCom1 As New StringBuilder
            strCom1.Append("UPDATE ALL_Employee SET ")
            strCom1.Append("Emp_McId = ?,")
            strCom1.Append("Emp_SN = ?,")
            strCom1.Append("Emp_Name = ?,")
            strCom1.Append("Emp_Name_EN = ?,")
            strCom1.Append("Emp_Position = ?,")
            strCom1.Append("Emp_Work_Type = ?,")
            strCom1.Append("Emp_ShowName = ?,")
            strCom1.Append("Emp_EnableRename = ?,")
            strCom1.Append("Emp_Cal_Late = ?,")
            strCom1.Append("Emp_Cal_Early = ?,")
            strCom1.Append("Emp_Cal_OT = ?,")
            strCom1.Append("Emp_Cin = ?,")
            strCom1.Append("Emp_Cout = ?,")
            strCom1.Append("Emp_Cal_Holiday = ?,")
            strCom1.Append("Emp_Cal_RealDay = ?")
            ' CInt turns "12" into 12. Text that is not numeric throws while the SQL is still
            ' being built, before any command runs.
            strCom1.Append(" WHERE Emp_ID = " & CInt(StrEmployee(0)))
            Using sqlconnection1 As New OleDbConnection(App_strConnection)
            Dim sqlcommand1 As New OleDbCommand(strCom1.ToString, sqlconnection1)
            ' Parameters are added in the order of the ? markers above, which is also the order of
            ' the array indexes used.
            sqlcommand1.Parameters.Add("@Emp_McId", OleDbType.Integer).Value = CInt(StrEmployee(1))
            sqlcommand1.Parameters.Add("@Emp_SN", OleDbType.VarChar).Value = StrEmployee(2)
            sqlcommand1.Parameters.Add("@Emp_Name", OleDbType.VarChar).Value = StrEmployee(3)
            sqlcommand1.Parameters.Add("@Emp_Name_EN", OleDbType.VarChar).Value = StrEmployee(4)
            sqlcommand1.Parameters.Add("@Emp_Position", OleDbType.VarChar).Value = StrEmployee(5)
            sqlcommand1.Parameters.Add("@Emp_Work_Type", OleDbType.Integer).Value = CInt(StrEmployee(8))
            sqlcommand1.Parameters.Add("@Emp_ShowName", OleDbType.VarChar).Value = StrEmployee(9)
            ' CBool on a string accepts "True" or "False" in any case and numeric text such as "0"
            ' or "1", and anything else throws. Because this happens before the first command
            ' executes, a bad flag writes nothing at all.
            sqlcommand1.Parameters.Add("@Emp_EnableRename", OleDbType.Boolean).Value = CBool(StrEmployee(12))
            sqlcommand1.Parameters.Add("@Emp_Cal_Late", OleDbType.Boolean).Value = CBool(StrEmployee(13))
            sqlcommand1.Parameters.Add("@Emp_Cal_Early", OleDbType.Boolean).Value = CBool(StrEmployee(14))
            sqlcommand1.Parameters.Add("@Emp_Cal_OT", OleDbType.Boolean).Value = CBool(StrEmployee(15))
            sqlcommand1.Parameters.Add("@Emp_Cin", OleDbType.Boolean).Value = CBool(StrEmployee(16))
            sqlcommand1.Parameters.Add("@Emp_Cout", OleDbType.Boolean).Value = CBool(StrEmployee(17))
            sqlcommand1.Parameters.Add("@Emp_Cal_Holiday", OleDbType.Boolean).Value = CBool(StrEmployee(18))
            sqlcommand1.Parameters.Add("@Emp_Cal_RealDay", OleDbType.Boolean).Value = CBool(StrEmployee(19))

            ' The employee row is committed here on its own, independent of the résumé and bank
            ' updates that follow.
            sqlcommand1.Connection.Open()
            sqlcommand1.ExecuteNonQuery()
            sqlcommand1.Connection.Close()
            End Using

            ' StrEmpResume needs at least 40 elements, with indexes 0 to 39 each bound once in
            ' column order.
            Dim strCom2 As New StringBuilder
            strCom2.Append("UPDATE ALL_EmployeeResume SET ")

            ' Each SET item carries its own leading space; together with the space after SET this
            ' only changes spacing, not the statement.
            strCom2.Append(" Emp_ID_Card = ?,")
            strCom2.Append(" Emp_Tax_Card = ?,")
            strCom2.Append(" Emp_Address_Live = ?,")
            strCom2.Append(" Emp_Address_Card = ?,")
            strCom2.Append(" Emp_Tel = ?,")
            strCom2.Append(" Emp_Email = ?,")
            strCom2.Append(" Emp_Startjob = ?,")
            strCom2.Append(" Emp_Turnpro = ?,")
            strCom2.Append(" Emp_BirthDay = ?,")
            strCom2.Append(" Emp_Age = ?,")
            strCom2.Append(" Emp_Gender = ?,")
            strCom2.Append(" Emp_Marry = ?,")
            strCom2.Append(" Emp_Child = ?,")
            strCom2.Append(" Emp_Height = ?,")
            strCom2.Append(" Emp_Weight = ?,")
            strCom2.Append(" Emp_Nationality = ?,")
            strCom2.Append(" Emp_Religion = ?,")
            strCom2.Append(" Emp_Military = ?,")
            strCom2.Append(" Emp_University = ?,")
            strCom2.Append(" Emp_Degree = ?,")
            strCom2.Append(" Emp_Faculty = ?,")
            strCom2.Append(" Emp_Major = ?,")
            strCom2.Append(" Emp_GPA = ?,")
            strCom2.Append(" Emp_Graduate = ?,")
            strCom2.Append(" Emp_University2 = ?,")
            strCom2.Append(" Emp_Degree2 = ?,")
            strCom2.Append(" Emp_Faculty2 = ?,")
            strCom2.Append(" Emp_Major2 = ?,")
            strCom2.Append(" Emp_GPA2 = ?,")
            strCom2.Append(" Emp_Graduate2 = ?,")
            strCom2.Append(" Emp_Training = ?,")
            strCom2.Append(" Emp_Driverlicence_Car = ?,")
            strCom2.Append(" Emp_Driverlicence_Moc = ?,")
            strCom2.Append(" Emp_Driver_Car = ?,")
            strCom2.Append(" Emp_Driver_Moc = ?,")
            strCom2.Append(" Emp_Owncar_Car = ?,")
            strCom2.Append(" Emp_Owncar_Moc = ?,")
            strCom2.Append(" Emp_Specialjob = ?,")
            strCom2.Append(" Emp_Language = ?,")
            strCom2.Append(" Emp_blob = ?")
            ' The résumé row is chosen by StrEmpResume(0), not by StrEmployee(0). The caller must
            ' put the same id in both arrays for the two updates to hit one employee.
            strCom2.Append(" WHERE Emp_ID = " & CInt(StrEmpResume(0)))

            Using sqlconnection2 As New OleDbConnection(App_strConnection)
            Dim sqlcommand2 As New OleDbCommand(strCom2.ToString, sqlconnection2)

            ' ID and tax card numbers are kept as text exactly as given, so leading zeros survive.
            sqlcommand2.Parameters.Add("@Emp_ID_Card", OleDbType.VarChar).Value = StrEmpResume(1)
            sqlcommand2.Parameters.Add("@Emp_Tax_Card", OleDbType.VarChar).Value = StrEmpResume(2)
            ' Address fields use LongVarChar so they can hold text longer than an ordinary VarChar
            ' parameter.
            sqlcommand2.Parameters.Add("@Emp_Address_Live", OleDbType.LongVarChar).Value = StrEmpResume(3)
            sqlcommand2.Parameters.Add("@Emp_Address_Card", OleDbType.LongVarChar).Value = StrEmpResume(4)
            sqlcommand2.Parameters.Add("@Emp_Tel", OleDbType.VarChar).Value = StrEmpResume(5)
            sqlcommand2.Parameters.Add("@Emp_Email", OleDbType.VarChar).Value = StrEmpResume(6)
            ' CDate parses using the current culture's date format, and a string it cannot read
            ' throws after the employee row is already updated.
            sqlcommand2.Parameters.Add("@Emp_Startjob", OleDbType.Date).Value = CDate(StrEmpResume(7))
            sqlcommand2.Parameters.Add("@Emp_Turnpro", OleDbType.Date).Value = CDate(StrEmpResume(8))
            sqlcommand2.Parameters.Add("@Emp_BirthDay", OleDbType.Date).Value = CDate(StrEmpResume(9))
            ' Age, gender, marital status, children, height and weight are all stored as text with
            ' no parsing or range check here.
            sqlcommand2.Parameters.Add("@Emp_Age", OleDbType.VarChar).Value = StrEmpResume(10)
            sqlcommand2.Parameters.Add("@Emp_Gender", OleDbType.VarChar).Value = StrEmpResume(11)
            sqlcommand2.Parameters.Add("@Emp_Marry", OleDbType.VarChar).Value = StrEmpResume(12)
            sqlcommand2.Parameters.Add("@Emp_Child", OleDbType.VarChar).Value = StrEmpResume(13)
            sqlcommand2.Parameters.Add("@Emp_Height", OleDbType.VarChar).Value = StrEmpResume(14)
            sqlcommand2.Parameters.Add("@Emp_Weight", OleDbType.VarChar).Value = StrEmpResume(15)
            sqlcommand2.Parameters.Add("@Emp_Nationality", OleDbType.VarChar).Value = StrEmpResume(16)
            sqlcommand2.Parameters.Add("@Emp_Religion", OleDbType.VarChar).Value = StrEmpResume(17)
            sqlcommand2.Parameters.Add("@Emp_Military", OleDbType.VarChar).Value = StrEmpResume(18)
            sqlcommand2.Parameters.Add("@Emp_University", OleDbType.VarChar).Value = StrEmpResume(19)
            sqlcommand2.Parameters.Add("@Emp_Degree", OleDbType.VarChar).Value = StrEmpResume(20)
            sqlcommand2.Parameters.Add("@Emp_Faculty", OleDbType.VarChar).Value = StrEmpResume(21)
            sqlcommand2.Parameters.Add("@Emp_Major", OleDbType.VarChar).Value = StrEmpResume(22)
            sqlcommand2.Parameters.Add("@Emp_GPA", OleDbType.VarChar).Value = StrEmpResume(23)
            sqlcommand2.Parameters.Add("@Emp_Graduate", OleDbType.VarChar).Value = StrEmpResume(24)
            sqlcommand2.Parameters.Add("@Emp_University2", OleDbType.VarChar).Value = StrEmpResume(25)
            sqlcommand2.Parameters.Add("@Emp_Degree2", OleDbType.VarChar).Value = StrEmpResume(26)
            sqlcommand2.Parameters.Add("@Emp_Faculty2", OleDbType.VarChar).Value = StrEmpResume(27)
            sqlcommand2.Parameters.Add("@Emp_Major2", OleDbType.VarChar).Value = StrEmpResume(28)
            sqlcommand2.Parameters.Add("@Emp_GPA2", OleDbType.VarChar).Value = StrEmpResume(29)
            sqlcommand2.Parameters.Add("@Emp_Graduate2", OleDbType.VarChar).Value = StrEmpResume(30)
            sqlcommand2.Parameters.Add("@Emp_Training", OleDbType.LongVarChar).Value = StrEmpResume(31)
            ' The six licence and vehicle flags go through CBool, with the same accepted strings
            ' as the employee flags above.
            sqlcommand2.Parameters.Add("@Emp_Driverlicence_Car", OleDbType.Boolean).Value = CBool(StrEmpResume(32))
            sqlcommand2.Parameters.Add("@Emp_Driverlicence_Moc", OleDbType.Boolean).Value = CBool(StrEmpResume(33))
            sqlcommand2.Parameters.Add("@Emp_Driver_Car", OleDbType.Boolean).Value = CBool(StrEmpResume(34))
            sqlcommand2.Parameters.Add("@Emp_Driver_Moc", OleDbType.Boolean).Value = CBool(StrEmpResume(35))
            sqlcommand2.Parameters.Add("@Emp_Owncar_Car", OleDbType.Boolean).Value = CBool(StrEmpResume(36))
            sqlcommand2.Parameters.Add("@Emp_Owncar_Moc", OleDbType.Boolean).Value = CBool(StrEmpResume(37))
            sqlcommand2.Parameters.Add("@Emp_Specialjob", OleDbType.LongVarChar).Value = StrEmpResume(38)
            sqlcommand2.Parameters.Add("@Emp_Language", OleDbType.VarChar).Value = StrEmpResume(39)

            ' A picture array is bound with its own length. Nothing writes DBNull instead, so
            ' every call to this method replaces or clears the stored picture.
            If IsNothing(UserPic) = False Then
                sqlcommand2.Parameters.Add("@Emp_blob", OleDbType.LongVarBinary, UserPic.Length).Value = UserPic
            Else
                sqlcommand2.Parameters.Add("@Emp_blob", OleDbType.LongVarBinary, 0).Value = System.DBNull.Value
            End If

            sqlcommand2.Connection.Open()
            sqlcommand2.ExecuteNonQuery()
            sqlcommand2.Connection.Close()
            End Using

            ' StrEmpBank needs at least 6 elements: 0 is the key and 1 to 5 are bound in column
            ' order.
            Dim strCom3 As New StringBuilder
            strCom3.Append("UPDATE ALL_EmployeeBookBanks SET ")
            strCom3.Append(" Emp_Bank_Acc_Name = ?,")
            strCom3.Append(" Emp_Bank_Acc_Bank = ?,")
            strCom3.Append(" Emp_Bank_Acc_Local = ?,")
            strCom3.Append(" Emp_Bank_Acc_Type = ?,")
            strCom3.Append(" Emp_Bank_Acc_No = ?")
            ' Like the résumé update, this one is keyed by its own element 0, and a missing bank
            ' row means zero rows change with no error.
            strCom3.Append(" WHERE Emp_ID = " & CInt(StrEmpBank(0)))
            Using sqlconnection3 As New OleDbConnection(App_strConnection)
            Dim sqlcommand3 As New OleDbCommand(strCom3.ToString, sqlconnection3)
            sqlcommand3.Parameters.Add("@Emp_Bank_Acc_Name", OleDbType.VarChar).Value = StrEmpBank(1)
            sqlcommand3.Parameters.Add("@Emp_Bank_Acc_Bank", OleDbType.VarChar).Value = StrEmpBank(2)
            sqlcommand3.Parameters.Add("@Emp_Bank_Acc_Local", OleDbType.VarChar).Value = StrEmpBank(3)
            sqlcommand3.Parameters.Add("@Emp_Bank_Acc_Type", OleDbType.VarChar).Value = StrEmpBank(4)
            sqlcommand3.Parameters.Add("@Emp_Bank_Acc_No", OleDbType.VarChar).Value = StrEmpBank(5)
            sqlcommand3.Connection.Open()
            sqlcommand3.ExecuteNonQuery()
            sqlcommand3.Connection.Close()
            End Using
            ' Reached only when all three commands ran without throwing.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Upserts a template row identified by the triple of employee id, backup number and type. A
    ''' null data array leaves the data column out of the statement, and the password is stored
    ''' after RCrypt.
    ''' </summary>
    Public Shared Function AddNewTemplate(ByVal ObjEmp_Emp_ID As Integer, ByVal ObjEmp_Data() As Byte, ByVal ObjEmp_BackupNo As Integer, ByVal ObjEmp_Type As String, ByVal ObjEmp_Privilige As Integer, ByVal ObjEmp_Password As String) As Boolean
        Try
            Dim MyTable_Temp As DataTable = Nothing
            Dim blnFlag As Boolean = False
            Dim IsTemp As Boolean = False
            ' blnFlag is filled but not consulted; an empty table just gives the loop nothing to
            ' visit, which leads to an insert.
            QuerySelectCommand.GetTable("*", "ALL_EmployeeTemp", "ORDER BY ObjEmp_Emp_ID ASC", MyTable_Temp, blnFlag)
            For Each Coldr As DataRow In MyTable_Temp.Rows
                ' All three parts of the key must match; And does not short-circuit, so every
                ' comparison is evaluated for every row visited.
                If (Coldr("ObjEmp_Emp_ID") = ObjEmp_Emp_ID) And (Coldr("ObjEmp_BackupNo") = ObjEmp_BackupNo) And (Coldr("ObjEmp_Type") = ObjEmp_Type) Then
                    IsTemp = True
                    Exit For
                End If
            Next
            If Not (IsTemp) Then
                Dim strCom As New StringBuilder
                strCom.Append("INSERT INTO ALL_EmployeeTemp(ObjEmp_Emp_ID,")
                ' The empty Then branch is deliberate: with no data the column name is skipped.
                If (ObjEmp_Data Is Nothing) Then
                Else
                    strCom.Append("ObjEmp_Data,")
                End If
                strCom.Append("ObjEmp_BackupNo,ObjEmp_Type,")
                strCom.Append("ObjEmp_Privilige,ObjEmp_Password")
                ' The marker count follows the column list. Without data there are 5 markers
                ' (Emp_ID, BackupNo, Type, Privilige, Password); with data there are 6, the data
                ' marker sitting second.
                If (ObjEmp_Data Is Nothing) Then
                    strCom.Append(") VALUES (?,?,?,?,?)")
                Else
                    strCom.Append(") VALUES (?,?,?,?,?,?)")
                End If
                ' The insert parameters are added in exactly the column order built above.
                Using connection As New OleDbConnection(App_strConnection)
                Dim cmd As New OleDbCommand(strCom.ToString, connection)
                cmd.Parameters.Add("@ObjEmp_Emp_ID", OleDbType.Integer).Value = ObjEmp_Emp_ID
                ' The data parameter is added only when its column and marker were added, which
                ' keeps positions aligned.
                If (ObjEmp_Data Is Nothing) Then
                Else
                    ' The size passed is the array length, so the whole byte array is sent.
                    cmd.Parameters.Add("@ObjEmp_Data", OleDbType.LongVarBinary, ObjEmp_Data.Length).Value = ObjEmp_Data
                End If
                cmd.Parameters.Add("@ObjEmp_BackupNo", OleDbType.Integer).Value = ObjEmp_BackupNo
                cmd.Parameters.Add("@ObjEmp_Type", OleDbType.VarChar).Value = ObjEmp_Type
                cmd.Parameters.Add("@ObjEmp_Privilige", OleDbType.Integer).Value = ObjEmp_Privilige
                cmd.Parameters.Add("@ObjEmp_Password", OleDbType.VarChar).Value = StringCrypt.RCrypt(ObjEmp_Password)
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
                End Using
            Else
                ' Update path for an existing triple: privilege and password are always rewritten,
                ' and the data only when an array was supplied.
                Dim strCom As New StringBuilder
                strCom.Append("UPDATE ALL_EmployeeTemp SET ")
                ' With no data array the SET clause omits ObjEmp_Data, so the stored template
                ' bytes are kept.
                If (ObjEmp_Data Is Nothing) Then
                Else
                    strCom.Append("ObjEmp_Data = ?,")
                End If
                strCom.Append("ObjEmp_Privilige = ?,")
                strCom.Append("ObjEmp_Password = ?")
                ' Emp_ID and BackupNo are spliced into the text, but Type stays a ? marker at the
                ' very end of the statement.
                strCom.Append(" WHERE ObjEmp_Emp_ID =" & ObjEmp_Emp_ID)
                strCom.Append(" And ObjEmp_BackupNo =" & ObjEmp_BackupNo)
                strCom.Append(" And ObjEmp_Type = ?")
                Using connection As New OleDbConnection(App_strConnection)
                Dim cmd As New OleDbCommand(strCom.ToString, connection)
                ' Parameter order must follow marker order: data if present, then privilege,
                ' password and finally type for the WHERE marker. Example: without data that gives
                ' 3 parameters, and with data 4.
                If (ObjEmp_Data Is Nothing) Then
                Else
                    cmd.Parameters.Add("@ObjEmp_Data", OleDbType.LongVarBinary, ObjEmp_Data.Length).Value = ObjEmp_Data
                End If
                cmd.Parameters.Add("@ObjEmp_Privilige", OleDbType.Integer).Value = ObjEmp_Privilige
                cmd.Parameters.Add("@ObjEmp_Password", OleDbType.VarChar).Value = StringCrypt.RCrypt(ObjEmp_Password)
                ' Added last because its ? is the last marker, inside the WHERE clause after the
                ' SET markers.
                cmd.Parameters.Add("@ObjEmp_Type", OleDbType.VarChar).Value = ObjEmp_Type
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
                End Using
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes one template by its own row key ObjEmp_ID, which is a different column from the
    ''' employee id used by AddNewTemplate. A key that matches no row still returns True.
    ''' </summary>
    Public Shared Function DeleteTemplate(ByVal TempID As Integer) As Boolean
        'Delete sqlTemplate
        Try
            Dim strCom As String
            strCom = "DELETE FROM ALL_EmployeeTemp Where ObjEmp_ID = " & TempID
            Using connection As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(strCom, connection)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Issues a single DELETE against ALL_Employee by Emp_ID. This method itself does not touch the
    ''' résumé, bank, template, schedule or time-zone rows that AddNewEmployee creates.
    ''' </summary>
    Public Shared Function DeleteEmployee(ByVal EmpID As Integer) As Boolean
        'Delete Employee
        Try
            Dim strCom As String
            strCom = "DELETE FROM ALL_Employee Where Emp_ID = " & EmpID
            Using connection As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(strCom, connection)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Changes only the picture column of the résumé row. Nothing writes DBNull and so clears the
    ''' picture, and an Emp_ID with no résumé row changes nothing and still returns True.
    ''' </summary>
    Public Shared Function UpdateEmployeeImage(ByVal EmpID As Integer, ByVal UserPic() As Byte) As Boolean
        Try
            Dim strCom1 As New StringBuilder
            strCom1.Append("UPDATE ALL_EmployeeResume SET ")
            strCom1.Append(" Emp_blob = ?")
            strCom1.Append(" WHERE Emp_ID = " & EmpID)
            Using sqlconnection As New OleDbConnection(App_strConnection)
            Dim sqlcommand As New OleDbCommand(strCom1.ToString, sqlconnection)
            If IsNothing(UserPic) = False Then
                sqlcommand.Parameters.Add("@Emp_blob", OleDbType.LongVarBinary, UserPic.Length).Value = UserPic
            Else
                sqlcommand.Parameters.Add("@Emp_blob", OleDbType.LongVarBinary, 0).Value = System.DBNull.Value
            End If
            sqlcommand.Connection.Open()
            sqlcommand.ExecuteNonQuery()
            sqlcommand.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    'For TreeView
    Public Shared Function UpdateEmployeeForMoveDepartment(ByVal UE_DEPT_ID As Integer, ByVal UE_COM_ID As Integer, ByVal UE_EMP_ID As Integer) As Boolean
        ' Moves an employee to another department and company. This statement uses @-named markers
        ' instead of ?, but OLE DB still binds them by position, so the Add order must follow
        ' their order in the SET clause.
        Try
            Dim strComm1 As New StringBuilder
            strComm1.Append("UPDATE ALL_Employee SET Emp_Department = @Emp_Department,")
            strComm1.Append("Emp_Company = @Emp_Company")
            strComm1.Append(" WHERE Emp_ID =" & UE_EMP_ID)
            Using sqlconnection1 As New OleDbConnection(App_strConnection)
            Dim sqlcommand1 As New OleDbCommand(strComm1.ToString, sqlconnection1)
            sqlcommand1.Parameters.Add("@Emp_Department", OleDbType.Integer).Value = UE_DEPT_ID
            sqlcommand1.Parameters.Add("@Emp_Company", OleDbType.Integer).Value = UE_COM_ID
            sqlcommand1.Connection.Open()
            sqlcommand1.ExecuteNonQuery()
            sqlcommand1.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Start Special Fix 
    Public Shared Function AddNewSpecialFix(ByVal Emp_ID As Integer, ByVal Fix_Topic As String, ByVal Fix_Value As Integer, ByVal Fix_Type As Integer, ByVal Fix_Sos As Boolean, ByVal Fix_Enable As Boolean) As Boolean
        ' Inserts one special-fix row for an employee. Fix_Value arrives as an Integer but is
        ' bound as Double, so the stored number is the whole value converted, for example 15
        ' becomes 15.0.
        Try
            ' The six VALUES markers are matched to the six Add calls by position, not by name.
            Dim strCom As New StringBuilder
            strCom.Append("INSERT INTO ALL_EmployeeSpecialFix(Emp_ID,SpecialFix_Topic,")
            strCom.Append("SpecialFix_Value,SpecialFix_Type,SpecialFix_Sos,SpecialFix_Enable) ")
            strCom.Append("VALUES (@Emp_ID,@SpecialFix_Topic,")
            strCom.Append("@SpecialFix_Value,@SpecialFix_Type,@SpecialFix_Sos,@SpecialFix_Enable) ")
            Using sqlconnection As New OleDbConnection(App_strConnection)
            Dim sqlcommand As New OleDbCommand(strCom.ToString, sqlconnection)
            sqlcommand.Parameters.Add("@Emp_ID", OleDbType.Integer).Value = Emp_ID
            sqlcommand.Parameters.Add("@SpecialFix_Topic", OleDbType.Char).Value = Fix_Topic
            sqlcommand.Parameters.Add("@SpecialFix_Value", OleDbType.Double).Value = Fix_Value
            sqlcommand.Parameters.Add("@SpecialFix_Type", OleDbType.Integer).Value = Fix_Type
            sqlcommand.Parameters.Add("@SpecialFix_Sos", OleDbType.Boolean).Value = Fix_Sos
            sqlcommand.Parameters.Add("@SpecialFix_Enable", OleDbType.Boolean).Value = Fix_Enable
            sqlcommand.Connection.Open()
            sqlcommand.ExecuteNonQuery()
            sqlcommand.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rewrites every column of one special-fix row chosen by SpecialFix_ID, including Emp_ID, so
    ''' the same call can also reassign the row to a different employee.
    ''' </summary>
    Public Shared Function UpdateSpecialFix(ByVal FixID As Integer, ByVal Emp_ID As Integer, ByVal Fix_Topic As String, ByVal Fix_Value As Integer, ByVal Fix_Type As Integer, ByVal Fix_Sos As Boolean, ByVal Fix_Enable As Boolean) As Boolean
        Try
            Dim strCom As New StringBuilder
            strCom.Append("UPDATE ALL_EmployeeSpecialFix SET Emp_ID=@Emp_ID,")
            strCom.Append("SpecialFix_Topic=@SpecialFix_Topic,")
            strCom.Append("SpecialFix_Value=@SpecialFix_Value,")
            strCom.Append("SpecialFix_Type=@SpecialFix_Type,")
            strCom.Append("SpecialFix_Sos=@SpecialFix_Sos,")
            strCom.Append("SpecialFix_Enable=@SpecialFix_Enable")
            strCom.Append(" WHERE SpecialFix_ID =" & FixID)
            Using sqlconnection As New OleDbConnection(App_strConnection)
            Dim sqlcommand As New OleDbCommand(strCom.ToString, sqlconnection)
            sqlcommand.Parameters.Add("@Emp_ID", OleDbType.Integer).Value = Emp_ID
            sqlcommand.Parameters.Add("@SpecialFix_Topic", OleDbType.Char).Value = Fix_Topic
            sqlcommand.Parameters.Add("@SpecialFix_Value", OleDbType.Double).Value = Fix_Value
            sqlcommand.Parameters.Add("@SpecialFix_Type", OleDbType.Integer).Value = Fix_Type
            sqlcommand.Parameters.Add("@SpecialFix_Sos", OleDbType.Boolean).Value = Fix_Sos
            sqlcommand.Parameters.Add("@SpecialFix_Enable", OleDbType.Boolean).Value = Fix_Enable
            sqlcommand.Connection.Open()
            sqlcommand.ExecuteNonQuery()
            sqlcommand.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Removes one special-fix row by its own id, and returns True whether or not a row matched.
    ''' </summary>
    Public Shared Function DeleteSpecialFix(ByVal FixID As Integer) As Boolean
        Try
            Dim strCom As String
            strCom = "DELETE FROM ALL_EmployeeSpecialFix WHERE SpecialFix_ID = " & FixID
            Using connection As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(strCom, connection)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    'Start Salary 
    Public Shared Function AddNewSalary(ByVal NewData() As Object) As Boolean
        ' Inserts one income row from a 19-element Object array in column order: 0 employee id,
        ' 1–2 dates, 3 salary, 4–9 overtime rates, 10 absence deduction, 11–14 flags, 15–16 LE
        ' type and value, 17 work type and 18 enable. Values are converted by the provider at
        ' execution, so an element that cannot convert, such as "abc" for salary, throws and
        ' yields False.
        Try
            Dim strCom As New StringBuilder
            strCom.Append("INSERT INTO ALL_EmployeeIncome(Emp_ID,Emp_DateBegin,Emp_DateEnd,Emp_Salary,Emp_OT_Hr10,")
            strCom.Append("Emp_OT_Hr15,Emp_OT_Hr20,Emp_OT_Hr25,Emp_OT_Hr30,Emp_OT_Hr35,Emp_AbsentDec,")
            strCom.Append("Emp_Cal_Select,Emp_Cal_Sos,Emp_Sos_Base,Emp_Hr_Div,")
            strCom.Append("Emp_LE_Type,Emp_LE_Value,Emp_Work_Type,Emp_Enable)")
            strCom.Append(" VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)")
            Using connection As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(strCom.ToString, connection)
            cmd.Parameters.Add("@Emp_ID", OleDbType.Integer).Value = NewData(0)
            cmd.Parameters.Add("@Emp_DateBegin", OleDbType.Date).Value = NewData(1)
            cmd.Parameters.Add("@Emp_DateEnd", OleDbType.Date).Value = NewData(2)
            cmd.Parameters.Add("@Emp_Salary", OleDbType.Double).Value = NewData(3)
            cmd.Parameters.Add("@Emp_OT_Hr10", OleDbType.Double).Value = NewData(4)
            cmd.Parameters.Add("@Emp_OT_Hr15", OleDbType.Double).Value = NewData(5)
            cmd.Parameters.Add("@Emp_OT_Hr20", OleDbType.Double).Value = NewData(6)
            cmd.Parameters.Add("@Emp_OT_Hr25", OleDbType.Double).Value = NewData(7)
            cmd.Parameters.Add("@Emp_OT_Hr30", OleDbType.Double).Value = NewData(8)
            cmd.Parameters.Add("@Emp_OT_Hr35", OleDbType.Double).Value = NewData(9)
            cmd.Parameters.Add("@Emp_AbsentDec", OleDbType.Double).Value = NewData(10)
            cmd.Parameters.Add("@Emp_Cal_Select", OleDbType.Boolean).Value = NewData(11)
            cmd.Parameters.Add("@Emp_Cal_Sos", OleDbType.Boolean).Value = NewData(12)
            cmd.Parameters.Add("@Emp_Sos_Base", OleDbType.Boolean).Value = NewData(13)
            cmd.Parameters.Add("@Emp_Hr_Div", OleDbType.Boolean).Value = NewData(14)
            cmd.Parameters.Add("@Emp_LE_Type", OleDbType.Integer).Value = NewData(15)
            cmd.Parameters.Add("@Emp_LE_Value", OleDbType.Double).Value = NewData(16)
            ' The work type is bound as character data in this table, so whatever element 17 holds
            ' is sent as text.
            cmd.Parameters.Add("@Emp_Work_Type", OleDbType.Char).Value = NewData(17)
            cmd.Parameters.Add("@Emp_Enable", OleDbType.Boolean).Value = NewData(18)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Uses the same array layout as AddNewSalary but does not read index 0, so an array built for
    ''' the insert can be passed unchanged. The row is chosen by Emp_No, which the caller passes
    ''' separately.
    ''' </summary>
    Public Shared Function UpdateSalary(ByVal UpSalEmpNo As Integer, ByVal NewData() As Object) As Boolean
        Try
            Dim strCom As New StringBuilder
            strCom.Append("UPDATE ALL_EmployeeIncome SET Emp_DateBegin=?,Emp_DateEnd=?,Emp_Salary=?,Emp_OT_Hr10=?,")
            strCom.Append("Emp_OT_Hr15=?,Emp_OT_Hr20=?,Emp_OT_Hr25=?,Emp_OT_Hr30=?,Emp_OT_Hr35=?,Emp_AbsentDec=?,")
            strCom.Append("Emp_Cal_Select=?,Emp_Cal_Sos=?,Emp_Sos_Base=?,Emp_Hr_Div=?,")
            strCom.Append("Emp_LE_Type=?,Emp_LE_Value=?,Emp_Work_Type=?,Emp_Enable=?")
            ' Emp_No is spliced into the text, so the 18 ? markers all belong to the SET clause
            ' and map to array indexes 1 to 18.
            strCom.Append(" WHERE Emp_No =" & UpSalEmpNo)
            Using connection As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(strCom.ToString, connection)
            cmd.Parameters.Add("@Emp_DateBegin", OleDbType.Date).Value = NewData(1)
            cmd.Parameters.Add("@Emp_DateEnd", OleDbType.Date).Value = NewData(2)
            cmd.Parameters.Add("@Emp_Salary", OleDbType.Double).Value = NewData(3)
            cmd.Parameters.Add("@Emp_OT_Hr10", OleDbType.Double).Value = NewData(4)
            cmd.Parameters.Add("@Emp_OT_Hr15", OleDbType.Double).Value = NewData(5)
            cmd.Parameters.Add("@Emp_OT_Hr20", OleDbType.Double).Value = NewData(6)
            cmd.Parameters.Add("@Emp_OT_Hr25", OleDbType.Double).Value = NewData(7)
            cmd.Parameters.Add("@Emp_OT_Hr30", OleDbType.Double).Value = NewData(8)
            cmd.Parameters.Add("@Emp_OT_Hr35", OleDbType.Double).Value = NewData(9)
            cmd.Parameters.Add("@Emp_AbsentDec", OleDbType.Double).Value = NewData(10)
            cmd.Parameters.Add("@Emp_Cal_Select", OleDbType.Boolean).Value = NewData(11)
            cmd.Parameters.Add("@Emp_Cal_Sos", OleDbType.Boolean).Value = NewData(12)
            cmd.Parameters.Add("@Emp_Sos_Base", OleDbType.Boolean).Value = NewData(13)
            cmd.Parameters.Add("@Emp_Hr_Div", OleDbType.Boolean).Value = NewData(14)
            cmd.Parameters.Add("@Emp_LE_Type", OleDbType.Integer).Value = NewData(15)
            cmd.Parameters.Add("@Emp_LE_Value", OleDbType.Double).Value = NewData(16)
            cmd.Parameters.Add("@Emp_Work_Type", OleDbType.Char).Value = NewData(17)
            cmd.Parameters.Add("@Emp_Enable", OleDbType.Boolean).Value = NewData(18)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes a single income row by Emp_No; other income rows of the same employee are untouched.
    ''' </summary>
    Public Shared Function DeleteSalary(ByVal UpSalEmpNo As Integer) As Boolean
        Try
            Dim strCom As String
            strCom = "DELETE FROM ALL_EmployeeIncome WHERE Emp_No = " & UpSalEmpNo
            Using connection As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(strCom, connection)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    'Start For Backup Restore
    Public Shared Function UpdateEmployeePrivilege(ByVal EmployeeID As Integer, ByVal NewPrivilege As Integer) As Boolean
        ' Sets only the privilege of one employee; the function name's backup-and-restore grouping
        ' comes from the comment above it.
        Try
            Dim strCom As New StringBuilder
            strCom.Append("UPDATE ALL_Employee SET ")
            strCom.Append("Emp_privilege = ?")
            strCom.Append(" WHERE Emp_Id = " & EmployeeID)
            Using sqlconnection As New OleDbConnection(App_strConnection)
            Dim sqlcommand As New OleDbCommand(strCom.ToString, sqlconnection)
            sqlcommand.Parameters.Add("@Emp_privilege", OleDbType.Integer).Value = NewPrivilege
            sqlcommand.Connection.Open()
            sqlcommand.ExecuteNonQuery()
            sqlcommand.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The device password arrives as an Integer and is turned into text with CStr before RCrypt.
    ''' For example 1234 is stored from "1234", and a value with leading zeros such as 0012 can only
    ''' arrive as 12, so it is stored from "12".
    ''' </summary>
    Public Shared Function UpdateEmployeeDevicePassword(ByVal EmployeeID As Integer, ByVal NewPassword As Integer) As Boolean
        Try
            Dim strCom As New StringBuilder
            strCom.Append("UPDATE ALL_Employee SET ")
            strCom.Append("Emp_Password = ?")
            strCom.Append(" WHERE Emp_ID = " & EmployeeID)
            Using sqlconnection As New OleDbConnection(App_strConnection)
            Dim sqlcommand As New OleDbCommand(strCom.ToString, sqlconnection)
            sqlcommand.Parameters.Add("@Emp_Password", OleDbType.VarChar).Value = StringCrypt.RCrypt(CStr(NewPassword))
            sqlcommand.Connection.Open()
            sqlcommand.ExecuteNonQuery()
            sqlcommand.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets only the card id; other employee columns keep their stored values.
    ''' </summary>
    Public Shared Function UpdateEmployeeCardID(ByVal EmployeeID As Integer, ByVal NewCardID As Integer) As Boolean
        Try
            Dim strCom As New StringBuilder
            strCom.Append("UPDATE ALL_Employee SET ")
            strCom.Append("Emp_CardID = ?")
            strCom.Append(" WHERE Emp_Id = " & EmployeeID)
            Using sqlconnection As New OleDbConnection(App_strConnection)
            Dim sqlcommand As New OleDbCommand(strCom.ToString, sqlconnection)
            sqlcommand.Parameters.Add("@Emp_CardID", OleDbType.Integer).Value = NewCardID
            sqlcommand.Connection.Open()
            sqlcommand.ExecuteNonQuery()
            sqlcommand.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Stores the time-zone string exactly as given, with no format check here.
    ''' </summary>
    Public Shared Function UpdateEmployeeTimeZone(ByVal EmployeeID As Integer, ByVal TimeZone As String) As Boolean
        Try
            Dim strCom As New StringBuilder
            strCom.Append("UPDATE ALL_Employee SET ")
            strCom.Append("Emp_TimeZone = ?")
            strCom.Append(" WHERE Emp_Id = " & EmployeeID)
            Using sqlconnection As New OleDbConnection(App_strConnection)
            Dim sqlcommand As New OleDbCommand(strCom.ToString, sqlconnection)
            sqlcommand.Parameters.Add("@Emp_TimeZone", OleDbType.VarChar).Value = TimeZone
            sqlcommand.Connection.Open()
            sqlcommand.ExecuteNonQuery()
            sqlcommand.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The group arrives as a String and is bound as VarChar text, while AddNewEmployee binds the
    ''' same column from an Integer.
    ''' </summary>
    Public Shared Function UpdateEmployeeGroup(ByVal EmployeeID As Integer, ByVal Group As String) As Boolean
        Try
            Dim strCom As New StringBuilder
            strCom.Append("UPDATE ALL_Employee SET ")
            strCom.Append("Emp_Group = ?")
            strCom.Append(" WHERE Emp_Id = " & EmployeeID)
            Using sqlconnection As New OleDbConnection(App_strConnection)
            Dim sqlcommand As New OleDbCommand(strCom.ToString, sqlconnection)
            sqlcommand.Parameters.Add("@Emp_Group", OleDbType.VarChar).Value = Group
            sqlcommand.Connection.Open()
            sqlcommand.ExecuteNonQuery()
            sqlcommand.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one leave-limit row for an employee and year. NewData20 must hold at least 20
    ''' values, with index 0 going to LV_01 and index 19 to LV_20, and a shorter array throws and
    ''' returns False. No check is made here for an existing row with the same employee and year.
    ''' </summary>
    Public Shared Function AddNewLeaveLimit(ByVal Emp_ID As Integer, ByVal Year As Integer, ByVal NewData20() As Double) As Boolean
        Try
            Dim strCom As New StringBuilder
            strCom.Append("INSERT INTO ALL_EmployeeLeaveLimit(LV_EmpID,LV_Year,LV_01,LV_02,LV_03,")
            strCom.Append("LV_04,LV_05,LV_06,LV_07,LV_08,LV_09,LV_10,LV_11,LV_12,LV_13,")
            strCom.Append("LV_14,LV_15,LV_16,LV_17,LV_18,LV_19,LV_20)")
            ' Two key markers followed by twenty value markers, 22 in all, matched by position to
            ' the Add calls below.
            strCom.Append(" VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)")
            Using connection As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(strCom.ToString, connection)
            cmd.Parameters.Add("@LV_EmpID", OleDbType.Integer).Value = Emp_ID
            cmd.Parameters.Add("@LV_Year", OleDbType.Integer).Value = Year
            cmd.Parameters.Add("@LV_01", OleDbType.Double).Value = NewData20(0)
            cmd.Parameters.Add("@LV_02", OleDbType.Double).Value = NewData20(1)
            cmd.Parameters.Add("@LV_03", OleDbType.Double).Value = NewData20(2)
            cmd.Parameters.Add("@LV_04", OleDbType.Double).Value = NewData20(3)
            cmd.Parameters.Add("@LV_05", OleDbType.Double).Value = NewData20(4)
            cmd.Parameters.Add("@LV_06", OleDbType.Double).Value = NewData20(5)
            cmd.Parameters.Add("@LV_07", OleDbType.Double).Value = NewData20(6)
            cmd.Parameters.Add("@LV_08", OleDbType.Double).Value = NewData20(7)
            cmd.Parameters.Add("@LV_09", OleDbType.Double).Value = NewData20(8)
            cmd.Parameters.Add("@LV_10", OleDbType.Double).Value = NewData20(9)
            cmd.Parameters.Add("@LV_11", OleDbType.Double).Value = NewData20(10)
            cmd.Parameters.Add("@LV_12", OleDbType.Double).Value = NewData20(11)
            cmd.Parameters.Add("@LV_13", OleDbType.Double).Value = NewData20(12)
            cmd.Parameters.Add("@LV_14", OleDbType.Double).Value = NewData20(13)
            cmd.Parameters.Add("@LV_15", OleDbType.Double).Value = NewData20(14)
            cmd.Parameters.Add("@LV_16", OleDbType.Double).Value = NewData20(15)
            cmd.Parameters.Add("@LV_17", OleDbType.Double).Value = NewData20(16)
            cmd.Parameters.Add("@LV_18", OleDbType.Double).Value = NewData20(17)
            cmd.Parameters.Add("@LV_19", OleDbType.Double).Value = NewData20(18)
            cmd.Parameters.Add("@LV_20", OleDbType.Double).Value = NewData20(19)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Overwrites all twenty limits of the row chosen by employee id and year, with the same index
    ''' mapping as AddNewLeaveLimit. A missing row changes nothing and still returns True.
    ''' </summary>
    Public Shared Function UpdateLeaveLimit(ByVal Emp_ID As Integer, ByVal Year As Integer, ByVal NewData20() As Double) As Boolean
        Try
            Dim strCom As New StringBuilder
            strCom.Append("UPDATE ALL_EmployeeLeaveLimit SET LV_01=?,LV_02=?,LV_03=?,")
            strCom.Append("LV_04=?,LV_05=?,LV_06=?,LV_07=?,LV_08=?,LV_09=?,LV_10=?,LV_11=?,LV_12=?,LV_13=?,")
            strCom.Append("LV_14=?,LV_15=?,LV_16=?,LV_17=?,LV_18=?,LV_19=?,LV_20=?")
            ' Both key values are spliced into the text, so every ? marker belongs to the SET
            ' list.
            strCom.Append(" WHERE LV_EmpID=" & Emp_ID & " AND LV_Year =" & Year)
            Using connection As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(strCom.ToString, connection)
            cmd.Parameters.Add("@LV_01", OleDbType.Double).Value = NewData20(0)
            cmd.Parameters.Add("@LV_02", OleDbType.Double).Value = NewData20(1)
            cmd.Parameters.Add("@LV_03", OleDbType.Double).Value = NewData20(2)
            cmd.Parameters.Add("@LV_04", OleDbType.Double).Value = NewData20(3)
            cmd.Parameters.Add("@LV_05", OleDbType.Double).Value = NewData20(4)
            cmd.Parameters.Add("@LV_06", OleDbType.Double).Value = NewData20(5)
            cmd.Parameters.Add("@LV_07", OleDbType.Double).Value = NewData20(6)
            cmd.Parameters.Add("@LV_08", OleDbType.Double).Value = NewData20(7)
            cmd.Parameters.Add("@LV_09", OleDbType.Double).Value = NewData20(8)
            cmd.Parameters.Add("@LV_10", OleDbType.Double).Value = NewData20(9)
            cmd.Parameters.Add("@LV_11", OleDbType.Double).Value = NewData20(10)
            cmd.Parameters.Add("@LV_12", OleDbType.Double).Value = NewData20(11)
            cmd.Parameters.Add("@LV_13", OleDbType.Double).Value = NewData20(12)
            cmd.Parameters.Add("@LV_14", OleDbType.Double).Value = NewData20(13)
            cmd.Parameters.Add("@LV_15", OleDbType.Double).Value = NewData20(14)
            cmd.Parameters.Add("@LV_16", OleDbType.Double).Value = NewData20(15)
            cmd.Parameters.Add("@LV_17", OleDbType.Double).Value = NewData20(16)
            cmd.Parameters.Add("@LV_18", OleDbType.Double).Value = NewData20(17)
            cmd.Parameters.Add("@LV_19", OleDbType.Double).Value = NewData20(18)
            cmd.Parameters.Add("@LV_20", OleDbType.Double).Value = NewData20(19)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes the leave-limit rows that match both the employee id and the year; other years for
    ''' the same employee are kept.
    ''' </summary>
    Public Shared Function DeleteLeaveLimit(ByVal EmpID As Integer, EmpLVyear As Integer) As Boolean
        Try
            Dim strCom As String
            strCom = "DELETE FROM ALL_EmployeeLeaveLimit WHERE LV_EmpID=" & EmpID & " AND LV_Year =" & EmpLVyear
            Using connection As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(strCom, connection)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Stores the rule string in Emp_TimeRule as given. It is the only writer of that column in
    ''' this class, and AddNewEmployee leaves it unset.
    ''' </summary>
    Public Shared Function UpdateEmployeeTimeRule(ByVal EmployeeID As Integer, ByVal RuleString As String) As Boolean
        Try
            Dim strCom As New StringBuilder
            strCom.Append("UPDATE ALL_Employee SET ")
            strCom.Append("Emp_TimeRule = ?")
            strCom.Append(" WHERE Emp_Id = " & EmployeeID)
            Using sqlconnection As New OleDbConnection(App_strConnection)
            Dim sqlcommand As New OleDbCommand(strCom.ToString, sqlconnection)
            sqlcommand.Parameters.Add("@Emp_TimeRule", OleDbType.VarChar).Value = RuleString
            sqlcommand.Connection.Open()
            sqlcommand.ExecuteNonQuery()
            sqlcommand.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
End Namespace
