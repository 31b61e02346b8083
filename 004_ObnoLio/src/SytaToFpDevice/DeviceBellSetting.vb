' Reads and writes a device's 24 bell slots, each an on/off flag, an hour and a minute, through an
' AxFKAttend control for the device type "FK". Both functions get the control for the device ID
' from GetFpControl_FK and call EnableDevice(0) before talking to the device. Each exit from the
' inner Try calls EnableDevice(1) again, whether it succeeds, is refused or throws. Bell data
' moves between the control's text form and a BELLINFO structure through
' ConvertStringToMarshalStructure and ConvertMarshalStructureToString.
Namespace SytaToFpDevice
Module DeviceBellSetting
    Public Function GetBellTime(ByVal deviceID As Integer, ByVal deviceSN As Integer, _
                                 ByVal DeviceType As String, ByRef BellCount As Integer, _
                                 ByRef UsedState() As Boolean, _
                                 ByRef BellTimeHour() As String, ByRef BellTimeMinute() As String) As Boolean

        ' Staging arrays hold indices 0 to 23, so the caller's ByRef arrays are replaced only
        ' after a read that fully succeeds.
        Dim SpUsedState(23) As Boolean
        Dim SpBellTimeHour(23) As String
        Dim SpBellTimeMinute(23) As String

        Dim BellInfo As BELLINFO
        Dim tmpStr As String

        ' DoEvents lets pending window messages run before the device calls block the thread.
        Application.DoEvents()

        Try
            Select Case DeviceType

                Case "CB"

                Case "CZ"

                Case "FK"

                    Dim axFKAttend1 As New AxFKAttendLib.AxFKAttend

                    Try
                        axFKAttend1 = GetFpControl_FK(deviceID)
                        ' EnableDevice(0) keeps the device disabled while its bells are read.
                        ' Every later path in this Try, including the Catch, must re-enable it.
                        axFKAttend1.EnableDevice(0)

                        ' A 256-character buffer is filled in by the control, then parsed into
                        ' BELLINFO.
                        tmpStr = Space(256)
                        ' If the call returns 0 or less, the outputs are left untouched and
                        ' False is returned.
                        If axFKAttend1.GetBellTimeWithString(BellCount, tmpStr) > 0 Then
                            BellInfo = ConvertStringToMarshalStructure(tmpStr, 1)

                            For i As Integer = 0 To 23
                                ' CBool turns any nonzero flag into True. Hours and minutes are
                                ' handed back as text, so 7 becomes "7".
                                SpUsedState(i) = CBool(BellInfo.mValid(i))
                                SpBellTimeHour(i) = BellInfo.mHour(i).ToString
                                SpBellTimeMinute(i) = BellInfo.mMinute(i).ToString
                            Next
                        Else
                            axFKAttend1.EnableDevice(1)
                            Return False
                        End If

                        ' The outputs are assigned only here, after all 24 slots have been copied.
                        UsedState = SpUsedState
                        BellTimeHour = SpBellTimeHour
                        BellTimeMinute = SpBellTimeMinute

                        axFKAttend1.EnableDevice(1)
                    Catch ex As Exception
                        ' An exception from the control or the conversion still re-enables the
                        ' device, then reports failure.
                        axFKAttend1.EnableDevice(1)
                        Return False
                    End Try

            End Select

            Return True
        Catch ex5 As Exception
            Return False
        End Try
    End Function

    Public Function SetBellTime(ByVal deviceID As Integer, ByVal deviceSN As Integer, ByVal DeviceType As String, _
                                ByVal BellCount As Integer, ByVal UsedState() As Boolean, ByVal BellTimeHour() As String, _
                                ByVal BellTimeMinute() As String) As Boolean


        Dim BellInfo As BELLINFO
        Dim tmpStr As String

        Application.DoEvents()

        Try
            Select Case DeviceType

                Case "CB"

                Case "CZ"

                Case "FK"

                    Dim axFKAttend1 As New AxFKAttendLib.AxFKAttend

                    Try
                        axFKAttend1 = GetFpControl_FK(deviceID)
                        axFKAttend1.EnableDevice(0)

                        ' This fixed text is parsed into an initial BELLINFO. All 24 hour, minute
                        ' and flag entries are then overwritten from the arguments.
                        tmpStr = "00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 "
                        tmpStr += "ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff "
                        tmpStr += "ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff ff"
                        BellInfo = ConvertStringToMarshalStructure(tmpStr, 1)

                        For i As Integer = 0 To 23
                            ' The input arrays must have at least 24 entries. A shorter array
                            ' throws on the index, and the Catch below returns False.
                            BellInfo.mHour(i) = BellTimeHour(i)
                            BellInfo.mMinute(i) = BellTimeMinute(i)

                            ' The flag is stored as 1 for True and 0 for False.
                            If UsedState(i) Then
                                BellInfo.mValid(i) = 1
                            Else
                                BellInfo.mValid(i) = 0
                            End If
                        Next

                        ' The filled structure is turned back into text, the form
                        ' SetBellTimeWithString takes.
                        tmpStr = ConvertMarshalStructureToString(BellInfo)

                        ' False is returned if this call returns 0 or less.
                        If axFKAttend1.SetBellTimeWithString(BellCount, tmpStr) > 0 Then
                        Else
                            axFKAttend1.EnableDevice(1)
                            Return False
                        End If

                        ' After a successful write the device is re-enabled before True is
                        ' returned.
                        axFKAttend1.EnableDevice(1)
                    Catch ex As Exception
                        axFKAttend1.EnableDevice(1)
                        Return False
                    End Try

            End Select

            Return True
        Catch ex5 As Exception
            Return False
        End Try
    End Function

End Module
End Namespace
