' Stand-in for the COM object "Scripting.FileSystemObject" (Windows' scripting runtime), which
' can't be had here. Form_PRL_Login makes it with CreateObject and reads
' GetDrive("c").SerialNumber for the machine code of its licence check. The serial comes from
' this machine: the id that the file system holding the drive gives (statvfs f_fsid), as the
' volume serial number does on Windows. It is no fixed value and passes no check by itself.
Imports System.Runtime.InteropServices

Namespace Global.Scripting

    <ComVisible(True), ProgId("Scripting.FileSystemObject")> _
    Public Class FileSystemObject

        Public Function GetDrive(ByVal DriveSpec As String) As Drive
            Return New Drive(DriveSpec)
        End Function

    End Class

    Public Class Drive
        Private ReadOnly m_Path As String

        ''' <summary>
        ''' There are no drive letters here: as with MONO_IOMAP, "c", "c:" and "c:\" all name the root.
        ''' </summary>
        Friend Sub New(ByVal DriveSpec As String)
            m_Path = "/"
        End Sub

        ''' <summary>
        ''' A signed 32-bit number, as the scripting runtime gives it: the low half of f_fsid.
        ''' </summary>
        Public ReadOnly Property SerialNumber() As Integer
            Get
                ' struct statvfs of 64-bit Linux: eight 8-byte counts, then f_fsid.
                Dim buf(15) As Long
                If statvfs(m_Path, buf) <> 0 Then
                    Throw New System.IO.IOException("statvfs " & m_Path & ": " & Marshal.GetLastWin32Error())
                End If
                Return BitConverter.ToInt32(BitConverter.GetBytes(buf(8)), 0)
            End Get
        End Property

        <DllImport("libc", SetLastError:=True)> _
        Private Shared Function statvfs(ByVal path As String, <Out()> ByVal buf() As Long) As Integer
        End Function

    End Class

End Namespace
