<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCurrHoldings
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
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents btnCreateSeries As System.Windows.Forms.Button
	Public WithEvents btnCopyToExcel As System.Windows.Forms.Button
	Public WithEvents btnOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCurrHoldings))
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.btnCreateSeries = New System.Windows.Forms.Button()
        Me.btnCopyToExcel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabTradeDetails = New System.Windows.Forms.TabPage()
        Me.panelTradeDetails = New System.Windows.Forms.Panel()
        Me.cmdPyramid = New System.Windows.Forms.Button()
        Me.cmdSell = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.lvTradeDetails = New System.Windows.Forms.ListView()
        Me.lvTransactions = New System.Windows.Forms.ListView()
        Me.lblPortWithHedge = New System.Windows.Forms.Label()
        Me.lblHedgePV = New System.Windows.Forms.Label()
        Me.lblProfitLossPerc = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblProfitLoss = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblPortfolio = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabControlPieChart = New System.Windows.Forms.TabPage()
        Me.lblMarketMargin = New System.Windows.Forms.Label()
        Me.lblPortfolioName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picBoxLegends = New System.Windows.Forms.PictureBox()
        Me.fmUsing = New System.Windows.Forms.GroupBox()
        Me.optMarketAllocated = New System.Windows.Forms.RadioButton()
        Me.OptMarginAllocated = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.optRisk = New System.Windows.Forms.RadioButton()
        Me.optSectors = New System.Windows.Forms.RadioButton()
        Me.optShares = New System.Windows.Forms.RadioButton()
        Me.picBoxPieChart = New System.Windows.Forms.PictureBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgCHartSAve = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.tabTradeDetails.SuspendLayout()
        Me.panelTradeDetails.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabControlPieChart.SuspendLayout()
        CType(Me.picBoxLegends, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmUsing.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.picBoxPieChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(252, 534)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(100, 25)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Sa&ve"
        Me.cmdSave.UseVisualStyleBackColor = False
        Me.cmdSave.Visible = False
        '
        'btnCreateSeries
        '
        Me.btnCreateSeries.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCreateSeries.BackColor = System.Drawing.SystemColors.Control
        Me.btnCreateSeries.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCreateSeries.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCreateSeries.Location = New System.Drawing.Point(130, 534)
        Me.btnCreateSeries.Name = "btnCreateSeries"
        Me.btnCreateSeries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCreateSeries.Size = New System.Drawing.Size(100, 25)
        Me.btnCreateSeries.TabIndex = 6
        Me.btnCreateSeries.Text = "&Create Watch List"
        Me.btnCreateSeries.UseVisualStyleBackColor = False
        '
        'btnCopyToExcel
        '
        Me.btnCopyToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopyToExcel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCopyToExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCopyToExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCopyToExcel.Location = New System.Drawing.Point(8, 534)
        Me.btnCopyToExcel.Name = "btnCopyToExcel"
        Me.btnCopyToExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCopyToExcel.Size = New System.Drawing.Size(100, 25)
        Me.btnCopyToExcel.TabIndex = 5
        Me.btnCopyToExcel.Text = "&Export"
        Me.btnCopyToExcel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(708, 534)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(81, 25)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'tabTradeDetails
        '
        Me.tabTradeDetails.Controls.Add(Me.panelTradeDetails)
        Me.tabTradeDetails.Location = New System.Drawing.Point(4, 22)
        Me.tabTradeDetails.Name = "tabTradeDetails"
        Me.tabTradeDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTradeDetails.Size = New System.Drawing.Size(772, 481)
        Me.tabTradeDetails.TabIndex = 0
        Me.tabTradeDetails.Text = "Trade Details   "
        Me.tabTradeDetails.UseVisualStyleBackColor = True
        '
        'panelTradeDetails
        '
        Me.panelTradeDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.panelTradeDetails.Controls.Add(Me.cmdPyramid)
        Me.panelTradeDetails.Controls.Add(Me.cmdSell)
        Me.panelTradeDetails.Controls.Add(Me.cmdEdit)
        Me.panelTradeDetails.Controls.Add(Me.lvTradeDetails)
        Me.panelTradeDetails.Controls.Add(Me.lvTransactions)
        Me.panelTradeDetails.Controls.Add(Me.lblPortWithHedge)
        Me.panelTradeDetails.Controls.Add(Me.lblHedgePV)
        Me.panelTradeDetails.Controls.Add(Me.lblProfitLossPerc)
        Me.panelTradeDetails.Controls.Add(Me.Label15)
        Me.panelTradeDetails.Controls.Add(Me.lblProfitLoss)
        Me.panelTradeDetails.Controls.Add(Me.Label13)
        Me.panelTradeDetails.Controls.Add(Me.lblPortfolio)
        Me.panelTradeDetails.Controls.Add(Me.Label11)
        Me.panelTradeDetails.Controls.Add(Me.lblDetails)
        Me.panelTradeDetails.Controls.Add(Me.Label1)
        Me.panelTradeDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.panelTradeDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelTradeDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panelTradeDetails.Location = New System.Drawing.Point(3, 3)
        Me.panelTradeDetails.Name = "panelTradeDetails"
        Me.panelTradeDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.panelTradeDetails.Size = New System.Drawing.Size(766, 475)
        Me.panelTradeDetails.TabIndex = 24
        '
        'cmdPyramid
        '
        Me.cmdPyramid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPyramid.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPyramid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPyramid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPyramid.Location = New System.Drawing.Point(674, 325)
        Me.cmdPyramid.Name = "cmdPyramid"
        Me.cmdPyramid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPyramid.Size = New System.Drawing.Size(81, 25)
        Me.cmdPyramid.TabIndex = 2
        Me.cmdPyramid.Text = "&Pyramid"
        Me.cmdPyramid.UseVisualStyleBackColor = False
        '
        'cmdSell
        '
        Me.cmdSell.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSell.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSell.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSell.Location = New System.Drawing.Point(674, 357)
        Me.cmdSell.Name = "cmdSell"
        Me.cmdSell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSell.Size = New System.Drawing.Size(81, 25)
        Me.cmdSell.TabIndex = 3
        Me.cmdSell.Text = "&Sell"
        Me.cmdSell.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(674, 437)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(81, 25)
        Me.cmdEdit.TabIndex = 4
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'lvTradeDetails
        '
        Me.lvTradeDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvTradeDetails.BackColor = System.Drawing.SystemColors.Window
        Me.lvTradeDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvTradeDetails.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvTradeDetails.FullRowSelect = True
        Me.lvTradeDetails.GridLines = True
        Me.lvTradeDetails.HideSelection = False
        Me.lvTradeDetails.Location = New System.Drawing.Point(16, 36)
        Me.lvTradeDetails.Name = "lvTradeDetails"
        Me.lvTradeDetails.Size = New System.Drawing.Size(738, 262)
        Me.lvTradeDetails.TabIndex = 0
        Me.lvTradeDetails.UseCompatibleStateImageBehavior = False
        Me.lvTradeDetails.View = System.Windows.Forms.View.Details
        '
        'lvTransactions
        '
        Me.lvTransactions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvTransactions.BackColor = System.Drawing.SystemColors.Window
        Me.lvTransactions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvTransactions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvTransactions.FullRowSelect = True
        Me.lvTransactions.GridLines = True
        Me.lvTransactions.HideSelection = False
        Me.lvTransactions.Location = New System.Drawing.Point(16, 327)
        Me.lvTransactions.Name = "lvTransactions"
        Me.lvTransactions.Size = New System.Drawing.Size(636, 135)
        Me.lvTransactions.TabIndex = 1
        Me.lvTransactions.UseCompatibleStateImageBehavior = False
        Me.lvTransactions.View = System.Windows.Forms.View.Details
        '
        'lblPortWithHedge
        '
        Me.lblPortWithHedge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPortWithHedge.AutoSize = True
        Me.lblPortWithHedge.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblPortWithHedge.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPortWithHedge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPortWithHedge.Location = New System.Drawing.Point(133, 9)
        Me.lblPortWithHedge.Name = "lblPortWithHedge"
        Me.lblPortWithHedge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPortWithHedge.Size = New System.Drawing.Size(131, 13)
        Me.lblPortWithHedge.TabIndex = 33
        Me.lblPortWithHedge.Text = "Portfolio Value Inc Hedge:"
        Me.lblPortWithHedge.Visible = False
        '
        'lblHedgePV
        '
        Me.lblHedgePV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgePV.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblHedgePV.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgePV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHedgePV.Location = New System.Drawing.Point(261, 9)
        Me.lblHedgePV.Name = "lblHedgePV"
        Me.lblHedgePV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgePV.Size = New System.Drawing.Size(83, 13)
        Me.lblHedgePV.TabIndex = 32
        Me.lblHedgePV.Text = "R 1,190,000.00"
        Me.lblHedgePV.Visible = False
        '
        'lblProfitLossPerc
        '
        Me.lblProfitLossPerc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProfitLossPerc.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblProfitLossPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitLossPerc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProfitLossPerc.Location = New System.Drawing.Point(697, 9)
        Me.lblProfitLossPerc.Name = "lblProfitLossPerc"
        Me.lblProfitLossPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitLossPerc.Size = New System.Drawing.Size(58, 13)
        Me.lblProfitLossPerc.TabIndex = 31
        Me.lblProfitLossPerc.Text = "9999.00%"
        Me.lblProfitLossPerc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(653, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(48, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Profit % :"
        '
        'lblProfitLoss
        '
        Me.lblProfitLoss.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProfitLoss.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblProfitLoss.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitLoss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProfitLoss.Location = New System.Drawing.Point(557, 9)
        Me.lblProfitLoss.Name = "lblProfitLoss"
        Me.lblProfitLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitLoss.Size = New System.Drawing.Size(93, 13)
        Me.lblProfitLoss.TabIndex = 29
        Me.lblProfitLoss.Text = "R -9,999,999.999"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(515, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Profit $ :"
        '
        'lblPortfolio
        '
        Me.lblPortfolio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPortfolio.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblPortfolio.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPortfolio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPortfolio.Location = New System.Drawing.Point(428, 9)
        Me.lblPortfolio.Name = "lblPortfolio"
        Me.lblPortfolio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPortfolio.Size = New System.Drawing.Size(81, 13)
        Me.lblPortfolio.TabIndex = 27
        Me.lblPortfolio.Text = "R 1,190,000.00"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(348, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Portfolio Value :"
        '
        'lblDetails
        '
        Me.lblDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDetails.AutoSize = True
        Me.lblDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDetails.Location = New System.Drawing.Point(16, 308)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDetails.Size = New System.Drawing.Size(164, 16)
        Me.lblDetails.TabIndex = 25
        Me.lblDetails.Text = "Transaction Sequence"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Open Trades"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabTradeDetails)
        Me.TabControl1.Controls.Add(Me.tabControlPieChart)
        Me.TabControl1.Location = New System.Drawing.Point(9, 8)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(780, 507)
        Me.TabControl1.TabIndex = 24
        '
        'tabControlPieChart
        '
        Me.tabControlPieChart.Controls.Add(Me.lblMarketMargin)
        Me.tabControlPieChart.Controls.Add(Me.lblPortfolioName)
        Me.tabControlPieChart.Controls.Add(Me.Label2)
        Me.tabControlPieChart.Controls.Add(Me.picBoxLegends)
        Me.tabControlPieChart.Controls.Add(Me.fmUsing)
        Me.tabControlPieChart.Controls.Add(Me.Frame1)
        Me.tabControlPieChart.Controls.Add(Me.picBoxPieChart)
        Me.tabControlPieChart.Location = New System.Drawing.Point(4, 22)
        Me.tabControlPieChart.Name = "tabControlPieChart"
        Me.tabControlPieChart.Padding = New System.Windows.Forms.Padding(3)
        Me.tabControlPieChart.Size = New System.Drawing.Size(766, 481)
        Me.tabControlPieChart.TabIndex = 1
        Me.tabControlPieChart.Text = "Pie Chart"
        Me.tabControlPieChart.UseVisualStyleBackColor = True
        '
        'lblMarketMargin
        '
        Me.lblMarketMargin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMarketMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarketMargin.Location = New System.Drawing.Point(496, 59)
        Me.lblMarketMargin.Name = "lblMarketMargin"
        Me.lblMarketMargin.Size = New System.Drawing.Size(255, 25)
        Me.lblMarketMargin.TabIndex = 35
        Me.lblMarketMargin.Text = "Market Value"
        Me.lblMarketMargin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortfolioName
        '
        Me.lblPortfolioName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPortfolioName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortfolioName.Location = New System.Drawing.Point(495, 37)
        Me.lblPortfolioName.Name = "lblPortfolioName"
        Me.lblPortfolioName.Size = New System.Drawing.Size(256, 22)
        Me.lblPortfolioName.TabIndex = 34
        Me.lblPortfolioName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(495, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 24)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Weighting of Open Trades"
        '
        'picBoxLegends
        '
        Me.picBoxLegends.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBoxLegends.Location = New System.Drawing.Point(384, 106)
        Me.picBoxLegends.Name = "picBoxLegends"
        Me.picBoxLegends.Size = New System.Drawing.Size(240, 296)
        Me.picBoxLegends.TabIndex = 32
        Me.picBoxLegends.TabStop = False
        '
        'fmUsing
        '
        Me.fmUsing.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fmUsing.BackColor = System.Drawing.Color.Transparent
        Me.fmUsing.Controls.Add(Me.optMarketAllocated)
        Me.fmUsing.Controls.Add(Me.OptMarginAllocated)
        Me.fmUsing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmUsing.Location = New System.Drawing.Point(630, 209)
        Me.fmUsing.Name = "fmUsing"
        Me.fmUsing.Padding = New System.Windows.Forms.Padding(0)
        Me.fmUsing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmUsing.Size = New System.Drawing.Size(121, 97)
        Me.fmUsing.TabIndex = 31
        Me.fmUsing.TabStop = False
        Me.fmUsing.Text = " Display Using "
        Me.fmUsing.Visible = False
        '
        'optMarketAllocated
        '
        Me.optMarketAllocated.BackColor = System.Drawing.Color.Transparent
        Me.optMarketAllocated.Checked = True
        Me.optMarketAllocated.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMarketAllocated.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMarketAllocated.Location = New System.Drawing.Point(8, 47)
        Me.optMarketAllocated.Name = "optMarketAllocated"
        Me.optMarketAllocated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMarketAllocated.Size = New System.Drawing.Size(97, 18)
        Me.optMarketAllocated.TabIndex = 18
        Me.optMarketAllocated.TabStop = True
        Me.optMarketAllocated.Text = "Market Value"
        Me.optMarketAllocated.UseVisualStyleBackColor = False
        '
        'OptMarginAllocated
        '
        Me.OptMarginAllocated.BackColor = System.Drawing.Color.Transparent
        Me.OptMarginAllocated.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMarginAllocated.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMarginAllocated.Location = New System.Drawing.Point(8, 24)
        Me.OptMarginAllocated.Name = "OptMarginAllocated"
        Me.OptMarginAllocated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMarginAllocated.Size = New System.Drawing.Size(105, 18)
        Me.OptMarginAllocated.TabIndex = 17
        Me.OptMarginAllocated.TabStop = True
        Me.OptMarginAllocated.Text = "Margin Allocated"
        Me.OptMarginAllocated.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.optRisk)
        Me.Frame1.Controls.Add(Me.optSectors)
        Me.Frame1.Controls.Add(Me.optShares)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(630, 106)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(121, 97)
        Me.Frame1.TabIndex = 30
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Display "
        '
        'optRisk
        '
        Me.optRisk.BackColor = System.Drawing.Color.Transparent
        Me.optRisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRisk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRisk.Location = New System.Drawing.Point(24, 71)
        Me.optRisk.Name = "optRisk"
        Me.optRisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRisk.Size = New System.Drawing.Size(65, 18)
        Me.optRisk.TabIndex = 15
        Me.optRisk.Text = "Risk"
        Me.optRisk.UseVisualStyleBackColor = False
        '
        'optSectors
        '
        Me.optSectors.BackColor = System.Drawing.Color.Transparent
        Me.optSectors.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSectors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSectors.Location = New System.Drawing.Point(24, 47)
        Me.optSectors.Name = "optSectors"
        Me.optSectors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSectors.Size = New System.Drawing.Size(65, 18)
        Me.optSectors.TabIndex = 14
        Me.optSectors.Text = "Sectors"
        Me.optSectors.UseVisualStyleBackColor = False
        '
        'optShares
        '
        Me.optShares.BackColor = System.Drawing.Color.Transparent
        Me.optShares.Checked = True
        Me.optShares.Cursor = System.Windows.Forms.Cursors.Default
        Me.optShares.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optShares.Location = New System.Drawing.Point(24, 25)
        Me.optShares.Name = "optShares"
        Me.optShares.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optShares.Size = New System.Drawing.Size(73, 18)
        Me.optShares.TabIndex = 13
        Me.optShares.TabStop = True
        Me.optShares.Text = "Shares"
        Me.optShares.UseVisualStyleBackColor = False
        '
        'picBoxPieChart
        '
        Me.picBoxPieChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBoxPieChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBoxPieChart.Location = New System.Drawing.Point(13, 9)
        Me.picBoxPieChart.Name = "picBoxPieChart"
        Me.picBoxPieChart.Size = New System.Drawing.Size(353, 402)
        Me.picBoxPieChart.TabIndex = 0
        Me.picBoxPieChart.TabStop = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmCurrHoldings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(798, 573)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.btnCreateSeries)
        Me.Controls.Add(Me.btnCopyToExcel)
        Me.Controls.Add(Me.btnOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(685, 531)
        Me.Name = "frmCurrHoldings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Current Holdings"
        Me.tabTradeDetails.ResumeLayout(False)
        Me.panelTradeDetails.ResumeLayout(False)
        Me.panelTradeDetails.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabControlPieChart.ResumeLayout(False)
        Me.tabControlPieChart.PerformLayout()
        CType(Me.picBoxLegends, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmUsing.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.picBoxPieChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents tabTradeDetails As System.Windows.Forms.TabPage
	Public WithEvents panelTradeDetails As System.Windows.Forms.Panel
	Public WithEvents cmdPyramid As System.Windows.Forms.Button
	Public WithEvents cmdSell As System.Windows.Forms.Button
	Public WithEvents cmdEdit As System.Windows.Forms.Button
	Public WithEvents lvTradeDetails As System.Windows.Forms.ListView
	Public WithEvents lvTransactions As System.Windows.Forms.ListView
	Public WithEvents lblPortWithHedge As System.Windows.Forms.Label
	Public WithEvents lblHedgePV As System.Windows.Forms.Label
	Public WithEvents lblProfitLossPerc As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents lblProfitLoss As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents lblPortfolio As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents lblDetails As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents tabControlPieChart As System.Windows.Forms.TabPage
	Friend WithEvents picBoxPieChart As System.Windows.Forms.PictureBox
	Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
	Public WithEvents fmUsing As System.Windows.Forms.GroupBox
	Public WithEvents optMarketAllocated As System.Windows.Forms.RadioButton
	Public WithEvents OptMarginAllocated As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents optRisk As System.Windows.Forms.RadioButton
	Public WithEvents optSectors As System.Windows.Forms.RadioButton
	Public WithEvents optShares As System.Windows.Forms.RadioButton
	Friend WithEvents picBoxLegends As System.Windows.Forms.PictureBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents lblMarketMargin As System.Windows.Forms.Label
	Friend WithEvents lblPortfolioName As System.Windows.Forms.Label
	Friend WithEvents dlgCHartSAve As System.Windows.Forms.SaveFileDialog
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
#End Region 
End Class
