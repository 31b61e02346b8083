' Designer-managed partial main form declaring a side-bar button, an update menu item, three
' ActiveX controls and a background worker, and releasing its component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnSideBar5 As System.Windows.Forms.Button
    Friend WithEvents TSMI_Update As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SB100PC As AxSB100PCLib.AxSB100PC
    Friend WithEvents CZKEM1 As Axzkemkeeper.AxCZKEM
    Friend WithEvents AxFKAttend1 As AxFKAttendLib.AxFKAttend
    Friend WithEvents bgWTimer As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so it can be compared without a null check.
    ''' </summary>
    Private LogOffButton As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call releases the container, because a finalizer passes False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
