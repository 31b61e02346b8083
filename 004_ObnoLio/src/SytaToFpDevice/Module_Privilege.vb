Imports ObnoLio.ConvertDataType
Imports ObnoLio.SytaToDatabase

Namespace SytaToFpDevice
''' <summary>
''' Privileges of the program's administrators and of the terminal users.
''' </summary>
Module Module_Privilege

    ''' <summary>
    ''' The database Var_AppPrivilege was read from; another one (Form_SET_Database) reads again.
    ''' </summary>
    Private PrivConnection As String

    ''' <summary>
    ''' Privilege number PrivNo of the logged-in administrator (Var_NowAdmin): the Tag of its node in
    ''' FormAdminManage's tree, e.g. 7 "Add/Edit/Delete users privilege". The administrator's
    ''' App_Administrator row is read once per login name and database into Var_Admin_ID,
    ''' Var_Admin_Name and Var_AppPrivilege, so a saved change counts from the next start, as
    ''' FormAdminManage says. A number outside the stored array, or an administrator not found,
    ''' gives False.
    ''' </summary>
    Public Function GetPrivilege(ByVal PrivNo As Integer) As Boolean
        If Var_AppPrivilege Is Nothing OrElse Var_Admin_Name <> Var_NowAdmin OrElse PrivConnection <> App_strConnection Then
            Var_Admin_Name = Var_NowAdmin
            PrivConnection = App_strConnection
            Var_Admin_ID = 0
            Var_AppPrivilege = New Boolean() {}
            Dim DT_Admin As DataTable = Nothing
            Dim DT_AdminFlag As Boolean
            Try
                QuerySelectCommand.GetTable("*", "App_Administrator", "ORDER BY Admin_ID ASC", DT_Admin, DT_AdminFlag)
                For Each rowAdmin As DataRow In DT_Admin.Rows
                    If ObjectByteArrayConverter.ByteArrayToObject(rowAdmin("Admin_Name")) = Var_NowAdmin Then
                        Var_Admin_ID = rowAdmin("Admin_ID")
                        Var_AppPrivilege = ObjectByteArrayConverter.ByteArrayToObject(rowAdmin("Admin_Privilege"))
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try
        End If
        Return PrivNo >= 0 AndAlso PrivNo < Var_AppPrivilege.Length AndAlso Var_AppPrivilege(PrivNo)
    End Function

    ''' <summary>
    ''' Terminal privilege (family "CB", "CZ" or "FK") to Emp_privilege. The database keeps the four
    ''' levels of the employee dialog: 0 User, 1 Enroller, 2 Manager, 3 Supervisor. CZ terminals use
    ''' the same numbers (DeviceGroupTimeZone writes Emp_privilege into CZ user files as it is), and
    ''' no file gives CB or FK other ones, so every family keeps them. A value beyond them takes the
    ''' nearest level, so a terminal administrator stays an administrator.
    ''' </summary>
    Public Function PrivDevice2DB(ByVal DeviceType As String, ByVal DevicePrivilege As Integer) As Integer
        Return NearestLevel(DevicePrivilege)
    End Function

    ''' <summary>
    ''' Emp_privilege to the terminal privilege of the family, the reverse of PrivDevice2DB.
    ''' </summary>
    Public Function PrivDB2Device(ByVal DeviceType As String, ByVal DBPrivilege As Integer) As Integer
        Return NearestLevel(DBPrivilege)
    End Function

    Private Function NearestLevel(ByVal Privilege As Integer) As Integer
        Return Math.Min(Math.Max(Privilege, 0), 3)
    End Function

End Module
End Namespace
