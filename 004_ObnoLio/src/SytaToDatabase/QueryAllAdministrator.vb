Imports System.Text
Imports System.Data.OleDb
Imports ObnoLio.ConvertDataType
Namespace SytaToDatabase
''' <summary>
''' Shared methods that write administrator rows to App_Administrator through OleDb. Each one opens
''' its own connection from App_strConnection, closes it after executing, and reports success as a
''' Boolean rather than throwing.
''' </summary>
Public Class QueryAllAdministrator

    ''' <summary>
    ''' Inserts one administrator with all four columns stored as binary. It returns True after the
    ''' insert runs, and False if any step throws, including serialisation or opening the
    ''' connection; the exception itself is discarded.
    ''' </summary>
    Public Shared Function AddNewAdmin(ByVal Admin_Name As String, _
                                       ByVal Admin_Password As String, _
                                       ByVal Admin_Priv() As Boolean, ByVal ViewDepart() As String) As Boolean
        Try
            Dim mystringBuild As New StringBuilder
            mystringBuild.Append("INSERT INTO App_Administrator(Admin_Name,Admin_Password,Admin_Privilege,Admin_Viewer")
            ' The four ? placeholders are positional. OleDb binds parameters in the order they are
            ' added, so the Add calls below must stay in the same order as this column list, and
            ' the @ names play no part in matching.
            mystringBuild.Append(") VALUES (?,?,?,?)")

            Dim Condb As New OleDbConnection(App_strConnection)

            Dim cmd As New OleDbCommand(mystringBuild.ToString(), Condb)
            ' Every value, even the name and password strings, goes through
            ' ObjectByteArrayConverter.ObjectToByteArray, so anything reading these columns must
            ' convert back with the matching routine rather than read text.
            Dim NameByteValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(Admin_Name)
            Dim PasswordByteValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(Admin_Password)
            Dim PrivValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(Admin_Priv)
            Dim ViewValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(ViewDepart)
            ' The parameter size is set to each array's own length so the full serialised value is
            ' sent; for example, a 40-byte array gives a size of 40.
            cmd.Parameters.Add("@Admin_Name", OleDbType.LongVarBinary, NameByteValue.Length).Value = NameByteValue
            cmd.Parameters.Add("@Admin_Password", OleDbType.LongVarBinary, PasswordByteValue.Length).Value = PasswordByteValue
            cmd.Parameters.Add("@Admin_Privilege", OleDbType.LongVarBinary, PrivValue.Length).Value = PrivValue
            cmd.Parameters.Add("@Admin_Viewer", OleDbType.LongVarBinary, ViewValue.Length).Value = ViewValue
            cmd.Connection.Open()
            ' The inner Finally closes the connection even when ExecuteNonQuery throws; the
            ' exception then still reaches the outer Catch, which turns it into False.
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            ' True means the statement ran without error, not that a row changed, because the
            ' affected-row count from ExecuteNonQuery is ignored.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rewrites all four columns of the row whose Admin_ID matches. An ID with no row still returns
    ''' True, since nothing checks the count.
    ''' </summary>
    Public Shared Function UpdateAdmin(ByVal Admin_ID As Integer, _
                                       ByVal Admin_Name As String, _
                                       ByVal Admin_Password As String, _
                                       ByVal Admin_Priv() As Boolean, ByVal ViewDepart() As String) As Boolean
        Try
            Dim mystringBuild As New StringBuilder
            mystringBuild.Append("UPDATE App_Administrator SET Admin_Name = ?,")
            mystringBuild.Append("Admin_Password = ?,")
            mystringBuild.Append("Admin_Privilege = ?,")
            mystringBuild.Append("Admin_Viewer = ?")
            ' Admin_ID is an Integer, so the concatenation adds only digits; for example, 7
            ' produces " WHERE Admin_ID = 7". The placeholders above cover only the four value
            ' columns.
            mystringBuild.Append(" WHERE Admin_ID = " & Admin_ID)

            Dim Condb As New OleDbConnection(App_strConnection)

            Dim cmd As New OleDbCommand(mystringBuild.ToString(), Condb)
            Dim NameByteValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(Admin_Name)
            Dim PasswordByteValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(Admin_Password)
            Dim PrivValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(Admin_Priv)
            Dim ViewValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(ViewDepart)
            cmd.Parameters.Add("@Admin_Name", OleDbType.LongVarBinary, NameByteValue.Length).Value = NameByteValue
            cmd.Parameters.Add("@Admin_Password", OleDbType.LongVarBinary, PasswordByteValue.Length).Value = PasswordByteValue
            cmd.Parameters.Add("@Admin_Privilege", OleDbType.LongVarBinary, PrivValue.Length).Value = PrivValue
            cmd.Parameters.Add("@Admin_Viewer", OleDbType.LongVarBinary, ViewValue.Length).Value = ViewValue
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes only the name and password, leaving Admin_Privilege and Admin_Viewer as stored, with
    ''' the same serialisation and positional order as UpdateAdmin.
    ''' </summary>
    Public Shared Function UpdateAdminUser(ByVal Admin_ID As Integer, _
                                       ByVal Admin_Name As String, _
                                       ByVal Admin_Password As String) As Boolean
        Try
            Dim mystringBuild As New StringBuilder
            mystringBuild.Append("UPDATE App_Administrator SET Admin_Name = ?,")
            mystringBuild.Append("Admin_Password = ?")
            mystringBuild.Append(" WHERE Admin_ID = " & Admin_ID)

            Dim Condb As New OleDbConnection(App_strConnection)

            Dim cmd As New OleDbCommand(mystringBuild.ToString(), Condb)
            Dim NameByteValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(Admin_Name)
            Dim PasswordByteValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(Admin_Password)

            cmd.Parameters.Add("@Admin_Name", OleDbType.LongVarBinary, NameByteValue.Length).Value = NameByteValue
            cmd.Parameters.Add("@Admin_Password", OleDbType.LongVarBinary, PasswordByteValue.Length).Value = PasswordByteValue
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces the privilege flags and the viewer list together while keeping the name and
    ''' password; the two parameters are added in the SET order.
    ''' </summary>
    Public Shared Function UpdateAdminPrivilege(ByVal Admin_ID As Integer, ByVal Admin_Priv() As Boolean, ByVal ViewDepart() As String) As Boolean
        Try
            Dim mystringBuild As New StringBuilder
            mystringBuild.Append("UPDATE App_Administrator SET Admin_Privilege = ?,Admin_Viewer = ?")
            mystringBuild.Append(" WHERE Admin_ID = " & Admin_ID)

            Dim Condb As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(mystringBuild.ToString(), Condb)

            Dim PrivValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(Admin_Priv)
            Dim ViewValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(ViewDepart)
            cmd.Parameters.Add("@Admin_Privilege", OleDbType.LongVarBinary, PrivValue.Length).Value = PrivValue
            cmd.Parameters.Add("@Admin_Viewer", OleDbType.LongVarBinary, ViewValue.Length).Value = ViewValue
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Touches only Admin_Viewer, so the stored privilege flags, name and password stay as they
    ''' were.
    ''' </summary>
    Public Shared Function UpdateAdminViewer(ByVal Admin_ID As Integer, ByVal ViewDepart() As String) As Boolean
        Try
            Dim mystringBuild As New StringBuilder
            mystringBuild.Append("UPDATE App_Administrator SET Admin_Viewer = ?")
            mystringBuild.Append(" WHERE Admin_ID = " & Admin_ID)

            Dim Condb As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(mystringBuild.ToString(), Condb)

            Dim ViewValue() As Byte = ObjectByteArrayConverter.ObjectToByteArray(ViewDepart)
            cmd.Parameters.Add("@Admin_Viewer", OleDbType.LongVarBinary, ViewValue.Length).Value = ViewValue
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes by ID using a literal numeric WHERE clause with no parameters. It returns False for
    ''' the protected ID or for any exception.
    ''' </summary>
    Public Shared Function DeleteAdmin(ByVal AdminID As Integer) As Boolean

        Try
            ' ID 1 can never be removed through this method: it returns False before any
            ' connection is created, so callers see the same result as a database failure.
            If AdminID = 1 Then
                Return False
            End If
            Dim DeleteCmd As OleDbCommand
            Dim DeleteStr As String = "DELETE FROM App_Administrator Where Admin_ID = " & AdminID

            Dim DeleteCon As New OleDbConnection(App_strConnection)
            DeleteCmd = New OleDbCommand(DeleteStr, DeleteCon)
            DeleteCmd.Connection.Open()
            Try
                DeleteCmd.ExecuteNonQuery()
            Finally
                DeleteCmd.Connection.Close()
            End Try
            ' As with the updates, True is returned even when no row had the given ID.
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function


End Class
End Namespace
