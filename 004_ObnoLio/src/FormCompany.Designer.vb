<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCompany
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
        Me.TSBar = New System.Windows.Forms.ToolStrip()
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Delete = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsbl_txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbl_prefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgvCompany = New System.Windows.Forms.DataGridView()
        Me.Company_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Company_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDetail = New System.Windows.Forms.DataGridView()
        Me.Detail_Item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Detail_Value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PB_Logo = New System.Windows.Forms.PictureBox()
        Me.TSBar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TSBar
        '
        Me.TSBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.TSB_Save, Me.TSB_Delete})
        Me.TSBar.Location = New System.Drawing.Point(0, 0)
        Me.TSBar.Name = "TSBar"
        Me.TSBar.Size = New System.Drawing.Size(684, 25)
        Me.TSBar.TabIndex = 0
        '
        'TSB_Add
        '
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.Text = "Add"
        '
        'TSB_Save
        '
        Me.TSB_Save.Name = "TSB_Save"
        Me.TSB_Save.Text = "Save"
        '
        'TSB_Delete
        '
        Me.TSB_Delete.Name = "TSB_Delete"
        Me.TSB_Delete.Text = "Delete"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbl_txt, Me.tsbl_prefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 440)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(684, 22)
        Me.StatusStrip1.TabIndex = 1
        '
        'tsbl_txt
        '
        Me.tsbl_txt.Name = "tsbl_txt"
        Me.tsbl_txt.Text = "Status :"
        '
        'tsbl_prefix
        '
        Me.tsbl_prefix.Name = "tsbl_prefix"
        Me.tsbl_prefix.Text = "Ready"
        '
        'dgvCompany
        '
        Me.dgvCompany.AllowUserToAddRows = False
        Me.dgvCompany.AllowUserToDeleteRows = False
        Me.dgvCompany.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Company_ID, Me.Company_Name})
        Me.dgvCompany.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvCompany.MultiSelect = False
        Me.dgvCompany.Name = "dgvCompany"
        Me.dgvCompany.ReadOnly = True
        Me.dgvCompany.RowHeadersVisible = False
        Me.dgvCompany.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCompany.Size = New System.Drawing.Size(280, 415)
        Me.dgvCompany.TabIndex = 2
        '
        'Company_ID
        '
        Me.Company_ID.HeaderText = "Id"
        Me.Company_ID.Name = "Company_ID"
        Me.Company_ID.Width = 50
        '
        'Company_Name
        '
        Me.Company_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Company_Name.HeaderText = "Company name"
        Me.Company_Name.Name = "Company_Name"
        '
        'dgvDetail
        '
        Me.dgvDetail.AllowUserToAddRows = False
        Me.dgvDetail.AllowUserToDeleteRows = False
        Me.dgvDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Detail_Item, Me.Detail_Value})
        Me.dgvDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.RowHeadersVisible = False
        Me.dgvDetail.TabIndex = 3
        '
        'Detail_Item
        '
        Me.Detail_Item.HeaderText = "Item"
        Me.Detail_Item.Name = "Detail_Item"
        Me.Detail_Item.ReadOnly = True
        Me.Detail_Item.Width = 130
        '
        'Detail_Value
        '
        Me.Detail_Value.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Detail_Value.HeaderText = ""
        Me.Detail_Value.Name = "Detail_Value"
        '
        'PB_Logo
        '
        Me.PB_Logo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Logo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PB_Logo.Name = "PB_Logo"
        Me.PB_Logo.Size = New System.Drawing.Size(404, 100)
        Me.PB_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Logo.TabIndex = 4
        Me.PB_Logo.TabStop = False
        '
        'FormCompany
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 462)
        Me.Controls.Add(Me.dgvDetail)
        Me.Controls.Add(Me.PB_Logo)
        Me.Controls.Add(Me.dgvCompany)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TSBar)
        Me.Name = "FormCompany"
        Me.Text = "Company"
        Me.TSBar.ResumeLayout(False)
        Me.TSBar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TSBar As System.Windows.Forms.ToolStrip
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsbl_txt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbl_prefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvCompany As System.Windows.Forms.DataGridView
    Friend WithEvents Company_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Company_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDetail As System.Windows.Forms.DataGridView
    Friend WithEvents Detail_Item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Detail_Value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PB_Logo As System.Windows.Forms.PictureBox
End Class
