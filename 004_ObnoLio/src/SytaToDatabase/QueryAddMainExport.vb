' Stores export settings as rows of ALL_ExportOption through OLE DB. AddNew inserts a row, Update
' rewrites all ten settings columns of the row with a given Export_ID, and Delete removes that
' row. Each method opens its own connection from App_strConnection, runs one statement and closes
' it, so calls need no order and share no state except that connection string. Any failure, from
' opening the connection to running the statement, is caught and reported only as a False result.
Imports System.Data.OleDb
Imports System.Text
Namespace SytaToDatabase
Public Class QueryAddMainExport
    ''' <summary>
    ''' Inserts one row and returns True once the statement runs. Export_ID is not in the column
    ''' list, and the method does not return it, so a caller that needs the new ID must look it up.
    ''' </summary>
    Public Shared Function AddNew(ByVal ExportName As String, ByVal ExportType As String, ByVal ExportDestination As String, ByVal ExportCulture As String, _
     ByVal ExportOpenAfter As Boolean, ByVal ExportShowCaption As Boolean, ByVal ExportTableID As Integer, ByVal ExportDosType As Boolean, ByVal ExportExtFunc As String, ByVal ExportEncoding As String) As Boolean
        Try
            Dim strSQL As New System.Text.StringBuilder
            strSQL.Append("INSERT INTO ALL_ExportOption(Export_Name,Export_Type,")
            strSQL.Append("Export_Destination,Export_Culture,Export_OpenAfterExport,Export_CaptionShow,Export_TableID,Export_DosType,Export_ExtFunction,Export_Encoding")
            ' OLE DB binds ? placeholders by position, not by name. The ten Parameters.Add calls
            ' below must therefore stay in the same order as the column list, and the @ names
            ' serve only as labels.
            strSQL.Append(") VALUES (?,?,?,?,?,?,?,?,?,?)")
            Using cn As New OleDbConnection(App_strConnection)
            Dim cm As New OleDbCommand(strSQL.ToString, cn)
            cm.Parameters.Add("@Export_Name", OleDbType.Char).Value = ExportName
            cm.Parameters.Add("@Export_Type", OleDbType.Char).Value = ExportType
            cm.Parameters.Add("@Export_Destination", OleDbType.Char).Value = ExportDestination
            cm.Parameters.Add("@Export_Culture", OleDbType.Char).Value = ExportCulture
            cm.Parameters.Add("@Export_OpenAfterExport", OleDbType.Boolean).Value = ExportOpenAfter
            cm.Parameters.Add("@Export_CaptionShow", OleDbType.Boolean).Value = ExportShowCaption
            cm.Parameters.Add("@Export_TableID", OleDbType.Integer).Value = ExportTableID
            cm.Parameters.Add("@Export_DosType", OleDbType.Boolean).Value = ExportDosType
            cm.Parameters.Add("@Export_ExtFunction", OleDbType.Char).Value = ExportExtFunc
            cm.Parameters.Add("@Export_Encoding", OleDbType.Char).Value = ExportEncoding
            cm.Connection.Open()
            cm.ExecuteNonQuery()
            cm.Connection.Close()
            ' Returning from inside the Using block still disposes the connection.
            Return True
            End Using
        Catch ex As Exception
            ' Any exception ends here, such as a failed Open or a value the column rejects. The
            ' message is dropped and the caller sees only False.
            Return False
        End Try
    End Function
    Public Shared Function Update(ByVal ExportID As Integer, ByVal ExportName As String, ByVal ExportType As String, ByVal ExportDestination As String, ByVal ExportCulture As String, _
     ByVal ExportOpenAfter As Boolean, ByVal ExportShowCaption As Boolean, ByVal ExportTableID As Integer, ByVal ExportDosType As Boolean, ByVal ExportExtFunc As String, ByVal ExportEncoding As String) As Boolean
        Try
            Dim strSQL As New System.Text.StringBuilder
            strSQL.Append("UPDATE ALL_ExportOption SET Export_Name=?,Export_Type=?,")
            strSQL.Append("Export_Destination=?,Export_Culture=?,Export_OpenAfterExport=?,Export_CaptionShow=?,Export_TableID=?,Export_DosType=?,Export_ExtFunction=?,Export_Encoding=?")
            ' ExportID is an Integer, so the concatenated text holds only digits and possibly a
            ' minus sign; for example, 7 gives "WHERE Export_ID =7". The ten ? markers before it
            ' still bind in the order the parameters are added below.
            strSQL.Append(" WHERE Export_ID =" & ExportID)
            Using cn As New OleDbConnection(App_strConnection)
            Dim cm As New OleDbCommand(strSQL.ToString, cn)
            cm.Parameters.Add("@Export_Name", OleDbType.Char).Value = ExportName
            cm.Parameters.Add("@Export_Type", OleDbType.Char).Value = ExportType
            cm.Parameters.Add("@Export_Destination", OleDbType.Char).Value = ExportDestination
            cm.Parameters.Add("@Export_Culture", OleDbType.Char).Value = ExportCulture
            cm.Parameters.Add("@Export_OpenAfterExport", OleDbType.Boolean).Value = ExportOpenAfter
            cm.Parameters.Add("@Export_CaptionShow", OleDbType.Boolean).Value = ExportShowCaption
            cm.Parameters.Add("@Export_TableID", OleDbType.Integer).Value = ExportTableID
            cm.Parameters.Add("@Export_DosType", OleDbType.Boolean).Value = ExportDosType
            cm.Parameters.Add("@Export_ExtFunction", OleDbType.Char).Value = ExportExtFunc
            cm.Parameters.Add("@Export_Encoding", OleDbType.Char).Value = ExportEncoding
            cm.Connection.Open()
            ' If no row has that ID, nothing changes and the method still returns True.
            cm.ExecuteNonQuery()
            cm.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Shared Function Delete(ByVal ExportID As Integer) As Boolean
        Try
            Dim strSQL As String
            ' An ID that matches no row deletes nothing, and the method still returns True.
            strSQL = "DELETE FROM ALL_ExportOption WHERE Export_ID =" & ExportID
            Using cn As New OleDbConnection(App_strConnection)
            Dim cm As New OleDbCommand(strSQL, cn)
            cm.Connection.Open()
            cm.ExecuteNonQuery()
            cm.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
End Namespace
