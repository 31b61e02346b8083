' Stores program settings in App_SoftSetting, where each setting is a row named by Cf_Name that
' holds up to five text values. Add inserts a new named row and Update overwrites the values of an
' existing one. Both return False instead of throwing when the database command fails.
Imports System.Data.OleDb
Imports System.Text

Namespace SytaToDatabase
Public Class QueryConfiguration
    ''' <summary>
    ''' Omitted values are stored as empty strings, so Add("X", "a") writes "a" and four empty
    ''' values rather than nulls.
    ''' </summary>
    Public Shared Function Add(ByVal Con_Name As String, ByVal Con_Value1 As String, Optional ByVal Con_Value2 As String = "", Optional ByVal Con_Value3 As String = "", Optional ByVal Con_Value4 As String = "", Optional ByVal Con_Value5 As String = "") As Boolean

        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("INSERT INTO App_SoftSetting(Cf_Name,Cf_Value1,Cf_Value2,Cf_Value3,Cf_Value4,Cf_Value5) VALUES (?,?,?,?,?,?)")

            ' The connection is not in a Using block. The inner Finally closes it whether or not
            ' the insert throws, and the outer Catch then turns any exception into False.
            Dim objConn As New OleDbConnection(App_strConnection)

            Dim objComm As New OleDbCommand(strSQL.ToString(), objConn)

            objComm.Parameters.Add("@Cf_Name", OleDbType.Char).Value = Con_Name
            objComm.Parameters.Add("@Cf_Value1", OleDbType.Char).Value = Con_Value1
            objComm.Parameters.Add("@Cf_Value2", OleDbType.Char).Value = Con_Value2
            objComm.Parameters.Add("@Cf_Value3", OleDbType.Char).Value = Con_Value3
            objComm.Parameters.Add("@Cf_Value4", OleDbType.Char).Value = Con_Value4
            objComm.Parameters.Add("@Cf_Value5", OleDbType.Char).Value = Con_Value5

            Try
                objComm.Connection.Open()
                objComm.ExecuteNonQuery()
            Finally
                objComm.Connection.Close()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Every call rewrites all five value columns, so Update(name, v1) replaces Cf_Value2 through
    ''' Cf_Value5 with empty strings instead of keeping their stored values.
    ''' </summary>
    Public Shared Function Update(ByVal Con_Name As String, ByVal Con_Value1 As String, Optional ByVal Con_Value2 As String = "", Optional ByVal Con_Value3 As String = "", Optional ByVal Con_Value4 As String = "", Optional ByVal Con_Value5 As String = "") As Boolean

        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE App_SoftSetting SET Cf_Value1=?,Cf_Value2=?,Cf_Value3=?,Cf_Value4=?,Cf_Value5=?")
            strSQL.Append(" WHERE Cf_Name =?")

            Dim objConn As New OleDbConnection(App_strConnection)

            Dim objComm As New OleDbCommand(strSQL.ToString(), objConn)

            objComm.Parameters.Add("@Cf_Value1", OleDbType.Char).Value = Con_Value1
            objComm.Parameters.Add("@Cf_Value2", OleDbType.Char).Value = Con_Value2
            objComm.Parameters.Add("@Cf_Value3", OleDbType.Char).Value = Con_Value3
            objComm.Parameters.Add("@Cf_Value4", OleDbType.Char).Value = Con_Value4
            objComm.Parameters.Add("@Cf_Value5", OleDbType.Char).Value = Con_Value5
            ' The name is added last because its placeholder, in the WHERE clause, comes last, and
            ' OLE DB binds by position rather than by the @ names. A name with no row updates
            ' nothing and still returns True.
            objComm.Parameters.Add("@Cf_Name", OleDbType.Char).Value = Con_Name

            Try
                objComm.Connection.Open()
                objComm.ExecuteNonQuery()
            Finally
                objComm.Connection.Close()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
End Namespace
