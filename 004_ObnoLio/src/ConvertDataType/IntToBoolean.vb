Namespace ConvertDataType
Module IntToBoolean
    ''' <summary>
    ''' A count shown as a tick: any nonzero value is True.
    ''' </summary>
    Public Function GetBoolean(ByVal Value As Integer) As Boolean
        Return Value <> 0
    End Function
End Module
End Namespace
