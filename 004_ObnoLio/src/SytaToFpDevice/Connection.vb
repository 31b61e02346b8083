Namespace SytaToFpDevice
''' <summary>
''' Opens and closes the link to a clock through the control in its Var_Device slot, so
''' SetArrayDevice must have mapped the device first. The series picks the family (CB, CZ, FK) and
''' the connection type the link: "TCP/IP" uses the IP and port, "USB Cable" the device number,
''' the serial types the port as COM port number, and the "USB Drive" types open nothing: the IP
''' column holds the folder of the clock's files, which becomes NowIPAddress.
''' </summary>
Module Connection

    ''' <summary>
    ''' Connects as ConnectDeviceV1 does and, for a CZ clock, attaches the slot's numbered handlers
    ''' in DeviceRealTime to its live events.
    ''' </summary>
    Public Function Connection(ByVal DeviceSeries As String, ByVal DeviceID As Integer, ByVal DeviceSN As Integer, ByVal DeviceIP As String, _
                               ByVal DevicePort As String, ByVal DeviceBaudrate As Integer, ByVal DeviceComKey As Integer, _
                               ByVal ConnectType As String, ByRef ConnectStatus As Boolean) As Boolean
        If ConnectDeviceV1(DeviceSeries, DeviceID, DeviceSN, DeviceIP, DevicePort, DeviceBaudrate, DeviceComKey, ConnectType, ConnectStatus) _
            And DeviceSeries = "CZ" And Not ConnectType.StartsWith("USB Drive") Then
            LiveEvents(DeviceID, True)
            GetFpControl_CZ(DeviceID).RegEvent(DeviceSN, 65535)
        End If
        Return ConnectStatus
    End Function

    ''' <summary>
    ''' Returns True, and sets ConnectStatus, only when the clock answered. Any error counts as a
    ''' failed connection.
    ''' </summary>
    Public Function ConnectDeviceV1(ByVal DeviceSeries As String, ByVal DeviceID As Integer, ByVal DeviceSN As Integer, ByVal DeviceIP As String, _
                                    ByVal DevicePort As String, ByVal DeviceBaudrate As Integer, ByVal DeviceComKey As Integer, _
                                    ByVal ConnectType As String, ByRef ConnectStatus As Boolean) As Boolean
        ConnectStatus = False
        Try
            If ConnectType.StartsWith("USB Drive") Then
                ' The readers add file names such as "AGL_001.txt" straight to NowIPAddress, so it
                ' ends with a separator.
                Var_Grobal.NowIPAddress = DeviceIP.TrimEnd("\"c, "/"c) & IO.Path.DirectorySeparatorChar
                Var_Grobal.NowConnectionType = ConnectType
                ConnectStatus = IO.Directory.Exists(DeviceIP)
            Else
                Select Case DeviceSeries
                    Case "CB"
                        Dim CB As AxSB100PCLib.AxSB100PC = GetFpControl_CB(DeviceID)
                        Select Case ConnectType
                            Case "TCP/IP" : ConnectStatus = CB.ConnectNet(DeviceSN, DeviceIP, CInt(DevicePort), DeviceComKey)
                            Case "USB Cable" : ConnectStatus = CB.ConnectUSB(DeviceSN, DeviceComKey)
                            Case Else : ConnectStatus = CB.ConnectComm(DeviceSN, CInt(DevicePort), DeviceBaudrate, DeviceComKey)
                        End Select
                    Case "CZ"
                        Dim CZ As zkemkeeper.CZKEM = GetFpControl_CZ(DeviceID)
                        CZ.SetCommPassword(DeviceComKey)
                        Select Case ConnectType
                            Case "TCP/IP" : ConnectStatus = CZ.Connect_Net(DeviceIP, CInt(DevicePort))
                            Case "USB Cable" : ConnectStatus = CZ.Connect_USB(DeviceSN)
                            Case Else : ConnectStatus = CZ.Connect_Com(CInt(DevicePort), DeviceSN, DeviceBaudrate)
                        End Select
                    Case "FK"
                        Dim FK As AxFKAttendLib.AxFKAttend = GetFpControl_FK(DeviceID)
                        Select Case ConnectType
                            Case "TCP/IP" : ConnectStatus = FK.ConnectNet(DeviceIP, CInt(DevicePort), DeviceComKey, FK_License) > 0
                            Case "USB Cable" : ConnectStatus = FK.ConnectUSB(DeviceSN, DeviceComKey, FK_License) > 0
                            Case Else : ConnectStatus = FK.ConnectComm(CInt(DevicePort), DeviceSN, DeviceBaudrate, DeviceComKey, FK_License) > 0
                        End Select
                End Select
            End If
        Catch ex As Exception
            ConnectStatus = False
        End Try
        Return ConnectStatus
    End Function

    ''' <summary>
    ''' AllDevice True closes every device mapped by SetArrayDevice and ignores the other arguments.
    ''' Closing a device that is not connected does nothing.
    ''' </summary>
    Public Function DisConnection(ByVal AllDevice As Boolean, ByVal DeviceSeries As String, ByVal DeviceID As Integer) As Boolean
        Try
            If AllDevice Then
                For i As Integer = 0 To 255
                    If ArrControl_CB(i) <> 0 Then DisConnection(False, "CB", ArrControl_CB(i))
                    If ArrControl_CZ(i) <> 0 Then DisConnection(False, "CZ", ArrControl_CZ(i))
                    If ArrControl_FK(i) <> 0 Then DisConnection(False, "FK", ArrControl_FK(i))
                Next
                Return True
            End If
            Select Case DeviceSeries
                Case "CB"
                    GetFpControl_CB(DeviceID).Disconnect()
                Case "CZ"
                    LiveEvents(DeviceID, False)
                    GetFpControl_CZ(DeviceID).Disconnect()
                Case "FK"
                    GetFpControl_FK(DeviceID).Disconnect()
            End Select
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function DisConnectionAuto(ByVal DeviceSeries As String, ByVal DeviceID As Integer) As Boolean
        Return DisConnection(False, DeviceSeries, DeviceID)
    End Function

    ''' <summary>
    ''' Slot n's CZ control is served by DeviceRealTime.AxCZKEMn_OnAttTransactionEx and
    ''' AxCZKEMn_OnEnrollFingerEx; only slots 0 to 24 have them. Every slot's finger presses go to
    ''' AxCZKEM_OnFinger. The handlers are detached first, so connecting again does not attach them
    ''' twice.
    ''' </summary>
    Private Sub LiveEvents(ByVal DeviceID As Integer, ByVal Attach As Boolean)
        Dim Slot As Integer = GetOCXnumber(DeviceID)
        Dim AttMethod As Reflection.MethodInfo = GetType(DeviceRealTime).GetMethod("AxCZKEM" & Slot & "_OnAttTransactionEx")
        Dim EnrollMethod As Reflection.MethodInfo = GetType(DeviceRealTime).GetMethod("AxCZKEM" & Slot & "_OnEnrollFingerEx")
        If AttMethod Is Nothing Or EnrollMethod Is Nothing Then Exit Sub

        Dim CZ As zkemkeeper.CZKEM = GetFpControl_CZ(DeviceID)
        Dim OnAtt As zkemkeeper._IZKEMEvents_OnAttTransactionExEventHandler = _
            [Delegate].CreateDelegate(GetType(zkemkeeper._IZKEMEvents_OnAttTransactionExEventHandler), AttMethod)
        Dim OnEnroll As zkemkeeper._IZKEMEvents_OnEnrollFingerExEventHandler = _
            [Delegate].CreateDelegate(GetType(zkemkeeper._IZKEMEvents_OnEnrollFingerExEventHandler), EnrollMethod)
        RemoveHandler CZ.OnAttTransactionEx, OnAtt
        RemoveHandler CZ.OnEnrollFingerEx, OnEnroll
        RemoveHandler CZ.OnFinger, AddressOf DeviceRealTime.AxCZKEM_OnFinger
        If Attach Then
            AddHandler CZ.OnAttTransactionEx, OnAtt
            AddHandler CZ.OnEnrollFingerEx, OnEnroll
            AddHandler CZ.OnFinger, AddressOf DeviceRealTime.AxCZKEM_OnFinger
        End If
    End Sub

End Module
End Namespace
