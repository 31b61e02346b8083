Imports ObnoLio
Imports ObnoLio.SytaToDatabase

''' <summary>
''' The query classes written from their callers, run on a fresh copy of the program's database:
''' the rules of the rows no job test reaches through a screen.
''' </summary>
Public Class QueryTests

    Private Shared Function Rows(ByVal Table As String, ByVal Condition As String) As DataTable
        Dim dt As DataTable = Nothing
        Assert.True(QuerySelectCommand.GetTable("*", Table, Condition, dt, False))
        Return dt
    End Function

    ' Time log: a punch saved from a device is read back; deleting an edited clock-in removes
    ' only that employee's clock-in of that minute (FormShiftTime), not the clock-out beside it.
    <Fact>
    Public Sub AttendanceLogIsSavedAndEditedClockInDeleted()
        FreshDatabase()
        Dim t As New Date(2024, 3, 1, 8, 15, 42)
        Assert.True(QueryATTInOut.AddNew("E1", t, 1, 0, 2, "Cable"))
        Assert.True(QueryATTInOut.AddNew("E1", t.AddSeconds(5), 99, 1, 0, "User"))
        Assert.True(QueryATTInOut.AddNew("E2", t, 1, 0, 2, "Cable"))
        Dim dt As DataTable = Rows("ATT_INOUT", "WHERE Emp_ID = 'E1' ORDER BY Emp_InOut ASC")
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal(t, CDate(dt.Rows(0)("Emp_InOut")))
        Assert.Equal(2, CInt(dt.Rows(0)("Emp_Device")))
        Assert.Equal(0, CInt(dt.Rows(0)("Emp_dwInOutMode")))

        Assert.True(QueryATTInOut.Delete("E1", New Date(2024, 3, 1, 8, 15, 0), New Date(2024, 3, 1, 8, 15, 59), 0))
        dt = Rows("ATT_INOUT", "ORDER BY Emp_InOut ASC")
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal(1, dt.Select("Emp_ID = 'E1' AND Emp_dwInOutMode = 1").Length)
        Assert.Equal(1, dt.Select("Emp_ID = 'E2'").Length)
    End Sub

    ' Schedule: a day override is added, changed and deleted for that employee and date only.
    <Fact>
    Public Sub ScheduleDayOverrideIsAddedChangedAndDeleted()
        FreshDatabase()
        Dim d As New Date(2024, 3, 5)
        Assert.True(QueryEmpScheduleVar.AddNew(7, d, "W3"))
        Assert.True(QueryEmpScheduleVar.AddNew(7, d.AddDays(1), "W3"))
        Assert.True(QueryEmpScheduleVar.Update(7, d, "H2"))
        Assert.True(QueryEmpScheduleVar.Delete(7, d.AddDays(1)))
        Dim dt As DataTable = Rows("ALL_EmployeeWorkTableVar", "WHERE EmpWork_EmpID = 7")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(d, CDate(dt.Rows(0)("EmpWork_Date")))
        Assert.Equal("H2", dt.Rows(0)("EmpWork_DayIDstr"))
    End Sub

    ' Database upgrade (Module_VerifyDB) adds and updates settings with fewer than five values.
    <Fact>
    Public Sub SettingWithFewerValuesIsSaved()
        FreshDatabase()
        Assert.True(QueryConfiguration.Add("Test_Setting", "No", "0"))
        Assert.True(QueryConfiguration.Update("Test_Setting", "Yes"))
        Dim r As DataRow = Rows("App_SoftSetting", "WHERE Cf_Name = 'Test_Setting'").Rows(0)
        Assert.Equal("Yes", r("Cf_Value1"))
        Assert.Equal("", r("Cf_Value2"))
    End Sub

End Class
