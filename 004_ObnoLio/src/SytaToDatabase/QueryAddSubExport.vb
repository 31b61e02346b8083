' Writes rows of the ALL_Export table, one row per caption of an export definition, through OLE DB
' commands opened on the shared App_strConnection string. AddNew inserts a full row, and Update
' rewrites a row's formatting columns, finding the row by export number and caption ID. Delete and
' ModifyOrder each address a single row by its Export_ID. Each method opens and closes its own
' connection, so the calls need no order among themselves. Every method returns True when the
' command ran without an exception, and returns False on any exception, which is caught and
' discarded.
Imports System.Data.OleDb
Imports System.Text

Namespace SytaToDatabase
Public Class QueryAddSubExport
    ''' <summary>
    ''' Values are bound to the fifteen ? placeholders strictly by position, because OLE DB ignores
    ''' the parameter names, so the Add calls below must stay in the same order as the column list.
    ''' </summary>
    Public Shared Function AddNew(ByVal ExportSN As Integer, ByVal CaptionID As Integer, ByVal CaptionText As String, ByVal CaptionOrder As Integer, _
                                  ByVal Length As Integer, ByVal Alignment As String, ByVal Textprefix As String, _
                                  ByVal TextSuffix As String, ByVal SepPrefix As String, ByVal SepSuffix As String, _
                                  ByVal TextStyle As String, ByVal TextFormat As String, ByVal BlankFill As String, _
                                  ByVal ExReplace As String, ByVal ExField As String) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("INSERT INTO ALL_Export(Export_SN,Export_CaptionID,Export_CaptionText,Export_CaptionOrder,")
            strSQL.Append("Export_Length,Export_Alignment,Export_TextPrefix,Export_TextSuffix,Export_SepPrefix,")
            strSQL.Append("Export_SepSuffix,Export_TextStyle,Export_TextFormat,Export_BlankFill,Export_Replace,Export_FieldName")
            strSQL.Append(") VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)")
            ' The Using block disposes the connection even when Open or ExecuteNonQuery throws,
            ' before control reaches the Catch.
            Using objConn As New OleDbConnection(App_strConnection)
            Dim objComm As New OleDbCommand(strSQL.ToString(), objConn)
            objComm.Parameters.Add("@Export_SN", OleDbType.Integer).Value = ExportSN
            objComm.Parameters.Add("@Export_CaptionID", OleDbType.Integer).Value = CaptionID
            objComm.Parameters.Add("@Export_CaptionText", OleDbType.Char).Value = CaptionText
            objComm.Parameters.Add("@Export_CaptionOrder", OleDbType.Integer).Value = CaptionOrder
            objComm.Parameters.Add("@Export_Length", OleDbType.Integer).Value = Length
            objComm.Parameters.Add("@Export_Alignment", OleDbType.Char).Value = Alignment
            objComm.Parameters.Add("@Export_TextPrefix", OleDbType.Char).Value = Textprefix
            objComm.Parameters.Add("@Export_TextSuffix", OleDbType.Char).Value = TextSuffix
            objComm.Parameters.Add("@Export_SepPrefix", OleDbType.Char).Value = SepPrefix
            objComm.Parameters.Add("@Export_SepSuffix", OleDbType.Char).Value = SepSuffix
            objComm.Parameters.Add("@Export_TextStyle", OleDbType.Char).Value = TextStyle
            objComm.Parameters.Add("@Export_TextFormat", OleDbType.Char).Value = TextFormat
            objComm.Parameters.Add("@Export_BlankFill", OleDbType.Char).Value = BlankFill
            objComm.Parameters.Add("@Export_Replace", OleDbType.Char).Value = ExReplace
            objComm.Parameters.Add("@Export_FieldName", OleDbType.Char).Value = ExField
            objComm.Connection.Open()
            ' The affected row count is not checked, so True means only that the statement ran
            ' without error.
            objComm.ExecuteNonQuery()
            objComm.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Neither Export_CaptionOrder nor Export_FieldName is written here. Order changes go through
    ''' ModifyOrder, and the field name keeps the value AddNew stored.
    ''' </summary>
    Public Shared Function Update(ByVal ExportSN As Integer, ByVal CaptionID As Integer, ByVal CaptionText As String, ByVal Length As Integer, ByVal Alignment As String, _
                                  ByVal Textprefix As String, ByVal TextSuffix As String, ByVal SepPrefix As String, _
                                  ByVal SepSuffix As String, ByVal TextStyle As String, ByVal TextFormat As String, ByVal BlankFill As String, ByVal TextReplace As String) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE ALL_Export SET Export_CaptionText=?,")
            strSQL.Append("Export_Length=?,Export_Alignment=?,Export_TextPrefix=?,Export_TextSuffix=?,Export_SepPrefix=?,")
            strSQL.Append("Export_SepSuffix=?,Export_TextStyle=?,Export_TextFormat=?,Export_BlankFill=?,Export_Replace=?")

            ' The key values are concatenated as integers into the SQL text rather than bound, so
            ' they take no ? slot: ExportSN 5 and CaptionID 2 give " WHERE Export_SN =5 And
            ' Export_CaptionID =2". If no row matches, nothing changes and the method still
            ' returns True.
            strSQL.Append(" WHERE Export_SN =" & ExportSN & " And  Export_CaptionID =" & CaptionID)
            Using objConn As New OleDbConnection(App_strConnection)
            Dim objComm As New OleDbCommand(strSQL.ToString(), objConn)

            ' These eleven parameters follow the eleven SET placeholders in order, starting with
            ' the caption text.
            objComm.Parameters.Add("@Export_CaptionText", OleDbType.Char).Value = CaptionText
            objComm.Parameters.Add("@Export_Length", OleDbType.Integer).Value = Length
            objComm.Parameters.Add("@Export_Alignment", OleDbType.Char).Value = Alignment
            objComm.Parameters.Add("@Export_TextPrefix", OleDbType.Char).Value = Textprefix
            objComm.Parameters.Add("@Export_TextSuffix", OleDbType.Char).Value = TextSuffix
            objComm.Parameters.Add("@Export_SepPrefix", OleDbType.Char).Value = SepPrefix
            objComm.Parameters.Add("@Export_SepSuffix", OleDbType.Char).Value = SepSuffix
            objComm.Parameters.Add("@Export_TextStyle", OleDbType.Char).Value = TextStyle
            objComm.Parameters.Add("@Export_TextFormat", OleDbType.Char).Value = TextFormat
            objComm.Parameters.Add("@Export_BlankFill", OleDbType.Char).Value = BlankFill
            objComm.Parameters.Add("@Export_Replace", OleDbType.Char).Value = TextReplace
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
    ''' Removes the row with the given Export_ID, a key separate from the Export_SN and caption ID
    ''' pair used by Update. An ID with no row deletes nothing and still returns True.
    ''' </summary>
    Public Shared Function Delete(ByVal ExportID As Integer) As Boolean
        Try
            Dim strSQL As String = "DELETE FROM ALL_Export WHERE Export_ID =" & ExportID
            Using objConn As New OleDbConnection(App_strConnection)
            Dim objComm As New OleDbCommand(strSQL, objConn)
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
    ''' ModifyOrder(12, 3) builds "UPDATE ALL_Export SET Export_CaptionOrder=? WHERE Export_ID =12"
    ''' and binds 3 to the one placeholder, leaving every other column of that row untouched.
    ''' </summary>
    Public Shared Function ModifyOrder(ByVal ExportID As Integer, ByVal CaptionOrder As Integer) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE ALL_Export SET Export_CaptionOrder=?")
            strSQL.Append(" WHERE Export_ID =" & ExportID)
            Using objConn As New OleDbConnection(App_strConnection)
            Dim objComm As New OleDbCommand(strSQL.ToString(), objConn)
            objComm.Parameters.Add("@Export_CaptionOrder", OleDbType.Integer).Value = CaptionOrder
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
