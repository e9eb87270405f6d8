<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeeGroups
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFeeGroups))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboFeeGroup = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.gridFeeTable1 = New System.Windows.Forms.DataGridView
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.gridFeeTable2 = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        Me.picCopy = New System.Windows.Forms.PictureBox
        Me.picEdit = New System.Windows.Forms.PictureBox
        Me.picAdd = New System.Windows.Forms.PictureBox
        Me.picRemove = New System.Windows.Forms.PictureBox
        Me.picDelete = New System.Windows.Forms.PictureBox
        Me.picDeleteBottom = New System.Windows.Forms.PictureBox
        Me.picRemoveBottom = New System.Windows.Forms.PictureBox
        Me.picAddBottom = New System.Windows.Forms.PictureBox
        Me.picEditBottom = New System.Windows.Forms.PictureBox
        Me.picCopyBottom = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picDeleteGroup = New System.Windows.Forms.PictureBox
        Me.picAddGroup = New System.Windows.Forms.PictureBox
        Me.picEditGroup = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.PopupMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddFeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveFeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteFeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1.SuspendLayout()
        CType(Me.gridFeeTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.gridFeeTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeleteBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoveBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAddBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEditBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopyBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeleteGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAddGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEditGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'cboFeeGroup
        '
        Me.cboFeeGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeeGroup.FormattingEnabled = True
        Me.cboFeeGroup.Location = New System.Drawing.Point(59, 33)
        Me.cboFeeGroup.Name = "cboFeeGroup"
        Me.cboFeeGroup.Size = New System.Drawing.Size(270, 21)
        Me.cboFeeGroup.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Fees:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gridFeeTable1)
        Me.Panel1.Location = New System.Drawing.Point(59, 97)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(270, 180)
        Me.Panel1.TabIndex = 6
        '
        'gridFeeTable1
        '
        Me.gridFeeTable1.AllowUserToResizeColumns = False
        Me.gridFeeTable1.AllowUserToResizeRows = False
        Me.gridFeeTable1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridFeeTable1.ContextMenuStrip = Me.PopupMenu
        Me.gridFeeTable1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridFeeTable1.Location = New System.Drawing.Point(0, 0)
        Me.gridFeeTable1.MultiSelect = False
        Me.gridFeeTable1.Name = "gridFeeTable1"
        Me.gridFeeTable1.Size = New System.Drawing.Size(270, 180)
        Me.gridFeeTable1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(56, 298)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "OR"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.gridFeeTable2)
        Me.Panel2.Location = New System.Drawing.Point(59, 347)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(270, 180)
        Me.Panel2.TabIndex = 8
        '
        'gridFeeTable2
        '
        Me.gridFeeTable2.AllowUserToResizeColumns = False
        Me.gridFeeTable2.AllowUserToResizeRows = False
        Me.gridFeeTable2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridFeeTable2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridFeeTable2.Location = New System.Drawing.Point(0, 0)
        Me.gridFeeTable2.MultiSelect = False
        Me.gridFeeTable2.Name = "gridFeeTable2"
        Me.gridFeeTable2.Size = New System.Drawing.Size(270, 180)
        Me.gridFeeTable2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(254, 543)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'picCopy
        '
        Me.picCopy.Image = CType(resources.GetObject("picCopy.Image"), System.Drawing.Image)
        Me.picCopy.Location = New System.Drawing.Point(59, 75)
        Me.picCopy.Name = "picCopy"
        Me.picCopy.Size = New System.Drawing.Size(16, 16)
        Me.picCopy.TabIndex = 10
        Me.picCopy.TabStop = False
        '
        'picEdit
        '
        Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"), System.Drawing.Image)
        Me.picEdit.Location = New System.Drawing.Point(81, 75)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(16, 16)
        Me.picEdit.TabIndex = 11
        Me.picEdit.TabStop = False
        '
        'picAdd
        '
        Me.picAdd.Image = CType(resources.GetObject("picAdd.Image"), System.Drawing.Image)
        Me.picAdd.Location = New System.Drawing.Point(103, 75)
        Me.picAdd.Name = "picAdd"
        Me.picAdd.Size = New System.Drawing.Size(16, 16)
        Me.picAdd.TabIndex = 12
        Me.picAdd.TabStop = False
        '
        'picRemove
        '
        Me.picRemove.Image = CType(resources.GetObject("picRemove.Image"), System.Drawing.Image)
        Me.picRemove.Location = New System.Drawing.Point(125, 75)
        Me.picRemove.Name = "picRemove"
        Me.picRemove.Size = New System.Drawing.Size(16, 16)
        Me.picRemove.TabIndex = 13
        Me.picRemove.TabStop = False
        '
        'picDelete
        '
        Me.picDelete.Image = CType(resources.GetObject("picDelete.Image"), System.Drawing.Image)
        Me.picDelete.Location = New System.Drawing.Point(147, 75)
        Me.picDelete.Name = "picDelete"
        Me.picDelete.Size = New System.Drawing.Size(16, 16)
        Me.picDelete.TabIndex = 14
        Me.picDelete.TabStop = False
        '
        'picDeleteBottom
        '
        Me.picDeleteBottom.Image = CType(resources.GetObject("picDeleteBottom.Image"), System.Drawing.Image)
        Me.picDeleteBottom.Location = New System.Drawing.Point(147, 325)
        Me.picDeleteBottom.Name = "picDeleteBottom"
        Me.picDeleteBottom.Size = New System.Drawing.Size(16, 16)
        Me.picDeleteBottom.TabIndex = 19
        Me.picDeleteBottom.TabStop = False
        '
        'picRemoveBottom
        '
        Me.picRemoveBottom.Image = CType(resources.GetObject("picRemoveBottom.Image"), System.Drawing.Image)
        Me.picRemoveBottom.Location = New System.Drawing.Point(125, 325)
        Me.picRemoveBottom.Name = "picRemoveBottom"
        Me.picRemoveBottom.Size = New System.Drawing.Size(16, 16)
        Me.picRemoveBottom.TabIndex = 18
        Me.picRemoveBottom.TabStop = False
        '
        'picAddBottom
        '
        Me.picAddBottom.Image = CType(resources.GetObject("picAddBottom.Image"), System.Drawing.Image)
        Me.picAddBottom.Location = New System.Drawing.Point(103, 325)
        Me.picAddBottom.Name = "picAddBottom"
        Me.picAddBottom.Size = New System.Drawing.Size(16, 16)
        Me.picAddBottom.TabIndex = 17
        Me.picAddBottom.TabStop = False
        '
        'picEditBottom
        '
        Me.picEditBottom.Image = CType(resources.GetObject("picEditBottom.Image"), System.Drawing.Image)
        Me.picEditBottom.Location = New System.Drawing.Point(81, 325)
        Me.picEditBottom.Name = "picEditBottom"
        Me.picEditBottom.Size = New System.Drawing.Size(16, 16)
        Me.picEditBottom.TabIndex = 16
        Me.picEditBottom.TabStop = False
        '
        'picCopyBottom
        '
        Me.picCopyBottom.Image = CType(resources.GetObject("picCopyBottom.Image"), System.Drawing.Image)
        Me.picCopyBottom.Location = New System.Drawing.Point(59, 325)
        Me.picCopyBottom.Name = "picCopyBottom"
        Me.picCopyBottom.Size = New System.Drawing.Size(16, 16)
        Me.picCopyBottom.TabIndex = 15
        Me.picCopyBottom.TabStop = False
        '
        'picDeleteGroup
        '
        Me.picDeleteGroup.Image = CType(resources.GetObject("picDeleteGroup.Image"), System.Drawing.Image)
        Me.picDeleteGroup.Location = New System.Drawing.Point(103, 12)
        Me.picDeleteGroup.Name = "picDeleteGroup"
        Me.picDeleteGroup.Size = New System.Drawing.Size(16, 16)
        Me.picDeleteGroup.TabIndex = 22
        Me.picDeleteGroup.TabStop = False
        '
        'picAddGroup
        '
        Me.picAddGroup.Image = CType(resources.GetObject("picAddGroup.Image"), System.Drawing.Image)
        Me.picAddGroup.Location = New System.Drawing.Point(59, 12)
        Me.picAddGroup.Name = "picAddGroup"
        Me.picAddGroup.Size = New System.Drawing.Size(16, 16)
        Me.picAddGroup.TabIndex = 21
        Me.picAddGroup.TabStop = False
        '
        'picEditGroup
        '
        Me.picEditGroup.Image = CType(resources.GetObject("picEditGroup.Image"), System.Drawing.Image)
        Me.picEditGroup.Location = New System.Drawing.Point(81, 12)
        Me.picEditGroup.Name = "picEditGroup"
        Me.picEditGroup.Size = New System.Drawing.Size(16, 16)
        Me.picEditGroup.TabIndex = 20
        Me.picEditGroup.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(209, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 23)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Calculate Fee"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PopupMenu
        '
        Me.PopupMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddFeeToolStripMenuItem, Me.RemoveFeeToolStripMenuItem, Me.DeleteFeeToolStripMenuItem})
        Me.PopupMenu.Name = "PopupMenu"
        Me.PopupMenu.Size = New System.Drawing.Size(139, 70)
        '
        'AddFeeToolStripMenuItem
        '
        Me.AddFeeToolStripMenuItem.Name = "AddFeeToolStripMenuItem"
        Me.AddFeeToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.AddFeeToolStripMenuItem.Text = "Add Fee"
        '
        'RemoveFeeToolStripMenuItem
        '
        Me.RemoveFeeToolStripMenuItem.Name = "RemoveFeeToolStripMenuItem"
        Me.RemoveFeeToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.RemoveFeeToolStripMenuItem.Text = "Remove Fee"
        '
        'DeleteFeeToolStripMenuItem
        '
        Me.DeleteFeeToolStripMenuItem.Name = "DeleteFeeToolStripMenuItem"
        Me.DeleteFeeToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.DeleteFeeToolStripMenuItem.Text = "Delete Fee"
        '
        'frmFeeGroups
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 576)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.picDeleteGroup)
        Me.Controls.Add(Me.picAddGroup)
        Me.Controls.Add(Me.picEditGroup)
        Me.Controls.Add(Me.picDeleteBottom)
        Me.Controls.Add(Me.picRemoveBottom)
        Me.Controls.Add(Me.picAddBottom)
        Me.Controls.Add(Me.picEditBottom)
        Me.Controls.Add(Me.picCopyBottom)
        Me.Controls.Add(Me.picDelete)
        Me.Controls.Add(Me.picRemove)
        Me.Controls.Add(Me.picAdd)
        Me.Controls.Add(Me.picEdit)
        Me.Controls.Add(Me.picCopy)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboFeeGroup)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFeeGroups"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fee Groups"
        Me.Panel1.ResumeLayout(False)
        CType(Me.gridFeeTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.gridFeeTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeleteBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoveBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEditBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopyBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeleteGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEditGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboFeeGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gridFeeTable1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents gridFeeTable2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents picCopy As System.Windows.Forms.PictureBox
    Friend WithEvents picEdit As System.Windows.Forms.PictureBox
    Friend WithEvents picAdd As System.Windows.Forms.PictureBox
    Friend WithEvents picRemove As System.Windows.Forms.PictureBox
    Friend WithEvents picDelete As System.Windows.Forms.PictureBox
    Friend WithEvents picDeleteBottom As System.Windows.Forms.PictureBox
    Friend WithEvents picRemoveBottom As System.Windows.Forms.PictureBox
    Friend WithEvents picAddBottom As System.Windows.Forms.PictureBox
    Friend WithEvents picEditBottom As System.Windows.Forms.PictureBox
    Friend WithEvents picCopyBottom As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents picDeleteGroup As System.Windows.Forms.PictureBox
    Friend WithEvents picAddGroup As System.Windows.Forms.PictureBox
    Friend WithEvents picEditGroup As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddFeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteFeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
