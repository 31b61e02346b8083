' Converts between numeric IDs and display names stored in DataTables the caller passes in, with
' Tz reading the Tz_ID and Tz_Name columns and Gz reading Gz_ID and Gz_Name. Each lookup scans
' rows in order and stops at the first match, so duplicate entries resolve to the earliest row.
' Nothing is cached; every call rescans the table it is given.
Imports System.Data
Namespace TzFn
Public Class Tz
    Public Shared Function GetTzName(ByVal TzId As Integer, ByVal dtTz As DataTable) As String

        Try
            ' If no row matches or the table is empty, the result is the ID's text form, so 7
            ' gives "7". The catch returns the same text if dtTz is Nothing or a cell fails to
            ' convert.
            GetTzName = TzId
            For Each Rows As DataRow In dtTz.Rows
                If (CInt(Rows("Tz_ID")) = TzId) Then
                    GetTzName = Rows("Tz_Name")
                    Exit For
                End If
            Next

        Catch ex As Exception
            GetTzName = TzId

        End Try
    End Function

    Public Shared Function GetTzID(ByVal TzName As String, ByVal dtTz As DataTable) As Integer
        Try
            ' The result is 0 when no name matches or the scan throws, so 0 means not found.
            GetTzID = 0
            For Each Rows As DataRow In dtTz.Rows
                If (Rows("Tz_Name") = TzName) Then
                    GetTzID = Rows("Tz_ID")
                    Exit For
                End If
            Next

        Catch ex As Exception
            GetTzID = 0
        End Try
    End Function
End Class

Public Class Gz
    ''' <summary>
    ''' Works the same way as the Tz lookups, using the Gz_ID and Gz_Name columns and the same
    ''' fallback results.
    ''' </summary>
    Public Shared Function GetGzName(ByVal GzId As Integer, ByVal dtGz As DataTable) As String
        Try
            GetGzName = GzId
            For Each Rows As DataRow In dtGz.Rows
                If (CInt(Rows("Gz_ID")) = GzId) Then
                    GetGzName = Rows("Gz_Name")
                    Exit For
                End If
            Next

        Catch ex As Exception
            GetGzName = GzId

        End Try
    End Function
    Public Shared Function GetGzID(ByVal GzName As String, ByVal dtGz As DataTable) As Integer

        Try
            GetGzID = 0
            For Each Rows As DataRow In dtGz.Rows
                If (Rows("Gz_Name") = GzName) Then
                    GetGzID = Rows("Gz_ID")
                    Exit For
                End If
            Next

        Catch ex As Exception
            GetGzID = 0
        End Try
    End Function
End Class

Public Class CmTz
    Public Shared Function GetTable(ByVal ColumeName As String, ByVal TableName As String, ByVal ConditionName As String, ByRef ResultTable As DataTable, ByRef NullFlag As Boolean) As Boolean

        Return Nothing
    End Function
End Class
End Namespace
