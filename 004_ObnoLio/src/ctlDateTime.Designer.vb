<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlDateTime
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtTime = New System.Windows.Forms.MaskedTextBox
        Me.txtLongDate = New System.Windows.Forms.TextBox
        Me.txtDate = New System.Windows.Forms.MaskedTextBox
        Me.dtp = New System.Windows.Forms.DateTimePicker
        Me.SuspendLayout()
        '
        'txtTime
        '
        Me.txtTime.Location = New System.Drawing.Point(289, 1)
        Me.txtTime.Mask = "00:00:00"
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(48, 20)
        Me.txtTime.TabIndex = 2
        '
        'txtLongDate
        '
        Me.txtLongDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLongDate.Location = New System.Drawing.Point(1, 1)
        Me.txtLongDate.Name = "txtLongDate"
        Me.txtLongDate.ReadOnly = True
        Me.txtLongDate.Size = New System.Drawing.Size(198, 20)
        Me.txtLongDate.TabIndex = 3
        Me.txtLongDate.TabStop = False
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDate.Location = New System.Drawing.Point(201, 1)
        Me.txtDate.Mask = "00/00/0000"
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(65, 20)
        Me.txtDate.TabIndex = 0
        Me.txtDate.ValidatingType = GetType(Date)
        '
        'dtp
        '
        Me.dtp.CustomFormat = "MM/dd/yyyy HH:mm:ss"
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp.Location = New System.Drawing.Point(268, 1)
        Me.dtp.MaxDate = New Date(2030, 12, 31, 0, 0, 0, 0)
        Me.dtp.MinDate = New Date(1890, 1, 1, 0, 0, 0, 0)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(19, 20)
        Me.dtp.TabIndex = 1
        Me.dtp.TabStop = False
        '
        'ctlDateTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.txtLongDate)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.txtDate)
        Me.MaximumSize = New System.Drawing.Size(341, 26)
        Me.MinimumSize = New System.Drawing.Size(341, 26)
        Me.Name = "ctlDateTime"
        Me.Size = New System.Drawing.Size(337, 22)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtLongDate As System.Windows.Forms.TextBox
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker

End Class
