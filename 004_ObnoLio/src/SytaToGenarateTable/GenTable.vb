Namespace SytaToGenarateTable
Public Class GenTable

    ''' <summary>
    ''' Replaces whatever table the caller passed with a new empty table of six device columns.
    ''' ByRef lets the caller's variable receive it. Exceptions are swallowed, so a failure leaves a
    ''' partly built table.
    ''' </summary>
    Public Shared Sub GenNewDeviceConn(ByRef DT_Conn As DataTable)
        Try

            DT_Conn = New DataTable
            DT_Conn.Columns.Add("Device_ID", GetType(Integer))
            DT_Conn.Columns.Add("Device_SN", GetType(Integer))
            DT_Conn.Columns.Add("Device_Name", GetType(String))
            DT_Conn.Columns.Add("Device_Series", GetType(String))
            DT_Conn.Columns.Add("Device_ConType", GetType(String))
            DT_Conn.Columns.Add("Device_Connected", GetType(Boolean))

        Catch ex As Exception

        End Try

    End Sub

End Class
End Namespace
