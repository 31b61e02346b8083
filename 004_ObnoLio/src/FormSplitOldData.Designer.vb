<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSplitOldData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ThDateTimePicker1 = New ObnoLio.thDateTimePicker
        Me.ThDateTimePicker2 = New ObnoLio.thDateTimePicker
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.fbd1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'ThDateTimePicker1
        '
        Me.ThDateTimePicker1.CalendarFormat = "dd/MM/yyyy"
        Me.ThDateTimePicker1.LanguageType = "en-US"
        Me.ThDateTimePicker1.Location = New System.Drawing.Point(87, 129)
        Me.ThDateTimePicker1.Name = "ThDateTimePicker1"
        Me.ThDateTimePicker1.Size = New System.Drawing.Size(157, 20)
        Me.ThDateTimePicker1.TabIndex = 1
        Me.ThDateTimePicker1.Value = Nothing
        Me.ThDateTimePicker1.YearShow = "en"
        '
        'ThDateTimePicker2
        '
        Me.ThDateTimePicker2.CalendarFormat = "dd/MM/yyyy"
        Me.ThDateTimePicker2.LanguageType = "en-US"
        Me.ThDateTimePicker2.Location = New System.Drawing.Point(268, 129)
        Me.ThDateTimePicker2.Name = "ThDateTimePicker2"
        Me.ThDateTimePicker2.Size = New System.Drawing.Size(157, 20)
        Me.ThDateTimePicker2.TabIndex = 2
        Me.ThDateTimePicker2.Value = Nothing
        Me.ThDateTimePicker2.YearShow = "en"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(87, 21)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(257, 20)
        Me.TextBox1.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(208, 184)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 49)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(350, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FormSplitOldData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(487, 266)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ThDateTimePicker2)
        Me.Controls.Add(Me.ThDateTimePicker1)
        Me.Name = "FormSplitOldData"
        Me.Text = "FormSplitOldData"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ThDateTimePicker1 As ObnoLio.thDateTimePicker
    Friend WithEvents ThDateTimePicker2 As ObnoLio.thDateTimePicker
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents fbd1 As System.Windows.Forms.FolderBrowserDialog
End Class
