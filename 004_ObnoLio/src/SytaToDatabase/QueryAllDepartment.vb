Imports System.Data.OleDb

Namespace SytaToDatabase
''' <summary>
''' Shared helpers for ALL_Department. AddNewDepartment opens its own connection and reports only
''' success or failure; the functions of QueryAllDepartment.SaveAndDelete.vb run on the shared
''' AllConnection.
''' </summary>
Partial Public Class QueryAllDepartment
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
            Try
                cmdAddNew.ExecuteNonQuery()
            Finally
                cmdAddNew.Connection.Close()
            End Try

            Return True
        Catch EX As Exception
            Return False
        End Try
    End Function
    '======The shared connection that the department and group functions run on; it follows App_strConnection.
    Private Shared AllConnection As OleDbConnection
    Private Shared ReadOnly Property ClsAllConnection() As Boolean
        Get
            Try
                If AllConnection Is Nothing OrElse AllConnection.ConnectionString <> App_strConnection Then
                    AllConnection = New OleDbConnection(App_strConnection)
                End If
                If AllConnection.State <> ConnectionState.Open Then AllConnection.Open()
                Return True
            Catch EX As Exception
                Return False
            End Try
        End Get
    End Property
End Class
End Namespace
