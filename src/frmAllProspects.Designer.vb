<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAllProspects
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents btnCancel As System.Windows.Forms.Button
	Public WithEvents cmdExcel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAllProspects))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.cmdSeries = New System.Windows.Forms.Button()
        Me.cmdAct = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabBuys = New System.Windows.Forms.TabPage()
        Me.lvBuys = New System.Windows.Forms.ListView()
        Me.tabPyramids = New System.Windows.Forms.TabPage()
        Me.lvPyramids = New System.Windows.Forms.ListView()
        Me.tabSells = New System.Windows.Forms.TabPage()
        Me.lvSells = New System.Windows.Forms.ListView()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabBuys.SuspendLayout()
        Me.tabPyramids.SuspendLayout()
        Me.tabSells.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(700, 597)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&OK"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcel.Location = New System.Drawing.Point(8, 597)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExcel.Size = New System.Drawing.Size(75, 25)
        Me.cmdExcel.TabIndex = 3
        Me.cmdExcel.Text = "&Export"
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblWarning)
        Me.Panel1.Controls.Add(Me.cmdSeries)
        Me.Panel1.Controls.Add(Me.cmdAct)
        Me.Panel1.Controls.Add(Me.cmdDelete)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(8, 7)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(767, 574)
        Me.Panel1.TabIndex = 17
        '
        'lblWarning
        '
        Me.lblWarning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWarning.AutoSize = True
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(18, 525)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(39, 13)
        Me.lblWarning.TabIndex = 21
        Me.lblWarning.Text = "Label4"
        Me.lblWarning.Visible = False
        '
        'cmdSeries
        '
        Me.cmdSeries.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSeries.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSeries.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSeries.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSeries.Location = New System.Drawing.Point(448, 525)
        Me.cmdSeries.Name = "cmdSeries"
        Me.cmdSeries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSeries.Size = New System.Drawing.Size(110, 25)
        Me.cmdSeries.TabIndex = 20
        Me.cmdSeries.Text = "&Create Watch List"
        Me.cmdSeries.UseVisualStyleBackColor = False
        '
        'cmdAct
        '
        Me.cmdAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAct.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAct.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAct.Location = New System.Drawing.Point(585, 525)
        Me.cmdAct.Name = "cmdAct"
        Me.cmdAct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAct.Size = New System.Drawing.Size(75, 25)
        Me.cmdAct.TabIndex = 19
        Me.cmdAct.Text = "&Act On"
        Me.cmdAct.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(679, 525)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(75, 25)
        Me.cmdDelete.TabIndex = 18
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabBuys)
        Me.TabControl1.Controls.Add(Me.tabPyramids)
        Me.TabControl1.Controls.Add(Me.tabSells)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(767, 509)
        Me.TabControl1.TabIndex = 17
        '
        'tabBuys
        '
        Me.tabBuys.Controls.Add(Me.lvBuys)
        Me.tabBuys.Location = New System.Drawing.Point(4, 22)
        Me.tabBuys.Margin = New System.Windows.Forms.Padding(0)
        Me.tabBuys.Name = "tabBuys"
        Me.tabBuys.Size = New System.Drawing.Size(759, 483)
        Me.tabBuys.TabIndex = 0
        Me.tabBuys.Text = "Buys"
        Me.tabBuys.UseVisualStyleBackColor = True
        '
        'lvBuys
        '
        Me.lvBuys.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvBuys.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvBuys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lvBuys.FullRowSelect = True
        Me.lvBuys.GridLines = True
        Me.lvBuys.Location = New System.Drawing.Point(0, 0)
        Me.lvBuys.Margin = New System.Windows.Forms.Padding(0)
        Me.lvBuys.Name = "lvBuys"
        Me.lvBuys.Size = New System.Drawing.Size(759, 483)
        Me.lvBuys.TabIndex = 0
        Me.lvBuys.UseCompatibleStateImageBehavior = False
        '
        'tabPyramids
        '
        Me.tabPyramids.Controls.Add(Me.lvPyramids)
        Me.tabPyramids.Location = New System.Drawing.Point(4, 23)
        Me.tabPyramids.Name = "tabPyramids"
        Me.tabPyramids.Size = New System.Drawing.Size(644, 371)
        Me.tabPyramids.TabIndex = 3
        Me.tabPyramids.Text = "Pyramids"
        Me.tabPyramids.UseVisualStyleBackColor = True
        '
        'lvPyramids
        '
        Me.lvPyramids.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvPyramids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPyramids.FullRowSelect = True
        Me.lvPyramids.GridLines = True
        Me.lvPyramids.Location = New System.Drawing.Point(0, 0)
        Me.lvPyramids.Name = "lvPyramids"
        Me.lvPyramids.Size = New System.Drawing.Size(644, 371)
        Me.lvPyramids.TabIndex = 1
        Me.lvPyramids.UseCompatibleStateImageBehavior = False
        '
        'tabSells
        '
        Me.tabSells.Controls.Add(Me.lvSells)
        Me.tabSells.Location = New System.Drawing.Point(4, 23)
        Me.tabSells.Name = "tabSells"
        Me.tabSells.Size = New System.Drawing.Size(644, 371)
        Me.tabSells.TabIndex = 2
        Me.tabSells.Text = "Sells"
        Me.tabSells.UseVisualStyleBackColor = True
        '
        'lvSells
        '
        Me.lvSells.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvSells.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSells.FullRowSelect = True
        Me.lvSells.GridLines = True
        Me.lvSells.Location = New System.Drawing.Point(0, 0)
        Me.lvSells.Name = "lvSells"
        Me.lvSells.Size = New System.Drawing.Size(644, 371)
        Me.lvSells.TabIndex = 1
        Me.lvSells.UseCompatibleStateImageBehavior = False
        '
        'frmAllProspects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 633)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cmdExcel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(685, 529)
        Me.Name = "frmAllProspects"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabBuys.ResumeLayout(False)
        Me.tabPyramids.ResumeLayout(False)
        Me.tabSells.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabBuys As System.Windows.Forms.TabPage
    Friend WithEvents lvBuys As System.Windows.Forms.ListView
    Friend WithEvents tabPyramids As System.Windows.Forms.TabPage
    Friend WithEvents lvPyramids As System.Windows.Forms.ListView
    Friend WithEvents tabSells As System.Windows.Forms.TabPage
    Friend WithEvents lvSells As System.Windows.Forms.ListView
    Public WithEvents cmdSeries As System.Windows.Forms.Button
    Public WithEvents cmdAct As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents lblWarning As System.Windows.Forms.Label
#End Region
End Class
