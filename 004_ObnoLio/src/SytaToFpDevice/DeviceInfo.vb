Namespace SytaToFpDevice
Module DeviceInfo

    ''' <summary>
    ''' The ObjEmp_Type under which ALL_EmployeeTemp keeps a family's templates: "CB", "CZ" and "FK"
    ''' give "FpCB", "FpCZ" and "FpFK", as the downloads in DeviceUser store them. Any other series
    ''' gives "".
    ''' </summary>
    Public Function ReadFpType(ByVal DeviceSeries As String) As String
        Select Case DeviceSeries
            Case "CB", "CZ", "FK"
                Return "Fp" & DeviceSeries
        End Select
        Return ""
    End Function

End Module
End Namespace
