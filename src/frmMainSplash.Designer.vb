<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainSplash
	Inherits System.Windows.Forms.Form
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
	Public WithEvents cmdDBLocation As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents lblMessage As System.Windows.Forms.Label
	Public WithEvents pbSplash As System.Windows.Forms.Panel
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblCompany As System.Windows.Forms.Label
	Public WithEvents lblWebsite As System.Windows.Forms.Label
	Public WithEvents pbAbout As System.Windows.Forms.Panel
	Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblAppName As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainSplash))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbSplash = New System.Windows.Forms.Panel
        Me.pbUpdater = New System.Windows.Forms.ProgressBar
        Me.cmdDBLocation = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.pbAbout = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.lblWebsite = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblAppName = New System.Windows.Forms.Label
        Me.bgwLoadData = New System.ComponentModel.BackgroundWorker
        Me.pbSplash.SuspendLayout()
        Me.pbAbout.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbSplash
        '
        Me.pbSplash.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pbSplash.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbSplash.Controls.Add(Me.pbUpdater)
        Me.pbSplash.Controls.Add(Me.cmdDBLocation)
        Me.pbSplash.Controls.Add(Me.cmdExit)
        Me.pbSplash.Controls.Add(Me.lblMessage)
        Me.pbSplash.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbSplash.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pbSplash.Location = New System.Drawing.Point(0, 288)
        Me.pbSplash.Name = "pbSplash"
        Me.pbSplash.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pbSplash.Size = New System.Drawing.Size(492, 105)
        Me.pbSplash.TabIndex = 10
        Me.pbSplash.TabStop = True
        '
        'pbUpdater
        '
        Me.pbUpdater.BackColor = System.Drawing.Color.White
        Me.pbUpdater.Location = New System.Drawing.Point(3, 37)
        Me.pbUpdater.Name = "pbUpdater"
        Me.pbUpdater.Size = New System.Drawing.Size(490, 25)
        Me.pbUpdater.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbUpdater.TabIndex = 14
        '
        'cmdDBLocation
        '
        Me.cmdDBLocation.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDBLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDBLocation.Enabled = False
        Me.cmdDBLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDBLocation.Location = New System.Drawing.Point(5, 68)
        Me.cmdDBLocation.Name = "cmdDBLocation"
        Me.cmdDBLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDBLocation.Size = New System.Drawing.Size(97, 25)
        Me.cmdDBLocation.TabIndex = 13
        Me.cmdDBLocation.Text = "Select &Database"
        Me.cmdDBLocation.UseVisualStyleBackColor = False
        Me.cmdDBLocation.Visible = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(400, 68)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(81, 25)
        Me.cmdExit.TabIndex = 2
        Me.cmdExit.Text = "&Exit"
        Me.cmdExit.UseVisualStyleBackColor = False
        Me.cmdExit.Visible = False
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(16, 11)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(449, 17)
        Me.lblMessage.TabIndex = 12
        '
        'pbAbout
        '
        Me.pbAbout.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pbAbout.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbAbout.Controls.Add(Me.lblTitle)
        Me.pbAbout.Controls.Add(Me.lblCompany)
        Me.pbAbout.Controls.Add(Me.lblWebsite)
        Me.pbAbout.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbAbout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pbAbout.Location = New System.Drawing.Point(0, 400)
        Me.pbAbout.Name = "pbAbout"
        Me.pbAbout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pbAbout.Size = New System.Drawing.Size(492, 105)
        Me.pbAbout.TabIndex = 6
        Me.pbAbout.TabStop = True
        Me.pbAbout.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(0, 14)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(480, 22)
        Me.lblTitle.TabIndex = 9
        Me.lblTitle.Text = "Application Title"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompany.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.ForeColor = System.Drawing.Color.Black
        Me.lblCompany.Location = New System.Drawing.Point(2, 44)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompany.Size = New System.Drawing.Size(476, 20)
        Me.lblCompany.TabIndex = 8
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWebsite
        '
        Me.lblWebsite.AutoSize = True
        Me.lblWebsite.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWebsite.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebsite.ForeColor = System.Drawing.Color.Blue
        Me.lblWebsite.Location = New System.Drawing.Point(114, 72)
        Me.lblWebsite.Name = "lblWebsite"
        Me.lblWebsite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWebsite.Size = New System.Drawing.Size(272, 16)
        Me.lblWebsite.TabIndex = 7
        Me.lblWebsite.Text = "www.fabrikam.example"
        Me.lblWebsite.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BackgroundImage = CType(resources.GetObject("Picture1.BackgroundImage"), System.Drawing.Image)
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Controls.Add(Me.lblVersion)
        Me.Picture1.Controls.Add(Me.lblAppName)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(492, 290)
        Me.Picture1.TabIndex = 3
        Me.Picture1.TabStop = True
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(312, 136)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(169, 17)
        Me.lblVersion.TabIndex = 5
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAppName
        '
        Me.lblAppName.BackColor = System.Drawing.Color.Transparent
        Me.lblAppName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAppName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppName.ForeColor = System.Drawing.Color.Black
        Me.lblAppName.Location = New System.Drawing.Point(312, 112)
        Me.lblAppName.Name = "lblAppName"
        Me.lblAppName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAppName.Size = New System.Drawing.Size(169, 17)
        Me.lblAppName.TabIndex = 4
        Me.lblAppName.Text = "Label1"
        Me.lblAppName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'bgwLoadData
        '
        Me.bgwLoadData.WorkerReportsProgress = True
        '
        'frmMainSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(495, 393)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbSplash)
        Me.Controls.Add(Me.pbAbout)
        Me.Controls.Add(Me.Picture1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainSplash"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pbSplash.ResumeLayout(False)
        Me.pbAbout.ResumeLayout(False)
        Me.pbAbout.PerformLayout()
        Me.Picture1.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
	Friend WithEvents pbUpdater As System.Windows.Forms.ProgressBar
	Friend WithEvents bgwLoadData As System.ComponentModel.BackgroundWorker
#End Region 
End Class
