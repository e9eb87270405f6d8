<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanImporterOldMM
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
	Public CD1Open As System.Windows.Forms.OpenFileDialog
	Public WithEvents cmdImport As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents optRiskProfile1 As System.Windows.Forms.CheckBox
	Public WithEvents chkUPARClose As System.Windows.Forms.CheckBox
	Public WithEvents txtTargetB_H As System.Windows.Forms.TextBox
	Public WithEvents txtTargetB_M As System.Windows.Forms.TextBox
	Public WithEvents txtTargetB_L As System.Windows.Forms.TextBox
	Public WithEvents chkAvailPos As System.Windows.Forms.CheckBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents frmOptions As System.Windows.Forms.GroupBox
	Public WithEvents txtMinLiqMult As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fmLiquidity As System.Windows.Forms.GroupBox
	Public WithEvents optImportAsTrades As System.Windows.Forms.RadioButton
	Public WithEvents optImportAsPortfolio As System.Windows.Forms.RadioButton
	Public WithEvents txtInitialCapital As System.Windows.Forms.TextBox
	Public WithEvents lbImportAsValue As System.Windows.Forms.Label
	Public WithEvents fmImportAs As System.Windows.Forms.GroupBox
	Public WithEvents txtImportFile As System.Windows.Forms.TextBox
	Public WithEvents frameCSVFile As System.Windows.Forms.GroupBox
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents txtPortfolioName As System.Windows.Forms.TextBox
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents picContainer As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScanImporterOldMM))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CD1Open = New System.Windows.Forms.OpenFileDialog()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.picContainer = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pbUpdater = New System.Windows.Forms.ProgressBar()
        Me.frmOptions = New System.Windows.Forms.GroupBox()
        Me.optRiskProfile1 = New System.Windows.Forms.CheckBox()
        Me.chkUPARClose = New System.Windows.Forms.CheckBox()
        Me.txtTargetB_H = New System.Windows.Forms.TextBox()
        Me.txtTargetB_M = New System.Windows.Forms.TextBox()
        Me.txtTargetB_L = New System.Windows.Forms.TextBox()
        Me.chkAvailPos = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fmLiquidity = New System.Windows.Forms.GroupBox()
        Me.txtMinLiqMult = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fmImportAs = New System.Windows.Forms.GroupBox()
        Me.optImportAsTrades = New System.Windows.Forms.RadioButton()
        Me.optImportAsPortfolio = New System.Windows.Forms.RadioButton()
        Me.txtInitialCapital = New System.Windows.Forms.TextBox()
        Me.lbImportAsValue = New System.Windows.Forms.Label()
        Me.frameCSVFile = New System.Windows.Forms.GroupBox()
        Me.pbBrowse = New System.Windows.Forms.PictureBox()
        Me.txtImportFile = New System.Windows.Forms.TextBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.txtPortfolioName = New System.Windows.Forms.TextBox()
        Me.tmrCancelImport = New System.Windows.Forms.Timer(Me.components)
        Me.picContainer.SuspendLayout()
        Me.frmOptions.SuspendLayout()
        Me.fmLiquidity.SuspendLayout()
        Me.fmImportAs.SuspendLayout()
        Me.frameCSVFile.SuspendLayout()
        CType(Me.pbBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdImport
        '
        Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImport.Location = New System.Drawing.Point(358, 532)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImport.Size = New System.Drawing.Size(81, 25)
        Me.cmdImport.TabIndex = 11
        Me.cmdImport.Text = "&Import"
        Me.cmdImport.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(446, 532)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'picContainer
        '
        Me.picContainer.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.picContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picContainer.Controls.Add(Me.lblStatus)
        Me.picContainer.Controls.Add(Me.pbUpdater)
        Me.picContainer.Controls.Add(Me.frmOptions)
        Me.picContainer.Controls.Add(Me.fmLiquidity)
        Me.picContainer.Controls.Add(Me.fmImportAs)
        Me.picContainer.Controls.Add(Me.frameCSVFile)
        Me.picContainer.Controls.Add(Me.Frame4)
        Me.picContainer.Cursor = System.Windows.Forms.Cursors.Default
        Me.picContainer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picContainer.Location = New System.Drawing.Point(8, 7)
        Me.picContainer.Name = "picContainer"
        Me.picContainer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picContainer.Size = New System.Drawing.Size(520, 510)
        Me.picContainer.TabIndex = 13
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(240, 482)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(39, 13)
        Me.lblStatus.TabIndex = 28
        Me.lblStatus.Text = "Label6"
        Me.lblStatus.Visible = False
        '
        'pbUpdater
        '
        Me.pbUpdater.BackColor = System.Drawing.Color.White
        Me.pbUpdater.Location = New System.Drawing.Point(16, 448)
        Me.pbUpdater.Name = "pbUpdater"
        Me.pbUpdater.Size = New System.Drawing.Size(489, 22)
        Me.pbUpdater.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbUpdater.TabIndex = 27
        Me.pbUpdater.Visible = False
        '
        'frmOptions
        '
        Me.frmOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.frmOptions.Controls.Add(Me.optRiskProfile1)
        Me.frmOptions.Controls.Add(Me.chkUPARClose)
        Me.frmOptions.Controls.Add(Me.txtTargetB_H)
        Me.frmOptions.Controls.Add(Me.txtTargetB_M)
        Me.frmOptions.Controls.Add(Me.txtTargetB_L)
        Me.frmOptions.Controls.Add(Me.chkAvailPos)
        Me.frmOptions.Controls.Add(Me.Label5)
        Me.frmOptions.Controls.Add(Me.Label3)
        Me.frmOptions.Controls.Add(Me.Label2)
        Me.frmOptions.Controls.Add(Me.Label4)
        Me.frmOptions.Enabled = False
        Me.frmOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmOptions.Location = New System.Drawing.Point(16, 240)
        Me.frmOptions.Name = "frmOptions"
        Me.frmOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.frmOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmOptions.Size = New System.Drawing.Size(489, 122)
        Me.frmOptions.TabIndex = 26
        Me.frmOptions.TabStop = False
        Me.frmOptions.Text = " Testing Options "
        '
        'optRiskProfile1
        '
        Me.optRiskProfile1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optRiskProfile1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRiskProfile1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRiskProfile1.Location = New System.Drawing.Point(312, 57)
        Me.optRiskProfile1.Name = "optRiskProfile1"
        Me.optRiskProfile1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRiskProfile1.Size = New System.Drawing.Size(129, 18)
        Me.optRiskProfile1.TabIndex = 31
        Me.optRiskProfile1.Text = "Risk Profile 1"
        Me.optRiskProfile1.UseVisualStyleBackColor = False
        Me.optRiskProfile1.Visible = False
        '
        'chkUPARClose
        '
        Me.chkUPARClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.chkUPARClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUPARClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUPARClose.Location = New System.Drawing.Point(312, 24)
        Me.chkUPARClose.Name = "chkUPARClose"
        Me.chkUPARClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUPARClose.Size = New System.Drawing.Size(105, 18)
        Me.chkUPARClose.TabIndex = 9
        Me.chkUPARClose.TabStop = False
        Me.chkUPARClose.Text = "UPAR Close"
        Me.chkUPARClose.UseVisualStyleBackColor = False
        Me.chkUPARClose.Visible = False
        '
        'txtTargetB_H
        '
        Me.txtTargetB_H.AcceptsReturn = True
        Me.txtTargetB_H.BackColor = System.Drawing.SystemColors.Window
        Me.txtTargetB_H.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTargetB_H.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTargetB_H.Location = New System.Drawing.Point(288, 85)
        Me.txtTargetB_H.MaxLength = 0
        Me.txtTargetB_H.Name = "txtTargetB_H"
        Me.txtTargetB_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTargetB_H.Size = New System.Drawing.Size(65, 20)
        Me.txtTargetB_H.TabIndex = 8
        Me.txtTargetB_H.Text = "0.23"
        Me.txtTargetB_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTargetB_M
        '
        Me.txtTargetB_M.AcceptsReturn = True
        Me.txtTargetB_M.BackColor = System.Drawing.SystemColors.Window
        Me.txtTargetB_M.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTargetB_M.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTargetB_M.Location = New System.Drawing.Point(168, 85)
        Me.txtTargetB_M.MaxLength = 0
        Me.txtTargetB_M.Name = "txtTargetB_M"
        Me.txtTargetB_M.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTargetB_M.Size = New System.Drawing.Size(65, 20)
        Me.txtTargetB_M.TabIndex = 7
        Me.txtTargetB_M.Text = "0.20"
        Me.txtTargetB_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTargetB_L
        '
        Me.txtTargetB_L.AcceptsReturn = True
        Me.txtTargetB_L.BackColor = System.Drawing.SystemColors.Window
        Me.txtTargetB_L.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTargetB_L.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTargetB_L.Location = New System.Drawing.Point(56, 85)
        Me.txtTargetB_L.MaxLength = 0
        Me.txtTargetB_L.Name = "txtTargetB_L"
        Me.txtTargetB_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTargetB_L.Size = New System.Drawing.Size(65, 20)
        Me.txtTargetB_L.TabIndex = 6
        Me.txtTargetB_L.Text = "0.17"
        Me.txtTargetB_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkAvailPos
        '
        Me.chkAvailPos.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.chkAvailPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAvailPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAvailPos.Location = New System.Drawing.Point(24, 24)
        Me.chkAvailPos.Name = "chkAvailPos"
        Me.chkAvailPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAvailPos.Size = New System.Drawing.Size(169, 18)
        Me.chkAvailPos.TabIndex = 5
        Me.chkAvailPos.Text = "On The Fly Available Positions"
        Me.chkAvailPos.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(256, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(33, 18)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "High"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(136, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(33, 18)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Med"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(33, 18)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Low"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(185, 18)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Maximum Brokerage Percentage"
        '
        'fmLiquidity
        '
        Me.fmLiquidity.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fmLiquidity.Controls.Add(Me.txtMinLiqMult)
        Me.fmLiquidity.Controls.Add(Me.Label1)
        Me.fmLiquidity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmLiquidity.Location = New System.Drawing.Point(16, 175)
        Me.fmLiquidity.Name = "fmLiquidity"
        Me.fmLiquidity.Padding = New System.Windows.Forms.Padding(0)
        Me.fmLiquidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmLiquidity.Size = New System.Drawing.Size(489, 58)
        Me.fmLiquidity.TabIndex = 24
        Me.fmLiquidity.TabStop = False
        Me.fmLiquidity.Text = " Minimum Liquidity "
        '
        'txtMinLiqMult
        '
        Me.txtMinLiqMult.AcceptsReturn = True
        Me.txtMinLiqMult.BackColor = System.Drawing.SystemColors.Window
        Me.txtMinLiqMult.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMinLiqMult.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMinLiqMult.Location = New System.Drawing.Point(144, 19)
        Me.txtMinLiqMult.MaxLength = 5
        Me.txtMinLiqMult.Name = "txtMinLiqMult"
        Me.txtMinLiqMult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinLiqMult.Size = New System.Drawing.Size(33, 20)
        Me.txtMinLiqMult.TabIndex = 4
        Me.txtMinLiqMult.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(131, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Trade Value multiplied by :"
        '
        'fmImportAs
        '
        Me.fmImportAs.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fmImportAs.Controls.Add(Me.optImportAsTrades)
        Me.fmImportAs.Controls.Add(Me.optImportAsPortfolio)
        Me.fmImportAs.Controls.Add(Me.txtInitialCapital)
        Me.fmImportAs.Controls.Add(Me.lbImportAsValue)
        Me.fmImportAs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmImportAs.Location = New System.Drawing.Point(16, 87)
        Me.fmImportAs.Name = "fmImportAs"
        Me.fmImportAs.Padding = New System.Windows.Forms.Padding(0)
        Me.fmImportAs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmImportAs.Size = New System.Drawing.Size(489, 81)
        Me.fmImportAs.TabIndex = 18
        Me.fmImportAs.TabStop = False
        Me.fmImportAs.Text = " Import As... "
        '
        'optImportAsTrades
        '
        Me.optImportAsTrades.AutoSize = True
        Me.optImportAsTrades.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optImportAsTrades.Cursor = System.Windows.Forms.Cursors.Default
        Me.optImportAsTrades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optImportAsTrades.Location = New System.Drawing.Point(16, 47)
        Me.optImportAsTrades.Name = "optImportAsTrades"
        Me.optImportAsTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optImportAsTrades.Size = New System.Drawing.Size(58, 17)
        Me.optImportAsTrades.TabIndex = 1
        Me.optImportAsTrades.Text = "Trades"
        Me.optImportAsTrades.UseVisualStyleBackColor = False
        '
        'optImportAsPortfolio
        '
        Me.optImportAsPortfolio.AutoSize = True
        Me.optImportAsPortfolio.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optImportAsPortfolio.Checked = True
        Me.optImportAsPortfolio.Cursor = System.Windows.Forms.Cursors.Default
        Me.optImportAsPortfolio.Enabled = False
        Me.optImportAsPortfolio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optImportAsPortfolio.Location = New System.Drawing.Point(16, 24)
        Me.optImportAsPortfolio.Name = "optImportAsPortfolio"
        Me.optImportAsPortfolio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optImportAsPortfolio.Size = New System.Drawing.Size(63, 17)
        Me.optImportAsPortfolio.TabIndex = 2
        Me.optImportAsPortfolio.TabStop = True
        Me.optImportAsPortfolio.Text = "Portfolio"
        Me.optImportAsPortfolio.UseVisualStyleBackColor = False
        '
        'txtInitialCapital
        '
        Me.txtInitialCapital.AcceptsReturn = True
        Me.txtInitialCapital.BackColor = System.Drawing.SystemColors.Window
        Me.txtInitialCapital.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInitialCapital.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInitialCapital.Location = New System.Drawing.Point(272, 32)
        Me.txtInitialCapital.MaxLength = 0
        Me.txtInitialCapital.Name = "txtInitialCapital"
        Me.txtInitialCapital.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInitialCapital.Size = New System.Drawing.Size(113, 20)
        Me.txtInitialCapital.TabIndex = 3
        '
        'lbImportAsValue
        '
        Me.lbImportAsValue.AutoSize = True
        Me.lbImportAsValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lbImportAsValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbImportAsValue.ForeColor = System.Drawing.Color.Black
        Me.lbImportAsValue.Location = New System.Drawing.Point(200, 35)
        Me.lbImportAsValue.Name = "lbImportAsValue"
        Me.lbImportAsValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbImportAsValue.Size = New System.Drawing.Size(72, 13)
        Me.lbImportAsValue.TabIndex = 19
        Me.lbImportAsValue.Text = "Initial Capital :"
        Me.lbImportAsValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frameCSVFile
        '
        Me.frameCSVFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.frameCSVFile.Controls.Add(Me.pbBrowse)
        Me.frameCSVFile.Controls.Add(Me.txtImportFile)
        Me.frameCSVFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.frameCSVFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameCSVFile.Location = New System.Drawing.Point(16, 7)
        Me.frameCSVFile.Name = "frameCSVFile"
        Me.frameCSVFile.Padding = New System.Windows.Forms.Padding(0)
        Me.frameCSVFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameCSVFile.Size = New System.Drawing.Size(489, 72)
        Me.frameCSVFile.TabIndex = 16
        Me.frameCSVFile.TabStop = False
        Me.frameCSVFile.Text = " GALDEVIO Scan File "
        '
        'pbBrowse
        '
        Me.pbBrowse.BackColor = System.Drawing.Color.Transparent
        Me.pbBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbBrowse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pbBrowse.Image = CType(resources.GetObject("pbBrowse.Image"), System.Drawing.Image)
        Me.pbBrowse.Location = New System.Drawing.Point(447, 32)
        Me.pbBrowse.Name = "pbBrowse"
        Me.pbBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pbBrowse.Size = New System.Drawing.Size(26, 19)
        Me.pbBrowse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbBrowse.TabIndex = 166
        Me.pbBrowse.TabStop = False
        '
        'txtImportFile
        '
        Me.txtImportFile.AcceptsReturn = True
        Me.txtImportFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtImportFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtImportFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImportFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtImportFile.Location = New System.Drawing.Point(16, 32)
        Me.txtImportFile.MaxLength = 0
        Me.txtImportFile.Name = "txtImportFile"
        Me.txtImportFile.ReadOnly = True
        Me.txtImportFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtImportFile.Size = New System.Drawing.Size(425, 20)
        Me.txtImportFile.TabIndex = 17
        Me.txtImportFile.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame4.Controls.Add(Me.cmdNew)
        Me.Frame4.Controls.Add(Me.txtPortfolioName)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(16, 369)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(489, 72)
        Me.Frame4.TabIndex = 14
        Me.Frame4.TabStop = False
        Me.Frame4.Text = " Portfolio "
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(392, 28)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(81, 25)
        Me.cmdNew.TabIndex = 10
        Me.cmdNew.Text = "&Create"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'txtPortfolioName
        '
        Me.txtPortfolioName.AcceptsReturn = True
        Me.txtPortfolioName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPortfolioName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPortfolioName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPortfolioName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPortfolioName.Location = New System.Drawing.Point(16, 32)
        Me.txtPortfolioName.MaxLength = 0
        Me.txtPortfolioName.Name = "txtPortfolioName"
        Me.txtPortfolioName.ReadOnly = True
        Me.txtPortfolioName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPortfolioName.Size = New System.Drawing.Size(369, 20)
        Me.txtPortfolioName.TabIndex = 15
        Me.txtPortfolioName.TabStop = False
        '
        'tmrCancelImport
        '
        '
        'frmScanImporterOldMM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(539, 569)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.picContainer)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmScanImporterOldMM"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scan Importer"
        Me.picContainer.ResumeLayout(False)
        Me.picContainer.PerformLayout()
        Me.frmOptions.ResumeLayout(False)
        Me.frmOptions.PerformLayout()
        Me.fmLiquidity.ResumeLayout(False)
        Me.fmLiquidity.PerformLayout()
        Me.fmImportAs.ResumeLayout(False)
        Me.fmImportAs.PerformLayout()
        Me.frameCSVFile.ResumeLayout(False)
        Me.frameCSVFile.PerformLayout()
        CType(Me.pbBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbUpdater As System.Windows.Forms.ProgressBar
    Public WithEvents pbBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tmrCancelImport As System.Windows.Forms.Timer
#End Region
End Class
