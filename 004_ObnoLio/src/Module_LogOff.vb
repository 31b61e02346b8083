''' <summary>
''' Returns True only when the log-off flag is set and the database dialog answers Yes. It clears
''' the backup-call flag first, and any exception yields False.
''' </summary>
Module Module_LogOff
    Public Function CheckLogOff() As Boolean
        Dim Completed As Boolean = False
        Try
            If Var_CheckLogOff = True Then
                Var_BackUpCall = False
                If Form_PRL_Database.ShowDialog = Windows.Forms.DialogResult.Yes Then
                    Completed = True
                Else
                    Completed = False
                End If
            End If
        Catch ex As Exception
            Completed = False
        End Try
        Return Completed
    End Function
End Module
