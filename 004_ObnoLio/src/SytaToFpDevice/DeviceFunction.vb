Imports System.Text
Imports ObnoLio.SytaToDatabase

Namespace SytaToFpDevice
Module DeviceFunction

    'Get the Device Ver
    Function GetDiviceVer(ByVal deviceID As Integer) As String
        Dim selDB As DataTable = Nothing
        Dim NoRows As Boolean
        Dim DeviceVer As String = ""

        Try
            Dim selSql As New StringBuilder
            selSql.Append("Device_Connection inner join Device_Series ")
            selSql.Append("on Device_Connection.Device_Series=Device_Series.Device_id")

            ' Loads every connection joined to its series, ordered by serial number.
            GetTable("*", selSql.ToString, "ORDER By Device_Connection.Device_SN ASC", selDB, NoRows)

            ' The joined rows are scanned in memory, so if no Device_ID matches, the loop ends and
            ' DeviceVer keeps its empty-string default.
            For Each drDB As DataRow In selDB.Rows
                ' The first row whose Device_Connection.Device_ID matches is used.
                If deviceID = CInt(drDB("Device_Connection.Device_ID")) Then
                    ' Device_Ver is converted implicitly to String, so a DBNull here throws and
                    ' control passes to the Catch.
                    DeviceVer = drDB("Device_Ver")
                    Exit For
                End If
            Next

            GetDiviceVer = DeviceVer
        Catch ex As Exception
            ' On any failure, such as a bad column name or a failed conversion, the caller gets
            ' the empty string.
            GetDiviceVer = DeviceVer
        End Try
    End Function

    'Get the Device Serial Number
    Function GetDiviceSN(ByVal deviceID As Integer) As Integer
        ' Zero is returned both when no row matches and when an error occurs, so callers cannot
        ' tell those cases apart.
        Dim deviceSN As Integer = 0
        Dim selDB As DataTable = Nothing
        Dim NoRows As Boolean

        Try
            Dim selSql As New StringBuilder
            selSql.Append("Device_Connection inner join Device_Series ")
            selSql.Append("on Device_Connection.Device_Series=Device_Series.Device_id")

            GetTable("*", selSql.ToString, "ORDER By Device_Connection.Device_SN ASC", selDB, NoRows)

            For Each drDB As DataRow In selDB.Rows
                ' CInt throws on a DBNull or non-numeric Device_ID, which ends the search through
                ' the Catch.
                If deviceID = CInt(drDB("Device_Connection.Device_ID")) Then
                    deviceSN = drDB("Device_SN")
                    Exit For
                End If
            Next

            GetDiviceSN = deviceSN
        Catch ex As Exception
            ' A failed Device_SN conversion also lands here, returning 0.
            GetDiviceSN = 0
        End Try
    End Function

End Module
End Namespace
