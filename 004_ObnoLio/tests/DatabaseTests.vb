''' <summary>
''' The Access database as the Query classes use it (through the OleDb stand-in on SQLite): a row's
''' whole life, the column names of a join, and the Jet rules the jobs rest on.
''' </summary>
Public Class DatabaseTests

    Private Shared Function Table(ByVal columns As String, ByVal from As String, ByVal condition As String) As DataTable
        Dim result As DataTable = Nothing, empty As Boolean
        Assert.True(SytaToDatabase.QuerySelectCommand.GetTable(columns, from, condition, result, empty))
        Return result
    End Function

    <Fact>
    Public Sub ParametersAreTakenInTheOrderTheyWereAdded()
        FreshDatabase()
        SytaToDatabase.QueryDeviceConnection.AddNew("1", "A", 1, "", "", "", "", "")
        SytaToDatabase.QueryDeviceConnection.AddNew("2", "B", 1, "", "", "", "", "")
        ' @Device_ID is added last, for the marker at the end of the statement.
        Assert.True(SytaToDatabase.QueryDeviceConnection.Update("2", "7", "Moved", 3, "10.0.0.9", "5005", "9600", "1", "USB"))
        Dim rows As DataRowCollection = Table("*", "Device_Connection", "ORDER BY Device_ID ASC").Rows
        Assert.Equal("A", rows(0)("Device_Name"))
        Assert.Equal({"7", "Moved", "3", "10.0.0.9", "USB"}, {rows(1)("Device_SN"), rows(1)("Device_Name"), rows(1)("Device_Series").ToString, rows(1)("Device_IP"), rows(1)("Device_ConnectType")})

        ' Four parameters for three markers: the one left over is not used.
        Assert.True(SytaToDatabase.QueryAllLogData.AddNewSoftlog("admin", 3, "detail"))
        Dim log As DataRow = Table("*", "ALL_LogData", "").Rows(0)
        Assert.Equal({"admin", "3"}, {log("Log_User"), log("Log_Action").ToString})
    End Sub

    <Fact>
    Public Sub DatesAndYesNoValuesComeBackTyped()
        FreshDatabase()
        Assert.True(SytaToDatabase.QueryAllHoliday.AddNewHoliday("New year", #1/5/2011#, #1/6/2011#))
        Dim day As Date = #1/5/2011#
        ' The schedule forms write the CDate text as year first or day first.
        For Each form As String In {"yyyy/MM/dd", "dd/MM/yyyy"}
            Dim rows As DataRowCollection = Table("*", "ALL_Holiday", "WHERE Holiday_DateBegin BETWEEN Cdate('" & day.ToString(form) & "') And Cdate('" & day.AddDays(1).ToString(form) & "')").Rows
            Assert.Equal(1, rows.Count)
            Assert.Equal(#1/6/2011#, rows(0)("Holiday_DateEnd"))
        Next
        Assert.Equal(0, Table("*", "ALL_Holiday", "WHERE Holiday_DateBegin BETWEEN Cdate('2011/01/06') And Cdate('2011/01/07')").Rows.Count)

        SytaToDatabase.QueryEmpLeaveName.AddNew("Sick", True)
        SytaToDatabase.QueryEmpLeaveName.AddNew("Own", False)
        Assert.Equal(New Object() {True, False}, Table("*", "ALL_LeaveName", "ORDER BY Leave_ID ASC").Rows.Cast(Of DataRow).Select(Function(r) r("Leave_IncDec")).ToArray())

        ' An expression has no declared type; the login reads Max(...) as a Date.
        SytaToDatabase.QueryAllLogData.AddNewSoftlog("admin", 1, "")
        Assert.IsType(Of Date)(Table("Max(Log_Date)as MaxDate", "ALL_LogData", "").Rows(0)("MaxDate"))
    End Sub

End Class
