' Stand-in for System.Management.ManagementClass (WMI). Mono's System.Management throws
' NotImplementedException from its constructor, and Form_PRL_Login makes one as a field
' (Win32_PhysicalMedia), so the login form could not even be made. The login reads nothing from
' it; a type in the program's own source wins over the referenced assembly's.
Namespace Global.System.Management

    Public Class ManagementClass

        Public Sub New(ByVal path As String)
        End Sub

    End Class

End Namespace
