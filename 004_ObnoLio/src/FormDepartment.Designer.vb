<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDepartment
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDepartment))
        Me.ALL_DepartmentBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_Edit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsbl_txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbl_prefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TreeViewDepartment = New System.Windows.Forms.TreeView()
        CType(Me.ALL_DepartmentBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ALL_DepartmentBindingNavigator.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ALL_DepartmentBindingNavigator
        '
        Me.ALL_DepartmentBindingNavigator.AddNewItem = Nothing
        Me.ALL_DepartmentBindingNavigator.CountItem = Nothing
        Me.ALL_DepartmentBindingNavigator.DeleteItem = Nothing
        Me.ALL_DepartmentBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.ToolStripSeparator3, Me.Tsb_Edit, Me.ToolStripSeparator4, Me.TSB_Delete, Me.ToolStripSeparator1})
        Me.ALL_DepartmentBindingNavigator.Location = New System.Drawing.Point(0, 0)
        Me.ALL_DepartmentBindingNavigator.MoveFirstItem = Nothing
        Me.ALL_DepartmentBindingNavigator.MoveLastItem = Nothing
        Me.ALL_DepartmentBindingNavigator.MoveNextItem = Nothing
        Me.ALL_DepartmentBindingNavigator.MovePreviousItem = Nothing
        Me.ALL_DepartmentBindingNavigator.Name = "ALL_DepartmentBindingNavigator"
        Me.ALL_DepartmentBindingNavigator.PositionItem = Nothing
        Me.ALL_DepartmentBindingNavigator.Size = New System.Drawing.Size(392, 36)
        Me.ALL_DepartmentBindingNavigator.TabIndex = 0
        Me.ALL_DepartmentBindingNavigator.Text = "BindingNavigator1"
        '
        'TSB_Add
        '
        Me.TSB_Add.AutoSize = False
        Me.TSB_Add.Image = CType(resources.GetObject("TSB_Add.Image"), System.Drawing.Image)
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.RightToLeftAutoMirrorImage = True
        Me.TSB_Add.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Add.Text = "เพิ่มข้อมูล"
        Me.TSB_Add.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
        '
        'Tsb_Edit
        '
        Me.Tsb_Edit.AutoSize = False
        Me.Tsb_Edit.Image = Global.ObnoLio.My.Resources.Resources.Edit1
        Me.Tsb_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsb_Edit.Name = "Tsb_Edit"
        Me.Tsb_Edit.Size = New System.Drawing.Size(60, 33)
        Me.Tsb_Edit.Text = "  แก้ไข  "
        Me.Tsb_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Delete
        '
        Me.TSB_Delete.AutoSize = False
        Me.TSB_Delete.Image = CType(resources.GetObject("TSB_Delete.Image"), System.Drawing.Image)
        Me.TSB_Delete.Name = "TSB_Delete"
        Me.TSB_Delete.RightToLeftAutoMirrorImage = True
        Me.TSB_Delete.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Delete.Text = "ลบข้อมูล"
        Me.TSB_Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbl_txt, Me.tsbl_prefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 444)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(392, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsbl_txt
        '
        Me.tsbl_txt.Name = "tsbl_txt"
        Me.tsbl_txt.Size = New System.Drawing.Size(44, 17)
        Me.tsbl_txt.Text = "สถานะ :"
        '
        'tsbl_prefix
        '
        Me.tsbl_prefix.Name = "tsbl_prefix"
        Me.tsbl_prefix.Size = New System.Drawing.Size(62, 17)
        Me.tsbl_prefix.Text = "พร้อมใช้งาน"
        '
        'TreeViewDepartment
        '
        Me.TreeViewDepartment.AllowDrop = True
        Me.TreeViewDepartment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TreeViewDepartment.Location = New System.Drawing.Point(0, 36)
        Me.TreeViewDepartment.Name = "TreeViewDepartment"
        Me.TreeViewDepartment.Size = New System.Drawing.Size(392, 408)
        Me.TreeViewDepartment.TabIndex = 9
        '
        'FormDepartment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(392, 466)
        Me.Controls.Add(Me.TreeViewDepartment)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ALL_DepartmentBindingNavigator)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDepartment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ข้อมูลแผนก"
        CType(Me.ALL_DepartmentBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ALL_DepartmentBindingNavigator.ResumeLayout(False)
        Me.ALL_DepartmentBindingNavigator.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ALL_DepartmentBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsb_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsbl_txt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TreeViewDepartment As System.Windows.Forms.TreeView
    Friend WithEvents tsbl_prefix As System.Windows.Forms.ToolStripStatusLabel

End Class
