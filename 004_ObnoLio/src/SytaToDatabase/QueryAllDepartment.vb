Imports System.Data.OleDb

Namespace SytaToDatabase
''' <summary>
''' Shared, stateless helpers for ALL_Department. Each opens its own connection per call and reports
''' only success or failure.
''' </summary>
Public Class QueryAllDepartment
    '======Add a new department=========================================
    Public Shared Function AddNewDepartment(ByVal DepartName As String, ByVal CompanyID As Integer, ByVal DepartParent As Integer) As Boolean
        Try
            Dim strSQL As String = "INSERT INTO ALL_Department(Depart_Name,Company_ID,Depart_parent) "
            strSQL &= "VALUES (@Depart_Name,@Company_ID,@Depart_parent)"

            Dim Conn As New OleDbConnection(App_strConnection)
            Dim cmdAddNew As New OleDbCommand(strSQL, Conn)
            ' OLE DB binds parameters by position, not by name, so they must be added in the same
            ' order as the placeholders in the SQL.
            cmdAddNew.Parameters.Add("@Depart_Name", OleDbType.Char).Value = DepartName
            cmdAddNew.Parameters.Add("@Company_ID", OleDbType.Integer).Value = CompanyID
            cmdAddNew.Parameters.Add("@Depart_parent", OleDbType.Integer).Value = DepartParent

            cmdAddNew.Connection.Open()
            cmdAddNew.ExecuteNonQuery()
            cmdAddNew.Connection.Close()

            Return True
        Catch EX As Exception
            Return False
        End Try
    End Function
    '======Update an existing department=========================================
    Public Shared Function UpdateDepartment(ByVal DepartName As String, ByVal CompanyID As Integer, ByVal DepartParent As Integer, ByVal DepartID As Integer) As Boolean
        Try
            Dim strSQL As String = "UPDATE ALL_Department SET Depart_Name = @Depart_Name,"
            strSQL &= "Company_ID = @Company_ID,"
            strSQL &= "Depart_parent = @Depart_parent"
            strSQL &= " WHERE Depart_ID = @Depart_ID"

            Dim Conn As New OleDbConnection(App_strConnection)
            Dim cmdUpdate As New OleDbCommand(strSQL, Conn)

            cmdUpdate.Parameters.Add("@Depart_Name", OleDbType.Char).Value = DepartName
            cmdUpdate.Parameters.Add("@Company_ID", OleDbType.Integer).Value = CompanyID
            cmdUpdate.Parameters.Add("@Depart_parent", OleDbType.Integer).Value = DepartParent
            ' Depart_ID comes last in the SQL, so it must be added last to bind to the WHERE
            ' clause.
            cmdUpdate.Parameters.Add("@Depart_ID", OleDbType.Integer).Value = DepartID

            cmdUpdate.Connection.Open()
            ' The affected-row count is ignored, so an ID that matches no row still returns True.
            cmdUpdate.ExecuteNonQuery()
            cmdUpdate.Connection.Close()

            Return True
        Catch EX As Exception
            Return False
        End Try
    End Function
    '======Delete an existing department=========================================
    Public Shared Function DeleteDepartment(ByVal DepartID As Integer) As Boolean
        Try
            Dim strSQL As String = "DELETE FROM ALL_Department Where Depart_ID = @Depart_ID"
            Dim Conn As New OleDbConnection(App_strConnection)
            Dim cmdDelete As New OleDbCommand(strSQL, Conn)
            cmdDelete.Parameters.Add("@Depart_ID", OleDbType.Integer).Value = DepartID
            cmdDelete.Connection.Open()
            cmdDelete.ExecuteNonQuery()
            cmdDelete.Connection.Close()
            Return True
        Catch EX As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
