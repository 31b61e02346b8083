Imports System.IO
Imports System.Windows.Forms
Imports ObnoLio.SytaToDatabase
Imports ObnoLio.SytaToFpDevice

''' <summary>
''' The branches of the program's own device code (Connection, ReadAttLog) that the device jobs
''' from FormMain's menu (DeviceJobTests) do not take, against the stand-in clocks: one text file
''' per clock in the folder OBNOLIO_DEVICES names.
''' </summary>
Public Class DeviceTests

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "obnolio-devices", Guid.NewGuid().ToString("N"))

    Public Sub New()
        TestSupport.LogIn()
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("OBNOLIO_DEVICES", Folder)
    End Sub

    ''' <summary>
    ''' Files the clock at IP:port (a serial clock as COM<port>_1), adds it as FormDeviceManage does,
    ''' maps the slots and connects as FormDeviceConnection does, and returns that form's grid with
    ''' the clock's row connected.
    ''' </summary>
    Private Function ConnectedClock(ByVal Series As String, ByVal IP As String, ByVal Port As String, ByVal FileText As String, Optional ByVal Type As String = "TCP/IP") As DataGridView
        File.WriteAllText(Path.Combine(Folder, If(Type = "TCP/IP", IP & "_" & Port, "COM" & Port & "_1") & ".txt"), FileText)
        Dim DT_Series As DataTable = Nothing, DT_Conn As DataTable = Nothing
        QuerySelectCommand.ReadTable("*", "Device_Series", "", DT_Series)
        Dim SeriesID As Integer = DT_Series.Select("Device_Series = '" & Series & "'")(0)("Device_ID")
        Assert.True(QueryDeviceConnection.AddNew("1", Series & " clock", SeriesID, IP, Port, "115200", "0", Type))
        QuerySelectCommand.ReadTable("*", "Device_Connection", " ORDER BY Device_id ASC", DT_Conn)
        Var_Device.SetArrayDevice(DT_Series, DT_Conn)

        Dim ID As Integer = DT_Conn.Rows(DT_Conn.Rows.Count - 1)("Device_ID")
        Dim Status As Boolean
        Assert.True(Connection.Connection(Series, ID, 1, IP, Port, 115200, 0, Type, Status))
        Dim Grid As New DataGridView With {.AllowUserToAddRows = False}
        For Each Column As String In {"DeviceID", "DeviceSN", "DeviceName", "DeviceFpType", "DeviceType", "DeviceIP", "DeviceStatus"}
            Grid.Columns.Add(Column, Column)
        Next
        Grid.Rows.Add(ID, 1, Series & " clock", Series, Type, IP, LangText("Connected"))
        Grid.Rows(0).Selected = True
        Return Grid
    End Function

    ''' <summary>
    ''' Reads the clocks of the grid into ATT_InOut as FormReadAttLog does (all dates) and returns
    ''' ATT_InOut once the download is done.
    ''' </summary>
    Private Function Downloaded(ByVal Grid As DataGridView) As DataTable
        Dim Emp As DataTable = Nothing, InOut As DataTable = Nothing
        QuerySelectCommand.ReadTable("*", "ALL_Employee", "ORDER BY Emp_SN", Emp)
        QuerySelectCommand.ReadTable("*", "ATT_InOut", "ORDER BY Emp_InOut ASC", InOut)
        ReadAttLog.SyncAtt_To_Database(Grid, Emp, InOut, Date.Today, Date.Today, True)
        WaitFor(Function() ObnoLio.My.MyProject.Forms.FormReadAttLog.btnRead.Enabled)
        QuerySelectCommand.ReadTable("*", "ATT_InOut", "ORDER BY Emp_InOut ASC", InOut)
        Return InOut
    End Function

    ''' <summary>
    ''' Serial clocks (the connection type FormDeviceManage stores) of each family connect through
    ''' their COM port and are read as FormReadAttLog reads them; the program keeps the time to the
    ''' minute. The FK clock reports verify modes offset by 32: 33 is a finger.
    ''' </summary>
    <Theory>
    <InlineData("CZ", "", "1", "1", "RS232/RS485")>
    <InlineData("FK", "", "2", "33", "RS232/RS485")>
    Public Sub RecordsInTheClockGoIntoAttInOut(ByVal Series As String, ByVal IP As String, ByVal Port As String, ByVal Verify As String, ByVal Type As String)
        QueryAllEmployee.AddNewEmployee(7, "E007", "Ann", 1, "1", "Ann", "", 0, 0, 1, "1:0:0", 0, True)
        Dim Grid As DataGridView = ConnectedClock(Series, IP, Port, String.Join(vbTab, "att", "7", "2024-05-01 08:01:30", Verify, "0", "0") & vbLf, Type)
        Dim InOut As DataTable = Downloaded(Grid)
        Assert.Equal(1, InOut.Rows.Count)
        Assert.Equal("E007", InOut.Rows(0)("Emp_ID").ToString)
        Assert.Equal(#5/1/2024 8:01:00 AM#, CDate(InOut.Rows(0)("Emp_InOut")))
    End Sub

    ''' <summary>
    ''' A record already in ATT_InOut (same employee, same minute) is not stored again.
    ''' </summary>
    <Fact>
    Public Sub ARecordAlreadyStoredIsNotStoredAgain()
        QueryAllEmployee.AddNewEmployee(7, "E007", "Ann", 1, "1", "Ann", "", 0, 0, 1, "1:0:0", 0, True)
        Assert.True(QueryATTInOut.AddNew("E007", #5/1/2024 8:01:00 AM#, 1, 0, 0, "Cable"))
        Dim Grid As DataGridView = ConnectedClock("CZ", "127.0.0.1", "4370", String.Join(vbTab, "att", "7", "2024-05-01 08:01:30", "1", "0", "0") & vbLf &
                                                                          String.Join(vbTab, "att", "7", "2024-05-01 17:00:00", "1", "1", "0") & vbLf)
        Dim InOut As DataTable = Downloaded(Grid)
        Assert.Equal({#5/1/2024 8:01:00 AM#, #5/1/2024 5:00:00 PM#}, InOut.Rows.Cast(Of DataRow).Select(Function(r) CDate(r("Emp_InOut"))))
    End Sub

End Class
