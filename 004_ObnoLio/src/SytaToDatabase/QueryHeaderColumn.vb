' Maintains header-column rows in a table whose name the caller passes as DBName, so the same code
' serves any table that has the HeaderShift_ columns used here. AddHeaderShift creates a column
' hidden and unordered, and TimeShift later sets its visibility flag and position. The other
' updates change the name, width, format, alignment and related settings of a row found by
' HeaderShift_ID. Each method opens its own connection, binds values to ? placeholders by
' position, and reports any exception as False.
Imports System.Data.OleDb
Imports System.Text

Namespace SytaToDatabase
Public Class QueryHeaderColumn

    ''' <summary>
    ''' Writes HeaderShift_Status and HeaderShift_Order together, so showing or hiding a column and
    ''' placing it happen in one statement. The status parameter must be added before the order
    ''' parameter to match the placeholder order.
    ''' </summary>
    Public Shared Function TimeShift(ByVal DBName As String, ByVal THeaderID As Integer, ByVal TStatus As Boolean, ByVal TOrder As Integer) As Boolean
        Try
            Dim strSQL As New StringBuilder
            ' The table name is pasted into the SQL text because a parameter cannot stand for a
            ' table name, so DBName has to name an existing table exactly.
            strSQL.Append("UPDATE " & DBName)
            strSQL.Append(" SET HeaderShift_Status=?,HeaderShift_Order=?")
            ' THeaderID is concatenated as an integer, so a THeaderID of 7 yields " WHERE
            ' HeaderShift_ID =7" and takes no placeholder.
            strSQL.Append(" WHERE HeaderShift_ID =" & THeaderID)

            Using objConn As New OleDbConnection(App_strConnection)
            Dim objComm As New OleDbCommand(strSQL.ToString(), objConn)
            objComm.Parameters.Add("@HeaderShift_Status", OleDbType.Boolean).Value = TStatus
            objComm.Parameters.Add("@HeaderShift_Order", OleDbType.Integer).Value = TOrder


            objComm.Connection.Open()
            objComm.ExecuteNonQuery()
            objComm.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' HeaderShift_ID is not in the column list, so its value is left to the database. The new
    ''' row's ID is not returned, and callers must read it back before using the ID-based updates.
    ''' </summary>
    Public Shared Function AddHeaderShift(ByVal DBName As String, ByVal Hname As String, ByVal Hwidth As Integer, ByVal Hformat As String, ByVal Halign As String, ByVal HField As String, ByVal HType As String, ByVal HUnit As String) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("INSERT INTO " & DBName & "(HeaderShift_Name,HeaderShift_Status,HeaderShift_Order,HeaderShift_Width,")
            strSQL.Append("HeaderShift_Format,HeaderShift_Alignment,HeaderShift_Field,HeaderShift_Type,HeaderShift_Unit")
            strSQL.Append(") VALUES (?,?,?,?,?,?,?,?,?)")

            Using objConn As New OleDbConnection(App_strConnection)
            Dim objComm As New OleDbCommand(strSQL.ToString(), objConn)
            objComm.Parameters.Add("@HeaderShift_Name", OleDbType.Char).Value = Hname
            ' New columns always start with status False and order 0, and TimeShift is the method
            ' here that changes both.
            objComm.Parameters.Add("@HeaderShift_Status", OleDbType.Boolean).Value = False
            objComm.Parameters.Add("@HeaderShift_Order", OleDbType.Integer).Value = 0
            objComm.Parameters.Add("@HeaderShift_Width", OleDbType.Integer).Value = Hwidth
            objComm.Parameters.Add("@HeaderShift_Format", OleDbType.Char).Value = Hformat
            objComm.Parameters.Add("@HeaderShift_Alignment", OleDbType.Char).Value = Halign

            objComm.Parameters.Add("@HeaderShift_Field", OleDbType.Char).Value = HField
            objComm.Parameters.Add("@HeaderShift_Type", OleDbType.Char).Value = HType
            objComm.Parameters.Add("@HeaderShift_Unit", OleDbType.Char).Value = HUnit

            objComm.Connection.Open()
            objComm.ExecuteNonQuery()
            objComm.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes the name, width, format, alignment and unit, but not HeaderShift_Field or
    ''' HeaderShift_Type, which keep the values set at insertion.
    ''' </summary>
    Public Shared Function UpdateHeaderShift(ByVal DBName As String, ByVal Hid As Integer, ByVal Hname As String, ByVal Hwidth As Integer, ByVal Hformat As String, ByVal Halign As String, ByVal Hunit As String) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE " & DBName)
            strSQL.Append(" SET HeaderShift_Name=?,HeaderShift_Width=?,")
            strSQL.Append(" HeaderShift_Format=?,HeaderShift_Alignment=?,")
            strSQL.Append(" HeaderShift_Unit=?")

            strSQL.Append(" WHERE HeaderShift_ID =" & Hid)

            Using objConn As New OleDbConnection(App_strConnection)
            Dim objComm As New OleDbCommand(strSQL.ToString(), objConn)
            objComm.Parameters.Add("@HeaderShift_Name", OleDbType.Char).Value = Hname
            objComm.Parameters.Add("@HeaderShift_Width", OleDbType.Integer).Value = Hwidth
            objComm.Parameters.Add("@HeaderShift_Format", OleDbType.Char).Value = Hformat
            objComm.Parameters.Add("@HeaderShift_Alignment", OleDbType.Char).Value = Halign
            objComm.Parameters.Add("@HeaderShift_Unit", OleDbType.Char).Value = Hunit

            objComm.Connection.Open()
            objComm.ExecuteNonQuery()
            objComm.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' HShow is written to HeaderShift_Status, the same flag TimeShift sets, so this call can show
    ''' or hide a column without changing its order. HeaderShift_Deduct is written here and nowhere
    ''' else in this class.
    ''' </summary>
    Public Shared Function UpdateHeaderLeaveShift(ByVal DBName As String, ByVal Hid As Integer, ByVal Hname As String, ByVal HDeduct As Boolean, ByVal HShow As Boolean, ByVal Hwidth As Integer, ByVal Halign As String) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE " & DBName)
            strSQL.Append(" SET HeaderShift_Name=?,HeaderShift_Deduct=?,HeaderShift_Status=?,")
            strSQL.Append(" HeaderShift_Width=?,HeaderShift_Alignment=?")

            strSQL.Append(" WHERE HeaderShift_ID =" & Hid)

            Using objConn As New OleDbConnection(App_strConnection)
            Dim objComm As New OleDbCommand(strSQL.ToString(), objConn)
            objComm.Parameters.Add("@HeaderShift_Name", OleDbType.Char).Value = Hname
            objComm.Parameters.Add("@HeaderShift_Deduct", OleDbType.Boolean).Value = HDeduct
            objComm.Parameters.Add("@HeaderShift_Status", OleDbType.Boolean).Value = HShow

            ' Width and alignment come after the name and the two flags, keeping the positional
            ' binding aligned with the SET list.
            objComm.Parameters.Add("@HeaderShift_Width", OleDbType.Integer).Value = Hwidth
            objComm.Parameters.Add("@HeaderShift_Alignment", OleDbType.Char).Value = Halign

            objComm.Connection.Open()
            objComm.ExecuteNonQuery()
            objComm.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rewrites only HeaderShift_Format for one row. A HeaderShift_ID with no row leaves the table
    ''' unchanged and the method still returns True.
    ''' </summary>
    Public Shared Function UpdateHeaderFormat(ByVal DBName As String, ByVal Hid As Integer, ByVal Hformat As String) As Boolean
        Try
            Dim strSQL As New StringBuilder

            strSQL.Append("UPDATE " & DBName)
            strSQL.Append(" SET HeaderShift_Format=?")
            strSQL.Append(" WHERE HeaderShift_ID =" & Hid)

            Using objConn As New OleDbConnection(App_strConnection)
            Dim objComm As New OleDbCommand(strSQL.ToString(), objConn)
            objComm.Parameters.Add("@HeaderShift_Format", OleDbType.Char).Value = Hformat

            objComm.Connection.Open()
            objComm.ExecuteNonQuery()
            objComm.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
