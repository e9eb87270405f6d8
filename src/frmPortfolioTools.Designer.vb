<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPortfolioTools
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
	Public WithEvents cmdTortedex As System.Windows.Forms.Button
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents cmdEdit As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdExport As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdLoad As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents cmdImport As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPortfolioTools))
		Me.cmdTortedex = New System.Windows.Forms.Button()
		Me.Picture1 = New System.Windows.Forms.Panel()
		Me.cboPortfolioToDownload = New System.Windows.Forms.ComboBox()
		Me.cmdSFPort = New System.Windows.Forms.Button()
		Me.List1 = New System.Windows.Forms.ListBox()
		Me.cmdEdit = New System.Windows.Forms.Button()
		Me.cmdDelete = New System.Windows.Forms.Button()
		Me.cmdExport = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.cmdLoad = New System.Windows.Forms.Button()
		Me.cmdPrint = New System.Windows.Forms.Button()
		Me.cmdImport = New System.Windows.Forms.Button()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Picture1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdTortedex
		'
		Me.cmdTortedex.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTortedex.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTortedex.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTortedex.Location = New System.Drawing.Point(156, 367)
		Me.cmdTortedex.Name = "cmdTortedex"
		Me.cmdTortedex.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTortedex.Size = New System.Drawing.Size(137, 25)
		Me.cmdTortedex.TabIndex = 15
		Me.cmdTortedex.Text = "Export and Upload"
		Me.cmdTortedex.UseVisualStyleBackColor = False
		Me.cmdTortedex.Visible = False
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture1.Controls.Add(Me.Label1)
		Me.Picture1.Controls.Add(Me.cboPortfolioToDownload)
		Me.Picture1.Controls.Add(Me.cmdSFPort)
		Me.Picture1.Controls.Add(Me.List1)
		Me.Picture1.Controls.Add(Me.cmdEdit)
		Me.Picture1.Controls.Add(Me.cmdDelete)
		Me.Picture1.Controls.Add(Me.cmdExport)
		Me.Picture1.Controls.Add(Me.cmdSave)
		Me.Picture1.Controls.Add(Me.cmdLoad)
		Me.Picture1.Controls.Add(Me.cmdPrint)
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture1.Location = New System.Drawing.Point(8, 7)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(433, 344)
		Me.Picture1.TabIndex = 2
		Me.Picture1.TabStop = True
		'
		'cboPortfolioToDownload
		'
		Me.cboPortfolioToDownload.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPortfolioToDownload.FormattingEnabled = True
		Me.cboPortfolioToDownload.Location = New System.Drawing.Point(12, 281)
		Me.cboPortfolioToDownload.Name = "cboPortfolioToDownload"
		Me.cboPortfolioToDownload.Size = New System.Drawing.Size(238, 21)
		Me.cboPortfolioToDownload.TabIndex = 20
		'
		'cmdSFPort
		'
		Me.cmdSFPort.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSFPort.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSFPort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSFPort.Location = New System.Drawing.Point(12, 308)
		Me.cmdSFPort.Name = "cmdSFPort"
		Me.cmdSFPort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSFPort.Size = New System.Drawing.Size(161, 25)
		Me.cmdSFPort.TabIndex = 17
		Me.cmdSFPort.Text = "Download && Import Portfolio"
		Me.cmdSFPort.UseVisualStyleBackColor = False
		'
		'List1
		'
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.Cursor = System.Windows.Forms.Cursors.Default
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.List1.Location = New System.Drawing.Point(12, 7)
		Me.List1.Name = "List1"
		Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List1.Size = New System.Drawing.Size(307, 251)
		Me.List1.TabIndex = 9
		'
		'cmdEdit
		'
		Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit.Location = New System.Drawing.Point(336, 234)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit.Size = New System.Drawing.Size(81, 25)
		Me.cmdEdit.TabIndex = 8
		Me.cmdEdit.Text = "&Edit Profile"
		Me.cmdEdit.UseVisualStyleBackColor = False
		Me.cmdEdit.Visible = False
		'
		'cmdDelete
		'
		Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelete.Location = New System.Drawing.Point(336, 39)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDelete.Size = New System.Drawing.Size(81, 25)
		Me.cmdDelete.TabIndex = 7
		Me.cmdDelete.Text = "&Delete"
		Me.cmdDelete.UseVisualStyleBackColor = False
		'
		'cmdExport
		'
		Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExport.Location = New System.Drawing.Point(336, 7)
		Me.cmdExport.Name = "cmdExport"
		Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExport.Size = New System.Drawing.Size(81, 25)
		Me.cmdExport.TabIndex = 6
		Me.cmdExport.Text = "E&xport"
		Me.cmdExport.UseVisualStyleBackColor = False
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(336, 102)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 25)
		Me.cmdSave.TabIndex = 5
		Me.cmdSave.Text = "&Save Profile"
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cmdLoad
		'
		Me.cmdLoad.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLoad.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLoad.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLoad.Location = New System.Drawing.Point(336, 71)
		Me.cmdLoad.Name = "cmdLoad"
		Me.cmdLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLoad.Size = New System.Drawing.Size(81, 25)
		Me.cmdLoad.TabIndex = 4
		Me.cmdLoad.Text = "&Load Profile"
		Me.cmdLoad.UseVisualStyleBackColor = False
		'
		'cmdPrint
		'
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(336, 151)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(81, 25)
		Me.cmdPrint.TabIndex = 3
		Me.cmdPrint.Text = "&Print Profile"
		Me.cmdPrint.UseVisualStyleBackColor = False
		Me.cmdPrint.Visible = False
		'
		'cmdImport
		'
		Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImport.Location = New System.Drawing.Point(8, 367)
		Me.cmdImport.Name = "cmdImport"
		Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdImport.Size = New System.Drawing.Size(81, 25)
		Me.cmdImport.TabIndex = 1
		Me.cmdImport.Text = "&Import"
		Me.cmdImport.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(360, 367)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 25)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.FileName = "OpenFileDialog1"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(9, 265)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(154, 13)
		Me.Label1.TabIndex = 21
		Me.Label1.Text = "Select ALTALIX Portfolio To Import"
		'
		'frmPortfolioTools
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(450, 402)
		Me.Controls.Add(Me.cmdTortedex)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.cmdImport)
		Me.Controls.Add(Me.cmdOK)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPortfolioTools"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Portfolio Tools"
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents cmdSFPort As System.Windows.Forms.Button
    Friend WithEvents cboPortfolioToDownload As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
