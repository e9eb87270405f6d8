<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFee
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFee))
        Me.menuAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.gridFeeItems = New System.Windows.Forms.DataGridView()
        Me.gridPopUpMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboFeeTransactionType = New System.Windows.Forms.ComboBox()
        Me.cboFeeType = New System.Windows.Forms.ComboBox()
        Me.txtFeeName = New System.Windows.Forms.TextBox()
        Me.lblOn = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.picRemove = New System.Windows.Forms.PictureBox()
        Me.picAdd = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.gridFeeItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gridPopUpMenu.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'menuAddRow
        '
        Me.menuAddRow.Name = "menuAddRow"
        Me.menuAddRow.Size = New System.Drawing.Size(161, 22)
        Me.menuAddRow.Text = "Add Fee Tier"
        '
        'gridFeeItems
        '
        Me.gridFeeItems.AllowUserToResizeColumns = False
        Me.gridFeeItems.AllowUserToResizeRows = False
        Me.gridFeeItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridFeeItems.DefaultCellStyle = DataGridViewCellStyle1
        Me.gridFeeItems.Location = New System.Drawing.Point(12, 147)
        Me.gridFeeItems.MultiSelect = False
        Me.gridFeeItems.Name = "gridFeeItems"
        Me.gridFeeItems.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridFeeItems.Size = New System.Drawing.Size(587, 134)
        Me.gridFeeItems.TabIndex = 14
        '
        'gridPopUpMenu
        '
        Me.gridPopUpMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuAddRow, Me.menuDeleteRow})
        Me.gridPopUpMenu.Name = "gridPopUpMenu"
        Me.gridPopUpMenu.Size = New System.Drawing.Size(162, 48)
        '
        'menuDeleteRow
        '
        Me.menuDeleteRow.Name = "menuDeleteRow"
        Me.menuDeleteRow.Size = New System.Drawing.Size(161, 22)
        Me.menuDeleteRow.Text = "Remove Fee Tier"
        '
        'cboFeeTransactionType
        '
        Me.cboFeeTransactionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeeTransactionType.FormattingEnabled = True
        Me.cboFeeTransactionType.Location = New System.Drawing.Point(105, 62)
        Me.cboFeeTransactionType.Name = "cboFeeTransactionType"
        Me.cboFeeTransactionType.Size = New System.Drawing.Size(176, 21)
        Me.cboFeeTransactionType.TabIndex = 13
        '
        'cboFeeType
        '
        Me.cboFeeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeeType.FormattingEnabled = True
        Me.cboFeeType.Location = New System.Drawing.Point(50, 38)
        Me.cboFeeType.Name = "cboFeeType"
        Me.cboFeeType.Size = New System.Drawing.Size(231, 21)
        Me.cboFeeType.TabIndex = 12
        '
        'txtFeeName
        '
        Me.txtFeeName.Location = New System.Drawing.Point(50, 12)
        Me.txtFeeName.Name = "txtFeeName"
        Me.txtFeeName.Size = New System.Drawing.Size(231, 20)
        Me.txtFeeName.TabIndex = 11
        '
        'lblOn
        '
        Me.lblOn.AutoSize = True
        Me.lblOn.Location = New System.Drawing.Point(6, 65)
        Me.lblOn.Name = "lblOn"
        Me.lblOn.Size = New System.Drawing.Size(93, 13)
        Me.lblOn.TabIndex = 10
        Me.lblOn.Text = "Transaction Type:"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(6, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 9
        Me.lblName.Text = "Name:"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(6, 41)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(34, 13)
        Me.lblType.TabIndex = 8
        Me.lblType.Text = "Type:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Fee Tiers:"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(430, 287)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(522, 287)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'picRemove
        '
        Me.picRemove.Image = CType(resources.GetObject("picRemove.Image"), System.Drawing.Image)
        Me.picRemove.Location = New System.Drawing.Point(37, 125)
        Me.picRemove.Name = "picRemove"
        Me.picRemove.Size = New System.Drawing.Size(16, 16)
        Me.picRemove.TabIndex = 20
        Me.picRemove.TabStop = False
        '
        'picAdd
        '
        Me.picAdd.Image = CType(resources.GetObject("picAdd.Image"), System.Drawing.Image)
        Me.picAdd.Location = New System.Drawing.Point(15, 125)
        Me.picAdd.Name = "picAdd"
        Me.picAdd.Size = New System.Drawing.Size(16, 16)
        Me.picAdd.TabIndex = 19
        Me.picAdd.TabStop = False
        '
        'frmFee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(609, 321)
        Me.Controls.Add(Me.picRemove)
        Me.Controls.Add(Me.picAdd)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboFeeTransactionType)
        Me.Controls.Add(Me.gridFeeItems)
        Me.Controls.Add(Me.cboFeeType)
        Me.Controls.Add(Me.txtFeeName)
        Me.Controls.Add(Me.lblOn)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFee"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fees"
        CType(Me.gridFeeItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gridPopUpMenu.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents menuAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gridFeeItems As System.Windows.Forms.DataGridView
    Friend WithEvents gridPopUpMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFeeTransactionType As System.Windows.Forms.ComboBox
    Friend WithEvents cboFeeType As System.Windows.Forms.ComboBox
    Friend WithEvents txtFeeName As System.Windows.Forms.TextBox
    Friend WithEvents lblOn As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents picRemove As System.Windows.Forms.PictureBox
    Friend WithEvents picAdd As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
