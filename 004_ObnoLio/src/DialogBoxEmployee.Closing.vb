' Declares two picture boxes, which can raise events, on a Windows Forms dialog and handles the
' form's closing event; the handler takes no action, so every close proceeds unchanged.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.IO.File
Imports System.Management
Imports System.Drawing.Imaging
Imports System.Security.Cryptography


Partial Public Class DialogBoxEmployee
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods of this class bind to these boxes' events with a Handles clause.
    ''' </summary>
    Private WithEvents pictureBoxCam As System.Windows.Forms.PictureBox
    Private WithEvents PictureBoxCapture As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' e.Cancel is never set, so the close is never blocked.
    ''' </summary>
    Private Sub DialogBoxEmployee_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
        Catch ex As Exception

        End Try

    End Sub

End Class
