<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInsertChart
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInsertChart))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.Picture1 = New System.Windows.Forms.Panel
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.lvwChart = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.Picture1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'ToolTip1
		'
		Me.ToolTip1.IsBalloon = True
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(8, 264)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 25)
		Me.cmdOK.TabIndex = 4
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(144, 264)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(81, 25)
		Me.cmdClose.TabIndex = 3
		Me.cmdClose.Text = "&Cancel"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture1.Controls.Add(Me.Frame1)
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture1.Location = New System.Drawing.Point(8, 8)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(235, 241)
		Me.Picture1.TabIndex = 0
		Me.Picture1.TabStop = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame1.Controls.Add(Me.lvwChart)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(16, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(200, 225)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = " Select Chart "
		'
		'lvwChart
		'
		Me.lvwChart.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
		Me.lvwChart.FullRowSelect = True
		Me.lvwChart.Location = New System.Drawing.Point(3, 16)
		Me.lvwChart.MultiSelect = False
		Me.lvwChart.Name = "lvwChart"
		Me.lvwChart.ShowItemToolTips = True
		Me.lvwChart.Size = New System.Drawing.Size(194, 201)
		Me.lvwChart.TabIndex = 6
		Me.lvwChart.UseCompatibleStateImageBehavior = False
		Me.lvwChart.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "Indices Name"
		Me.ColumnHeader1.Width = 161
		'
		'frmInsertChart
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(255, 295)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.Picture1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmInsertChart"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Insert Chart"
		Me.Picture1.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents lvwChart As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
#End Region 
End Class
