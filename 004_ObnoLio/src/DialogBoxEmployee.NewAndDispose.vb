' Partial Windows Forms dialog whose constructor builds its controls through InitializeComponent
' and whose Dispose releases the designer component container before base disposal, with private
' state fields that start as empty strings, zero or False.
Partial Public Class DialogBoxEmployee
    Inherits System.Windows.Forms.Form

    Private DBE_SN As String = ""
    Private DBE_Name As String = ""
    Private DBE_EmpID As Integer = 0
    Private AddUpdateSpecialFixFlag As String = ""
    Private LogoPath As String = ""
    Private TabSalaryFlag As String = ""
    Private CamOpenFlag As Boolean = False
    Private RfCardFlag As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, and only if the
        ' container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form still frees its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
