<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogRegistration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonReg = New System.Windows.Forms.Button
        Me.ButtonTrial = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCancel, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonReg, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonTrial, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(16, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(304, 80)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Image = My.Resources.Resources.cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(205, 3)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 71)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "ยกเลิก (Cancel)"
        Me.ButtonCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonReg
        '
        Me.ButtonReg.Image = My.Resources.Resources.report2
        Me.ButtonReg.Location = New System.Drawing.Point(3, 3)
        Me.ButtonReg.Name = "ButtonReg"
        Me.ButtonReg.Size = New System.Drawing.Size(88, 71)
        Me.ButtonReg.TabIndex = 1
        Me.ButtonReg.Text = "ลงทะเบียน (Register)"
        Me.ButtonReg.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonReg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonReg.UseVisualStyleBackColor = True
        '
        'ButtonTrial
        '
        Me.ButtonTrial.Image = My.Resources.Resources.Information32
        Me.ButtonTrial.Location = New System.Drawing.Point(104, 3)
        Me.ButtonTrial.Name = "ButtonTrial"
        Me.ButtonTrial.Size = New System.Drawing.Size(88, 71)
        Me.ButtonTrial.TabIndex = 2
        Me.ButtonTrial.Text = "ทดลองใช้งาน  (Trial)"
        Me.ButtonTrial.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonTrial.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonTrial.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "DateExpire"
        '
        'DialogRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(332, 127)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogRegistration"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ลงทะเบียนเข้าใช้งาน"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonReg As System.Windows.Forms.Button
    Friend WithEvents ButtonTrial As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
