Partial Friend Class frmStatistics1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatistics1))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me._FrameTab_3 = New System.Windows.Forms.Panel
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
		Me.UcQuickView1 = New RalsaVel.UCQuickView
		Me.SCXByTime = New AxSTOCKCHARTXLib.AxStockChartX
		Me.picChartBase = New System.Windows.Forms.Panel
		Me.UcQuickView2 = New RalsaVel.UCQuickView
		Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
		Me.SCXByTrade = New AxSTOCKCHARTXLib.AxStockChartX
		Me._FrameTab_0 = New System.Windows.Forms.Panel
		Me.cmdEdit = New System.Windows.Forms.Button
		Me.lvClosedTrades = New System.Windows.Forms.ListView
		Me.lvTradeSeq = New System.Windows.Forms.ListView
		Me.lblDetails = New System.Windows.Forms.Label
		Me.Label33 = New System.Windows.Forms.Label
		Me._FrameTab_5 = New System.Windows.Forms.Panel
		Me.fmResults = New System.Windows.Forms.GroupBox
		Me.lblFLastSell = New System.Windows.Forms.Label
		Me.Label39 = New System.Windows.Forms.Label
		Me.lblFFirstBuy = New System.Windows.Forms.Label
		Me.Label35 = New System.Windows.Forms.Label
		Me.lblFilterTrades = New System.Windows.Forms.Label
		Me.Label31 = New System.Windows.Forms.Label
		Me.cmdApply = New System.Windows.Forms.Button
		Me.fmFilter = New System.Windows.Forms.GroupBox
		Me.DTPTo = New System.Windows.Forms.DateTimePicker
		Me.DTPFrom = New System.Windows.Forms.DateTimePicker
		Me.cboPeriod = New System.Windows.Forms.ComboBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.optDisplay_0 = New System.Windows.Forms.RadioButton
		Me.optDisplay_1 = New System.Windows.Forms.RadioButton
		Me.optDisplay_2 = New System.Windows.Forms.RadioButton
		Me.Label16 = New System.Windows.Forms.Label
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.optType_0 = New System.Windows.Forms.RadioButton
		Me.optType_1 = New System.Windows.Forms.RadioButton
		Me.fmAdFilter = New System.Windows.Forms.GroupBox
		Me.fmVolatility = New System.Windows.Forms.GroupBox
		Me.optVol_2 = New System.Windows.Forms.RadioButton
		Me.optVol_1 = New System.Windows.Forms.RadioButton
		Me.optVol_0 = New System.Windows.Forms.RadioButton
		Me.fmCategory = New System.Windows.Forms.GroupBox
		Me.optCategory_3 = New System.Windows.Forms.RadioButton
		Me.optCategory_2 = New System.Windows.Forms.RadioButton
		Me.optCategory_1 = New System.Windows.Forms.RadioButton
		Me.optCategory_0 = New System.Windows.Forms.RadioButton
		Me.lstEntrySignals = New System.Windows.Forms.ListBox
		Me.lblEntrySignals = New System.Windows.Forms.Label
		Me._FrameTab_4 = New System.Windows.Forms.Panel
		Me.fmAnalyseBy = New System.Windows.Forms.GroupBox
		Me.opyAnalyse_2 = New System.Windows.Forms.RadioButton
		Me.opyAnalyse_1 = New System.Windows.Forms.RadioButton
		Me.opyAnalyse_0 = New System.Windows.Forms.RadioButton
		Me.lvAnAllTrades = New System.Windows.Forms.ListView
		Me.lvAnProfitTrades = New System.Windows.Forms.ListView
		Me.lvAnLossTrades = New System.Windows.Forms.ListView
		Me.Label32 = New System.Windows.Forms.Label
		Me.lblProfitTrades = New System.Windows.Forms.Label
		Me.Label30 = New System.Windows.Forms.Label
		Me._FrameTab_1 = New System.Windows.Forms.Panel
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.lblHeadLossTrades = New System.Windows.Forms.Label
		Me.lblHeadProfitTrades = New System.Windows.Forms.Label
		Me.lblPessRR = New System.Windows.Forms.Label
		Me.lblPessRRLabel = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.lblProfitToTolalTrades = New System.Windows.Forms.Label
		Me.lblProfitRatio = New System.Windows.Forms.Label
		Me.lblConsProfitTrades = New System.Windows.Forms.Label
		Me.lblConsLossTrades = New System.Windows.Forms.Label
		Me.lblExpectancy = New System.Windows.Forms.Label
		Me.lblProfitPerc = New System.Windows.Forms.Label
		Me.lblProfTradesAmtPerc = New System.Windows.Forms.Label
		Me.lblLossTradesAmtPerc = New System.Windows.Forms.Label
		Me.lblTotalTradesAmtPerc = New System.Windows.Forms.Label
		Me.lblProfTradesAvePosition = New System.Windows.Forms.Label
		Me.lblLossTradesAvePosition = New System.Windows.Forms.Label
		Me.lblTotalTradesAvePosition = New System.Windows.Forms.Label
		Me.lblTotalTradesAveHold = New System.Windows.Forms.Label
		Me.lblLossTradesAveHold = New System.Windows.Forms.Label
		Me.lblTotalTradesAmtAve = New System.Windows.Forms.Label
		Me.lblLossTradesAmtAve = New System.Windows.Forms.Label
		Me.lblTotalTradesAmt = New System.Windows.Forms.Label
		Me.lblLossTradesAmt = New System.Windows.Forms.Label
		Me.lblTotalTradesNumber = New System.Windows.Forms.Label
		Me.lblLossTradesNumber = New System.Windows.Forms.Label
		Me.lblProfTradesAveHold = New System.Windows.Forms.Label
		Me.lblProfTradesAmtAve = New System.Windows.Forms.Label
		Me.lblProfTradesAmt = New System.Windows.Forms.Label
		Me.lblProfTradesNumber = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.lblPMaxDDPerc = New System.Windows.Forms.Label
		Me.lblPMaxDDPercDate = New System.Windows.Forms.Label
		Me.lblPRRAmt = New System.Windows.Forms.Label
		Me.Label37 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.lblMaxDrawdownDate = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.lblMaxDrawdown = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.lblPTotalP = New System.Windows.Forms.Label
		Me.lblPMaxDDPercAmt = New System.Windows.Forms.Label
		Me.lblMaxDrawdownPerc = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label36 = New System.Windows.Forms.Label
		Me.Label40 = New System.Windows.Forms.Label
		Me.Label41 = New System.Windows.Forms.Label
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.lblTotalInterest = New System.Windows.Forms.Label
		Me.lblInterestPer = New System.Windows.Forms.Label
		Me.lblAvgBrokPer = New System.Windows.Forms.Label
		Me.lblTotalBrok = New System.Windows.Forms.Label
		Me.lblAvgInterest = New System.Windows.Forms.Label
		Me.lblAvgBrok = New System.Windows.Forms.Label
		Me.lblCostsTotalAvg = New System.Windows.Forms.Label
		Me.lblCostsTotalPer = New System.Windows.Forms.Label
		Me.lblCostsTotal = New System.Windows.Forms.Label
		Me.Label38 = New System.Windows.Forms.Label
		Me.Frame10 = New System.Windows.Forms.GroupBox
		Me.lblAvgTrans = New System.Windows.Forms.Label
		Me.lblPerTrans = New System.Windows.Forms.Label
		Me.Label47 = New System.Windows.Forms.Label
		Me.Label48 = New System.Windows.Forms.Label
		Me.Label50 = New System.Windows.Forms.Label
		Me.CD1Save = New System.Windows.Forms.SaveFileDialog
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdExport = New System.Windows.Forms.Button
		Me.btnOK = New System.Windows.Forms.Button
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.tabFilter = New System.Windows.Forms.TabPage
		Me.tabSummary = New System.Windows.Forms.TabPage
		Me.tabTradeDetails = New System.Windows.Forms.TabPage
		Me.tabAnalysis = New System.Windows.Forms.TabPage
		Me.tabChartsByTime = New System.Windows.Forms.TabPage
		Me.tabChartsByTrade = New System.Windows.Forms.TabPage
		Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.mnuCrossHair = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuQuickInfo = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuExportValues = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuThemeManager = New System.Windows.Forms.ToolStripMenuItem
		Me.picGraph = New System.Windows.Forms.PictureBox
		Me.Label14 = New System.Windows.Forms.Label
		Me._FrameTab_3.SuspendLayout()
		CType(Me.SCXByTime, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picChartBase.SuspendLayout()
		CType(Me.SCXByTrade, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._FrameTab_0.SuspendLayout()
		Me._FrameTab_5.SuspendLayout()
		Me.fmResults.SuspendLayout()
		Me.fmFilter.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.fmAdFilter.SuspendLayout()
		Me.fmVolatility.SuspendLayout()
		Me.fmCategory.SuspendLayout()
		Me._FrameTab_4.SuspendLayout()
		Me.fmAnalyseBy.SuspendLayout()
		Me._FrameTab_1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame10.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.tabFilter.SuspendLayout()
		Me.tabSummary.SuspendLayout()
		Me.tabTradeDetails.SuspendLayout()
		Me.tabAnalysis.SuspendLayout()
		Me.tabChartsByTime.SuspendLayout()
		Me.tabChartsByTrade.SuspendLayout()
		Me.ContextMenuStrip2.SuspendLayout()
		Me.ContextMenuStrip1.SuspendLayout()
		CType(Me.picGraph, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'_FrameTab_3
		'
		Me._FrameTab_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._FrameTab_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._FrameTab_3.Controls.Add(Me.ToolStrip1)
		Me._FrameTab_3.Controls.Add(Me.UcQuickView1)
		Me._FrameTab_3.Controls.Add(Me.SCXByTime)
		Me._FrameTab_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._FrameTab_3.Dock = System.Windows.Forms.DockStyle.Fill
		Me._FrameTab_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameTab_3.Location = New System.Drawing.Point(0, 0)
		Me._FrameTab_3.Name = "_FrameTab_3"
		Me._FrameTab_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameTab_3.Size = New System.Drawing.Size(1008, 565)
		Me._FrameTab_3.TabIndex = 5
		'
		'ToolStrip1
		'
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(1006, 25)
		Me.ToolStrip1.TabIndex = 96
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'UcQuickView1
		'
		Me.UcQuickView1.Location = New System.Drawing.Point(26, 50)
		Me.UcQuickView1.Name = "UcQuickView1"
		Me.UcQuickView1.Size = New System.Drawing.Size(171, 87)
		Me.UcQuickView1.TabIndex = 97
		Me.UcQuickView1.Visible = False
		'
		'SCXByTime
		'
		Me.SCXByTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.SCXByTime.Enabled = True
		Me.SCXByTime.Location = New System.Drawing.Point(0, 28)
		Me.SCXByTime.Name = "SCXByTime"
		Me.SCXByTime.OcxState = CType(resources.GetObject("SCXByTime.OcxState"), System.Windows.Forms.AxHost.State)
		Me.SCXByTime.Size = New System.Drawing.Size(1006, 535)
		Me.SCXByTime.TabIndex = 0
		'
		'picChartBase
		'
		Me.picChartBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.picChartBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picChartBase.Controls.Add(Me.UcQuickView2)
		Me.picChartBase.Controls.Add(Me.ToolStrip2)
		Me.picChartBase.Controls.Add(Me.SCXByTrade)
		Me.picChartBase.Cursor = System.Windows.Forms.Cursors.Default
		Me.picChartBase.Dock = System.Windows.Forms.DockStyle.Fill
		Me.picChartBase.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picChartBase.Location = New System.Drawing.Point(0, 0)
		Me.picChartBase.Name = "picChartBase"
		Me.picChartBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picChartBase.Size = New System.Drawing.Size(1008, 565)
		Me.picChartBase.TabIndex = 147
		Me.picChartBase.TabStop = True
		'
		'UcQuickView2
		'
		Me.UcQuickView2.Location = New System.Drawing.Point(26, 45)
		Me.UcQuickView2.Name = "UcQuickView2"
		Me.UcQuickView2.Size = New System.Drawing.Size(172, 87)
		Me.UcQuickView2.TabIndex = 98
		Me.UcQuickView2.Visible = False
		'
		'ToolStrip2
		'
		Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip2.Name = "ToolStrip2"
		Me.ToolStrip2.Size = New System.Drawing.Size(1006, 25)
		Me.ToolStrip2.TabIndex = 97
		Me.ToolStrip2.Text = "ToolStrip2"
		'
		'SCXByTrade
		'
		Me.SCXByTrade.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.SCXByTrade.Enabled = True
		Me.SCXByTrade.Location = New System.Drawing.Point(0, 28)
		Me.SCXByTrade.Name = "SCXByTrade"
		Me.SCXByTrade.OcxState = CType(resources.GetObject("SCXByTrade.OcxState"), System.Windows.Forms.AxHost.State)
		Me.SCXByTrade.Size = New System.Drawing.Size(1006, 535)
		Me.SCXByTrade.TabIndex = 0
		'
		'_FrameTab_0
		'
		Me._FrameTab_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._FrameTab_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._FrameTab_0.Controls.Add(Me.cmdEdit)
		Me._FrameTab_0.Controls.Add(Me.lvClosedTrades)
		Me._FrameTab_0.Controls.Add(Me.lvTradeSeq)
		Me._FrameTab_0.Controls.Add(Me.lblDetails)
		Me._FrameTab_0.Controls.Add(Me.Label33)
		Me._FrameTab_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._FrameTab_0.Dock = System.Windows.Forms.DockStyle.Fill
		Me._FrameTab_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameTab_0.Location = New System.Drawing.Point(0, 0)
		Me._FrameTab_0.Name = "_FrameTab_0"
		Me._FrameTab_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameTab_0.Size = New System.Drawing.Size(1008, 565)
		Me._FrameTab_0.TabIndex = 93
		'
		'cmdEdit
		'
		Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit.Enabled = False
		Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit.Location = New System.Drawing.Point(898, 496)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit.Size = New System.Drawing.Size(81, 25)
		Me.cmdEdit.TabIndex = 94
		Me.cmdEdit.Text = "&Edit"
		Me.cmdEdit.UseVisualStyleBackColor = False
		'
		'lvClosedTrades
		'
		Me.lvClosedTrades.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvClosedTrades.BackColor = System.Drawing.SystemColors.Window
		Me.lvClosedTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvClosedTrades.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvClosedTrades.FullRowSelect = True
		Me.lvClosedTrades.GridLines = True
		Me.lvClosedTrades.HideSelection = False
		Me.lvClosedTrades.Location = New System.Drawing.Point(16, 32)
		Me.lvClosedTrades.Name = "lvClosedTrades"
		Me.lvClosedTrades.Size = New System.Drawing.Size(963, 321)
		Me.lvClosedTrades.TabIndex = 95
		Me.lvClosedTrades.UseCompatibleStateImageBehavior = False
		Me.lvClosedTrades.View = System.Windows.Forms.View.Details
		'
		'lvTradeSeq
		'
		Me.lvTradeSeq.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvTradeSeq.BackColor = System.Drawing.SystemColors.Window
		Me.lvTradeSeq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvTradeSeq.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvTradeSeq.FullRowSelect = True
		Me.lvTradeSeq.GridLines = True
		Me.lvTradeSeq.HideSelection = False
		Me.lvTradeSeq.Location = New System.Drawing.Point(16, 384)
		Me.lvTradeSeq.Name = "lvTradeSeq"
		Me.lvTradeSeq.Size = New System.Drawing.Size(853, 135)
		Me.lvTradeSeq.TabIndex = 96
		Me.lvTradeSeq.UseCompatibleStateImageBehavior = False
		Me.lvTradeSeq.View = System.Windows.Forms.View.Details
		'
		'lblDetails
		'
		Me.lblDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblDetails.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDetails.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDetails.Location = New System.Drawing.Point(16, 360)
		Me.lblDetails.Name = "lblDetails"
		Me.lblDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDetails.Size = New System.Drawing.Size(161, 17)
		Me.lblDetails.TabIndex = 98
		Me.lblDetails.Text = "Transaction Sequence"
		'
		'Label33
		'
		Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label33.Location = New System.Drawing.Point(16, 8)
		Me.Label33.Name = "Label33"
		Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label33.Size = New System.Drawing.Size(105, 17)
		Me.Label33.TabIndex = 97
		Me.Label33.Text = "Closed Trades"
		'
		'_FrameTab_5
		'
		Me._FrameTab_5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me._FrameTab_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._FrameTab_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._FrameTab_5.Controls.Add(Me.fmResults)
		Me._FrameTab_5.Controls.Add(Me.cmdApply)
		Me._FrameTab_5.Controls.Add(Me.fmFilter)
		Me._FrameTab_5.Controls.Add(Me.Frame2)
		Me._FrameTab_5.Controls.Add(Me.Frame3)
		Me._FrameTab_5.Controls.Add(Me.fmAdFilter)
		Me._FrameTab_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._FrameTab_5.Dock = System.Windows.Forms.DockStyle.Fill
		Me._FrameTab_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameTab_5.Location = New System.Drawing.Point(0, 0)
		Me._FrameTab_5.Name = "_FrameTab_5"
		Me._FrameTab_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameTab_5.Size = New System.Drawing.Size(1008, 565)
		Me._FrameTab_5.TabIndex = 6
		'
		'fmResults
		'
		Me.fmResults.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.fmResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.fmResults.Controls.Add(Me.lblFLastSell)
		Me.fmResults.Controls.Add(Me.Label39)
		Me.fmResults.Controls.Add(Me.lblFFirstBuy)
		Me.fmResults.Controls.Add(Me.Label35)
		Me.fmResults.Controls.Add(Me.lblFilterTrades)
		Me.fmResults.Controls.Add(Me.Label31)
		Me.fmResults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fmResults.Location = New System.Drawing.Point(240, 224)
		Me.fmResults.Name = "fmResults"
		Me.fmResults.Padding = New System.Windows.Forms.Padding(0)
		Me.fmResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fmResults.Size = New System.Drawing.Size(553, 65)
		Me.fmResults.TabIndex = 129
		Me.fmResults.TabStop = False
		Me.fmResults.Text = " Results "
		'
		'lblFLastSell
		'
		Me.lblFLastSell.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblFLastSell.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFLastSell.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFLastSell.Location = New System.Drawing.Point(464, 32)
		Me.lblFLastSell.Name = "lblFLastSell"
		Me.lblFLastSell.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFLastSell.Size = New System.Drawing.Size(81, 17)
		Me.lblFLastSell.TabIndex = 135
		Me.lblFLastSell.Text = "27/12/2007"
		Me.lblFLastSell.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label39
		'
		Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label39.Location = New System.Drawing.Point(400, 32)
		Me.Label39.Name = "Label39"
		Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label39.Size = New System.Drawing.Size(65, 17)
		Me.Label39.TabIndex = 134
		Me.Label39.Text = "Last Sell:"
		Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblFFirstBuy
		'
		Me.lblFFirstBuy.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblFFirstBuy.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFFirstBuy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFFirstBuy.Location = New System.Drawing.Point(248, 32)
		Me.lblFFirstBuy.Name = "lblFFirstBuy"
		Me.lblFFirstBuy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFFirstBuy.Size = New System.Drawing.Size(81, 17)
		Me.lblFFirstBuy.TabIndex = 133
		Me.lblFFirstBuy.Text = "27/12/2007"
		Me.lblFFirstBuy.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label35
		'
		Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label35.Location = New System.Drawing.Point(176, 32)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(73, 17)
		Me.Label35.TabIndex = 132
		Me.Label35.Text = "First Buy:"
		Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblFilterTrades
		'
		Me.lblFilterTrades.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblFilterTrades.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFilterTrades.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFilterTrades.Location = New System.Drawing.Point(88, 32)
		Me.lblFilterTrades.Name = "lblFilterTrades"
		Me.lblFilterTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFilterTrades.Size = New System.Drawing.Size(41, 17)
		Me.lblFilterTrades.TabIndex = 131
		Me.lblFilterTrades.Text = "18"
		Me.lblFilterTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label31
		'
		Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(40, 32)
		Me.Label31.Name = "Label31"
		Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label31.Size = New System.Drawing.Size(49, 17)
		Me.Label31.TabIndex = 130
		Me.Label31.Text = "Trades:"
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdApply
		'
		Me.cmdApply.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
		Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdApply.Enabled = False
		Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdApply.Location = New System.Drawing.Point(712, 176)
		Me.cmdApply.Name = "cmdApply"
		Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdApply.Size = New System.Drawing.Size(81, 25)
		Me.cmdApply.TabIndex = 128
		Me.cmdApply.Text = "&Apply"
		Me.cmdApply.UseVisualStyleBackColor = False
		'
		'fmFilter
		'
		Me.fmFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.fmFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.fmFilter.Controls.Add(Me.DTPTo)
		Me.fmFilter.Controls.Add(Me.DTPFrom)
		Me.fmFilter.Controls.Add(Me.cboPeriod)
		Me.fmFilter.Controls.Add(Me.Label12)
		Me.fmFilter.Controls.Add(Me.Label4)
		Me.fmFilter.Controls.Add(Me.Label13)
		Me.fmFilter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fmFilter.Location = New System.Drawing.Point(240, 24)
		Me.fmFilter.Name = "fmFilter"
		Me.fmFilter.Padding = New System.Windows.Forms.Padding(0)
		Me.fmFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fmFilter.Size = New System.Drawing.Size(209, 137)
		Me.fmFilter.TabIndex = 121
		Me.fmFilter.TabStop = False
		Me.fmFilter.Text = " Filter By Date "
		'
		'DTPTo
		'
		Me.DTPTo.CustomFormat = "dd/mm/yyyy"
		Me.DTPTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.DTPTo.Location = New System.Drawing.Point(56, 63)
		Me.DTPTo.Name = "DTPTo"
		Me.DTPTo.Size = New System.Drawing.Size(129, 20)
		Me.DTPTo.TabIndex = 129
		'
		'DTPFrom
		'
		Me.DTPFrom.CustomFormat = "dd/mm/yyyy"
		Me.DTPFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.DTPFrom.Location = New System.Drawing.Point(56, 31)
		Me.DTPFrom.Name = "DTPFrom"
		Me.DTPFrom.Size = New System.Drawing.Size(129, 20)
		Me.DTPFrom.TabIndex = 128
		'
		'cboPeriod
		'
		Me.cboPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.cboPeriod.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPeriod.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPeriod.Location = New System.Drawing.Point(56, 96)
		Me.cboPeriod.Name = "cboPeriod"
		Me.cboPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPeriod.Size = New System.Drawing.Size(129, 21)
		Me.cboPeriod.TabIndex = 122
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.Color.Black
		Me.Label12.Location = New System.Drawing.Point(5, 99)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(41, 17)
		Me.Label12.TabIndex = 127
		Me.Label12.Text = "Period :"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.Color.Black
		Me.Label4.Location = New System.Drawing.Point(5, 35)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(41, 20)
		Me.Label4.TabIndex = 126
		Me.Label4.Text = "From:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.Color.Black
		Me.Label13.Location = New System.Drawing.Point(5, 67)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(41, 20)
		Me.Label13.TabIndex = 125
		Me.Label13.Text = "To:"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame2
		'
		Me.Frame2.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame2.Controls.Add(Me.optDisplay_0)
		Me.Frame2.Controls.Add(Me.optDisplay_1)
		Me.Frame2.Controls.Add(Me.optDisplay_2)
		Me.Frame2.Controls.Add(Me.Label16)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(464, 24)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(201, 137)
		Me.Frame2.TabIndex = 116
		Me.Frame2.TabStop = False
		Me.Frame2.Text = " Display Trades"
		'
		'optDisplay_0
		'
		Me.optDisplay_0.AutoSize = True
		Me.optDisplay_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optDisplay_0.Checked = True
		Me.optDisplay_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDisplay_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDisplay_0.Location = New System.Drawing.Point(8, 32)
		Me.optDisplay_0.Name = "optDisplay_0"
		Me.optDisplay_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDisplay_0.Size = New System.Drawing.Size(63, 17)
		Me.optDisplay_0.TabIndex = 119
		Me.optDisplay_0.TabStop = True
		Me.optDisplay_0.Text = "Opened"
		Me.optDisplay_0.UseVisualStyleBackColor = False
		'
		'optDisplay_1
		'
		Me.optDisplay_1.AutoSize = True
		Me.optDisplay_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optDisplay_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDisplay_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDisplay_1.Location = New System.Drawing.Point(8, 56)
		Me.optDisplay_1.Name = "optDisplay_1"
		Me.optDisplay_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDisplay_1.Size = New System.Drawing.Size(57, 17)
		Me.optDisplay_1.TabIndex = 118
		Me.optDisplay_1.TabStop = True
		Me.optDisplay_1.Text = "Closed"
		Me.optDisplay_1.UseVisualStyleBackColor = False
		'
		'optDisplay_2
		'
		Me.optDisplay_2.AutoSize = True
		Me.optDisplay_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optDisplay_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDisplay_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDisplay_2.Location = New System.Drawing.Point(8, 80)
		Me.optDisplay_2.Name = "optDisplay_2"
		Me.optDisplay_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDisplay_2.Size = New System.Drawing.Size(107, 17)
		Me.optDisplay_2.TabIndex = 117
		Me.optDisplay_2.TabStop = True
		Me.optDisplay_2.Text = "Opened && Closed"
		Me.optDisplay_2.UseVisualStyleBackColor = False
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(56, 104)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(129, 17)
		Me.Label16.TabIndex = 120
		Me.Label16.Text = "...between selected dates"
		'
		'Frame3
		'
		Me.Frame3.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame3.Controls.Add(Me.optType_0)
		Me.Frame3.Controls.Add(Me.optType_1)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(680, 24)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(113, 137)
		Me.Frame3.TabIndex = 113
		Me.Frame3.TabStop = False
		Me.Frame3.Text = " Type "
		'
		'optType_0
		'
		Me.optType_0.AutoSize = True
		Me.optType_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optType_0.Checked = True
		Me.optType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optType_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optType_0.Location = New System.Drawing.Point(8, 32)
		Me.optType_0.Name = "optType_0"
		Me.optType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optType_0.Size = New System.Drawing.Size(57, 17)
		Me.optType_0.TabIndex = 115
		Me.optType_0.TabStop = True
		Me.optType_0.Text = "Closed"
		Me.optType_0.UseVisualStyleBackColor = False
		'
		'optType_1
		'
		Me.optType_1.AutoSize = True
		Me.optType_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optType_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optType_1.Location = New System.Drawing.Point(8, 56)
		Me.optType_1.Name = "optType_1"
		Me.optType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optType_1.Size = New System.Drawing.Size(79, 17)
		Me.optType_1.TabIndex = 114
		Me.optType_1.TabStop = True
		Me.optType_1.Text = "Partial Sells"
		Me.optType_1.UseVisualStyleBackColor = False
		'
		'fmAdFilter
		'
		Me.fmAdFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.fmAdFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.fmAdFilter.Controls.Add(Me.fmVolatility)
		Me.fmAdFilter.Controls.Add(Me.fmCategory)
		Me.fmAdFilter.Controls.Add(Me.lstEntrySignals)
		Me.fmAdFilter.Controls.Add(Me.lblEntrySignals)
		Me.fmAdFilter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fmAdFilter.Location = New System.Drawing.Point(240, 312)
		Me.fmAdFilter.Name = "fmAdFilter"
		Me.fmAdFilter.Padding = New System.Windows.Forms.Padding(0)
		Me.fmAdFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fmAdFilter.Size = New System.Drawing.Size(553, 153)
		Me.fmAdFilter.TabIndex = 101
		Me.fmAdFilter.TabStop = False
		Me.fmAdFilter.Text = " Analysis Filters "
		'
		'fmVolatility
		'
		Me.fmVolatility.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.fmVolatility.Controls.Add(Me.optVol_2)
		Me.fmVolatility.Controls.Add(Me.optVol_1)
		Me.fmVolatility.Controls.Add(Me.optVol_0)
		Me.fmVolatility.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fmVolatility.Location = New System.Drawing.Point(208, 48)
		Me.fmVolatility.Name = "fmVolatility"
		Me.fmVolatility.Padding = New System.Windows.Forms.Padding(0)
		Me.fmVolatility.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fmVolatility.Size = New System.Drawing.Size(105, 97)
		Me.fmVolatility.TabIndex = 108
		Me.fmVolatility.TabStop = False
		Me.fmVolatility.Text = " Volatility "
		'
		'optVol_2
		'
		Me.optVol_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optVol_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optVol_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optVol_2.Location = New System.Drawing.Point(16, 72)
		Me.optVol_2.Name = "optVol_2"
		Me.optVol_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optVol_2.Size = New System.Drawing.Size(65, 17)
		Me.optVol_2.TabIndex = 111
		Me.optVol_2.TabStop = True
		Me.optVol_2.Text = "High"
		Me.optVol_2.UseVisualStyleBackColor = False
		'
		'optVol_1
		'
		Me.optVol_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optVol_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optVol_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optVol_1.Location = New System.Drawing.Point(16, 48)
		Me.optVol_1.Name = "optVol_1"
		Me.optVol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optVol_1.Size = New System.Drawing.Size(65, 17)
		Me.optVol_1.TabIndex = 110
		Me.optVol_1.TabStop = True
		Me.optVol_1.Text = "Low"
		Me.optVol_1.UseVisualStyleBackColor = False
		'
		'optVol_0
		'
		Me.optVol_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optVol_0.Checked = True
		Me.optVol_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optVol_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optVol_0.Location = New System.Drawing.Point(16, 24)
		Me.optVol_0.Name = "optVol_0"
		Me.optVol_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optVol_0.Size = New System.Drawing.Size(57, 17)
		Me.optVol_0.TabIndex = 109
		Me.optVol_0.TabStop = True
		Me.optVol_0.Text = "All"
		Me.optVol_0.UseVisualStyleBackColor = False
		'
		'fmCategory
		'
		Me.fmCategory.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.fmCategory.Controls.Add(Me.optCategory_3)
		Me.fmCategory.Controls.Add(Me.optCategory_2)
		Me.fmCategory.Controls.Add(Me.optCategory_1)
		Me.fmCategory.Controls.Add(Me.optCategory_0)
		Me.fmCategory.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fmCategory.Location = New System.Drawing.Point(88, 24)
		Me.fmCategory.Name = "fmCategory"
		Me.fmCategory.Padding = New System.Windows.Forms.Padding(0)
		Me.fmCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fmCategory.Size = New System.Drawing.Size(105, 121)
		Me.fmCategory.TabIndex = 103
		Me.fmCategory.TabStop = False
		Me.fmCategory.Text = " Category "
		'
		'optCategory_3
		'
		Me.optCategory_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optCategory_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.optCategory_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCategory_3.Location = New System.Drawing.Point(8, 96)
		Me.optCategory_3.Name = "optCategory_3"
		Me.optCategory_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optCategory_3.Size = New System.Drawing.Size(65, 17)
		Me.optCategory_3.TabIndex = 107
		Me.optCategory_3.TabStop = True
		Me.optCategory_3.Text = "3"
		Me.optCategory_3.UseVisualStyleBackColor = False
		'
		'optCategory_2
		'
		Me.optCategory_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optCategory_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optCategory_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCategory_2.Location = New System.Drawing.Point(8, 72)
		Me.optCategory_2.Name = "optCategory_2"
		Me.optCategory_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optCategory_2.Size = New System.Drawing.Size(73, 17)
		Me.optCategory_2.TabIndex = 106
		Me.optCategory_2.TabStop = True
		Me.optCategory_2.Text = "2"
		Me.optCategory_2.UseVisualStyleBackColor = False
		'
		'optCategory_1
		'
		Me.optCategory_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optCategory_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optCategory_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCategory_1.Location = New System.Drawing.Point(8, 48)
		Me.optCategory_1.Name = "optCategory_1"
		Me.optCategory_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optCategory_1.Size = New System.Drawing.Size(65, 17)
		Me.optCategory_1.TabIndex = 105
		Me.optCategory_1.TabStop = True
		Me.optCategory_1.Text = "1"
		Me.optCategory_1.UseVisualStyleBackColor = False
		'
		'optCategory_0
		'
		Me.optCategory_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optCategory_0.Checked = True
		Me.optCategory_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optCategory_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCategory_0.Location = New System.Drawing.Point(8, 24)
		Me.optCategory_0.Name = "optCategory_0"
		Me.optCategory_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optCategory_0.Size = New System.Drawing.Size(65, 17)
		Me.optCategory_0.TabIndex = 104
		Me.optCategory_0.TabStop = True
		Me.optCategory_0.Text = "All"
		Me.optCategory_0.UseVisualStyleBackColor = False
		'
		'lstEntrySignals
		'
		Me.lstEntrySignals.BackColor = System.Drawing.SystemColors.Window
		Me.lstEntrySignals.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstEntrySignals.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstEntrySignals.Location = New System.Drawing.Point(328, 32)
		Me.lstEntrySignals.Name = "lstEntrySignals"
		Me.lstEntrySignals.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstEntrySignals.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
		Me.lstEntrySignals.Size = New System.Drawing.Size(145, 108)
		Me.lstEntrySignals.Sorted = True
		Me.lstEntrySignals.TabIndex = 102
		'
		'lblEntrySignals
		'
		Me.lblEntrySignals.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblEntrySignals.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEntrySignals.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEntrySignals.Location = New System.Drawing.Point(328, 16)
		Me.lblEntrySignals.Name = "lblEntrySignals"
		Me.lblEntrySignals.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEntrySignals.Size = New System.Drawing.Size(137, 17)
		Me.lblEntrySignals.TabIndex = 112
		Me.lblEntrySignals.Text = "Entry Signals"
		'
		'_FrameTab_4
		'
		Me._FrameTab_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._FrameTab_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._FrameTab_4.Controls.Add(Me.fmAnalyseBy)
		Me._FrameTab_4.Controls.Add(Me.lvAnAllTrades)
		Me._FrameTab_4.Controls.Add(Me.lvAnProfitTrades)
		Me._FrameTab_4.Controls.Add(Me.lvAnLossTrades)
		Me._FrameTab_4.Controls.Add(Me.Label32)
		Me._FrameTab_4.Controls.Add(Me.lblProfitTrades)
		Me._FrameTab_4.Controls.Add(Me.Label30)
		Me._FrameTab_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._FrameTab_4.Dock = System.Windows.Forms.DockStyle.Fill
		Me._FrameTab_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameTab_4.Location = New System.Drawing.Point(0, 0)
		Me._FrameTab_4.Name = "_FrameTab_4"
		Me._FrameTab_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameTab_4.Size = New System.Drawing.Size(1008, 565)
		Me._FrameTab_4.TabIndex = 7
		'
		'fmAnalyseBy
		'
		Me.fmAnalyseBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.fmAnalyseBy.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.fmAnalyseBy.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.fmAnalyseBy.Controls.Add(Me.opyAnalyse_2)
		Me.fmAnalyseBy.Controls.Add(Me.opyAnalyse_1)
		Me.fmAnalyseBy.Controls.Add(Me.opyAnalyse_0)
		Me.fmAnalyseBy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fmAnalyseBy.Location = New System.Drawing.Point(848, 368)
		Me.fmAnalyseBy.Name = "fmAnalyseBy"
		Me.fmAnalyseBy.Padding = New System.Windows.Forms.Padding(0)
		Me.fmAnalyseBy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fmAnalyseBy.Size = New System.Drawing.Size(129, 145)
		Me.fmAnalyseBy.TabIndex = 136
		Me.fmAnalyseBy.TabStop = False
		Me.fmAnalyseBy.Text = " Analyse By... "
		'
		'opyAnalyse_2
		'
		Me.opyAnalyse_2.AutoSize = True
		Me.opyAnalyse_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.opyAnalyse_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.opyAnalyse_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opyAnalyse_2.Location = New System.Drawing.Point(8, 72)
		Me.opyAnalyse_2.Name = "opyAnalyse_2"
		Me.opyAnalyse_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.opyAnalyse_2.Size = New System.Drawing.Size(63, 17)
		Me.opyAnalyse_2.TabIndex = 139
		Me.opyAnalyse_2.Text = "Volatility"
		Me.opyAnalyse_2.UseVisualStyleBackColor = False
		'
		'opyAnalyse_1
		'
		Me.opyAnalyse_1.AutoSize = True
		Me.opyAnalyse_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.opyAnalyse_1.Checked = True
		Me.opyAnalyse_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.opyAnalyse_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opyAnalyse_1.Location = New System.Drawing.Point(8, 24)
		Me.opyAnalyse_1.Name = "opyAnalyse_1"
		Me.opyAnalyse_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.opyAnalyse_1.Size = New System.Drawing.Size(73, 17)
		Me.opyAnalyse_1.TabIndex = 138
		Me.opyAnalyse_1.TabStop = True
		Me.opyAnalyse_1.Text = "Entry Risk"
		Me.opyAnalyse_1.UseVisualStyleBackColor = False
		'
		'opyAnalyse_0
		'
		Me.opyAnalyse_0.AutoSize = True
		Me.opyAnalyse_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.opyAnalyse_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.opyAnalyse_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opyAnalyse_0.Location = New System.Drawing.Point(8, 48)
		Me.opyAnalyse_0.Name = "opyAnalyse_0"
		Me.opyAnalyse_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.opyAnalyse_0.Size = New System.Drawing.Size(81, 17)
		Me.opyAnalyse_0.TabIndex = 137
		Me.opyAnalyse_0.Text = "Entry Signal"
		Me.opyAnalyse_0.UseVisualStyleBackColor = False
		'
		'lvAnAllTrades
		'
		Me.lvAnAllTrades.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvAnAllTrades.BackColor = System.Drawing.SystemColors.Window
		Me.lvAnAllTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvAnAllTrades.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvAnAllTrades.FullRowSelect = True
		Me.lvAnAllTrades.GridLines = True
		Me.lvAnAllTrades.HideSelection = False
		Me.lvAnAllTrades.Location = New System.Drawing.Point(16, 24)
		Me.lvAnAllTrades.Name = "lvAnAllTrades"
		Me.lvAnAllTrades.Size = New System.Drawing.Size(963, 147)
		Me.lvAnAllTrades.TabIndex = 140
		Me.lvAnAllTrades.UseCompatibleStateImageBehavior = False
		Me.lvAnAllTrades.View = System.Windows.Forms.View.Details
		'
		'lvAnProfitTrades
		'
		Me.lvAnProfitTrades.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvAnProfitTrades.BackColor = System.Drawing.SystemColors.Window
		Me.lvAnProfitTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvAnProfitTrades.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvAnProfitTrades.FullRowSelect = True
		Me.lvAnProfitTrades.GridLines = True
		Me.lvAnProfitTrades.HideSelection = False
		Me.lvAnProfitTrades.Location = New System.Drawing.Point(16, 200)
		Me.lvAnProfitTrades.Name = "lvAnProfitTrades"
		Me.lvAnProfitTrades.Size = New System.Drawing.Size(809, 147)
		Me.lvAnProfitTrades.TabIndex = 141
		Me.lvAnProfitTrades.UseCompatibleStateImageBehavior = False
		Me.lvAnProfitTrades.View = System.Windows.Forms.View.Details
		'
		'lvAnLossTrades
		'
		Me.lvAnLossTrades.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvAnLossTrades.BackColor = System.Drawing.SystemColors.Window
		Me.lvAnLossTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvAnLossTrades.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvAnLossTrades.FullRowSelect = True
		Me.lvAnLossTrades.GridLines = True
		Me.lvAnLossTrades.HideSelection = False
		Me.lvAnLossTrades.Location = New System.Drawing.Point(16, 368)
		Me.lvAnLossTrades.Name = "lvAnLossTrades"
		Me.lvAnLossTrades.Size = New System.Drawing.Size(809, 147)
		Me.lvAnLossTrades.TabIndex = 142
		Me.lvAnLossTrades.UseCompatibleStateImageBehavior = False
		Me.lvAnLossTrades.View = System.Windows.Forms.View.Details
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label32.Location = New System.Drawing.Point(16, 8)
		Me.Label32.Name = "Label32"
		Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label32.Size = New System.Drawing.Size(97, 17)
		Me.Label32.TabIndex = 145
		Me.Label32.Text = "All Trades"
		'
		'lblProfitTrades
		'
		Me.lblProfitTrades.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblProfitTrades.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfitTrades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblProfitTrades.Location = New System.Drawing.Point(16, 184)
		Me.lblProfitTrades.Name = "lblProfitTrades"
		Me.lblProfitTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfitTrades.Size = New System.Drawing.Size(113, 17)
		Me.lblProfitTrades.TabIndex = 144
		Me.lblProfitTrades.Text = "Profit Trades"
		'
		'Label30
		'
		Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label30.Location = New System.Drawing.Point(16, 352)
		Me.Label30.Name = "Label30"
		Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label30.Size = New System.Drawing.Size(113, 17)
		Me.Label30.TabIndex = 143
		Me.Label30.Text = "Loss Trades"
		'
		'_FrameTab_1
		'
		Me._FrameTab_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._FrameTab_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._FrameTab_1.Controls.Add(Me.Frame1)
		Me._FrameTab_1.Controls.Add(Me.Frame4)
		Me._FrameTab_1.Controls.Add(Me.Frame5)
		Me._FrameTab_1.Controls.Add(Me.Frame10)
		Me._FrameTab_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._FrameTab_1.Dock = System.Windows.Forms.DockStyle.Fill
		Me._FrameTab_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameTab_1.Location = New System.Drawing.Point(0, 0)
		Me._FrameTab_1.Name = "_FrameTab_1"
		Me._FrameTab_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameTab_1.Size = New System.Drawing.Size(1008, 565)
		Me._FrameTab_1.TabIndex = 9
		'
		'Frame1
		'
		Me.Frame1.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.lblHeadLossTrades)
		Me.Frame1.Controls.Add(Me.lblHeadProfitTrades)
		Me.Frame1.Controls.Add(Me.lblPessRR)
		Me.Frame1.Controls.Add(Me.lblPessRRLabel)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.Controls.Add(Me.Label15)
		Me.Frame1.Controls.Add(Me.lblProfitToTolalTrades)
		Me.Frame1.Controls.Add(Me.lblProfitRatio)
		Me.Frame1.Controls.Add(Me.lblConsProfitTrades)
		Me.Frame1.Controls.Add(Me.lblConsLossTrades)
		Me.Frame1.Controls.Add(Me.lblExpectancy)
		Me.Frame1.Controls.Add(Me.lblProfitPerc)
		Me.Frame1.Controls.Add(Me.lblProfTradesAmtPerc)
		Me.Frame1.Controls.Add(Me.lblLossTradesAmtPerc)
		Me.Frame1.Controls.Add(Me.lblTotalTradesAmtPerc)
		Me.Frame1.Controls.Add(Me.lblProfTradesAvePosition)
		Me.Frame1.Controls.Add(Me.lblLossTradesAvePosition)
		Me.Frame1.Controls.Add(Me.lblTotalTradesAvePosition)
		Me.Frame1.Controls.Add(Me.lblTotalTradesAveHold)
		Me.Frame1.Controls.Add(Me.lblLossTradesAveHold)
		Me.Frame1.Controls.Add(Me.lblTotalTradesAmtAve)
		Me.Frame1.Controls.Add(Me.lblLossTradesAmtAve)
		Me.Frame1.Controls.Add(Me.lblTotalTradesAmt)
		Me.Frame1.Controls.Add(Me.lblLossTradesAmt)
		Me.Frame1.Controls.Add(Me.lblTotalTradesNumber)
		Me.Frame1.Controls.Add(Me.lblLossTradesNumber)
		Me.Frame1.Controls.Add(Me.lblProfTradesAveHold)
		Me.Frame1.Controls.Add(Me.lblProfTradesAmtAve)
		Me.Frame1.Controls.Add(Me.lblProfTradesAmt)
		Me.Frame1.Controls.Add(Me.lblProfTradesNumber)
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.Label9)
		Me.Frame1.Controls.Add(Me.Label10)
		Me.Frame1.Controls.Add(Me.Label11)
		Me.Frame1.Controls.Add(Me.Label24)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Label17)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(88, 25)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(442, 497)
		Me.Frame1.TabIndex = 52
		Me.Frame1.TabStop = False
		Me.Frame1.Text = " Trade Analysis"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.Location = New System.Drawing.Point(334, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(90, 18)
		Me.Label3.TabIndex = 92
		Me.Label3.Text = "All Trades"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblHeadLossTrades
		'
		Me.lblHeadLossTrades.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblHeadLossTrades.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeadLossTrades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblHeadLossTrades.Location = New System.Drawing.Point(238, 24)
		Me.lblHeadLossTrades.Name = "lblHeadLossTrades"
		Me.lblHeadLossTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeadLossTrades.Size = New System.Drawing.Size(90, 18)
		Me.lblHeadLossTrades.TabIndex = 91
		Me.lblHeadLossTrades.Text = "Loss Trades"
		Me.lblHeadLossTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblHeadProfitTrades
		'
		Me.lblHeadProfitTrades.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblHeadProfitTrades.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeadProfitTrades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblHeadProfitTrades.Location = New System.Drawing.Point(142, 24)
		Me.lblHeadProfitTrades.Name = "lblHeadProfitTrades"
		Me.lblHeadProfitTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeadProfitTrades.Size = New System.Drawing.Size(90, 18)
		Me.lblHeadProfitTrades.TabIndex = 90
		Me.lblHeadProfitTrades.Text = "Profit Trades"
		Me.lblHeadProfitTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPessRR
		'
		Me.lblPessRR.BackColor = System.Drawing.SystemColors.Window
		Me.lblPessRR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPessRR.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPessRR.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPessRR.Location = New System.Drawing.Point(351, 344)
		Me.lblPessRR.Name = "lblPessRR"
		Me.lblPessRR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPessRR.Size = New System.Drawing.Size(76, 17)
		Me.lblPessRR.TabIndex = 89
		Me.lblPessRR.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblPessRR.Visible = False
		'
		'lblPessRRLabel
		'
		Me.lblPessRRLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblPessRRLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPessRRLabel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPessRRLabel.Location = New System.Drawing.Point(210, 345)
		Me.lblPessRRLabel.Name = "lblPessRRLabel"
		Me.lblPessRRLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPessRRLabel.Size = New System.Drawing.Size(136, 17)
		Me.lblPessRRLabel.TabIndex = 88
		Me.lblPessRRLabel.Text = "Pessimistic Rate of Return"
		Me.lblPessRRLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblPessRRLabel.Visible = False
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label5.Location = New System.Drawing.Point(218, 287)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(128, 17)
		Me.Label5.TabIndex = 87
		Me.Label5.Text = "Win Rate"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label7.Location = New System.Drawing.Point(218, 307)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(128, 17)
		Me.Label7.TabIndex = 86
		Me.Label7.Text = "Profit Ratio"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label15.Location = New System.Drawing.Point(8, 224)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(127, 17)
		Me.Label15.TabIndex = 85
		Me.Label15.Text = "Max Consecutive Trades"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblProfitToTolalTrades
		'
		Me.lblProfitToTolalTrades.BackColor = System.Drawing.SystemColors.Window
		Me.lblProfitToTolalTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblProfitToTolalTrades.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfitToTolalTrades.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblProfitToTolalTrades.Location = New System.Drawing.Point(351, 284)
		Me.lblProfitToTolalTrades.Name = "lblProfitToTolalTrades"
		Me.lblProfitToTolalTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfitToTolalTrades.Size = New System.Drawing.Size(76, 17)
		Me.lblProfitToTolalTrades.TabIndex = 84
		Me.lblProfitToTolalTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblProfitRatio
		'
		Me.lblProfitRatio.BackColor = System.Drawing.SystemColors.Window
		Me.lblProfitRatio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblProfitRatio.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfitRatio.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblProfitRatio.Location = New System.Drawing.Point(351, 304)
		Me.lblProfitRatio.Name = "lblProfitRatio"
		Me.lblProfitRatio.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfitRatio.Size = New System.Drawing.Size(76, 17)
		Me.lblProfitRatio.TabIndex = 83
		Me.lblProfitRatio.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblConsProfitTrades
		'
		Me.lblConsProfitTrades.BackColor = System.Drawing.SystemColors.Window
		Me.lblConsProfitTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblConsProfitTrades.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblConsProfitTrades.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblConsProfitTrades.Location = New System.Drawing.Point(144, 224)
		Me.lblConsProfitTrades.Name = "lblConsProfitTrades"
		Me.lblConsProfitTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblConsProfitTrades.Size = New System.Drawing.Size(90, 18)
		Me.lblConsProfitTrades.TabIndex = 82
		Me.lblConsProfitTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblConsLossTrades
		'
		Me.lblConsLossTrades.BackColor = System.Drawing.SystemColors.Window
		Me.lblConsLossTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblConsLossTrades.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblConsLossTrades.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblConsLossTrades.Location = New System.Drawing.Point(238, 224)
		Me.lblConsLossTrades.Name = "lblConsLossTrades"
		Me.lblConsLossTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblConsLossTrades.Size = New System.Drawing.Size(90, 18)
		Me.lblConsLossTrades.TabIndex = 81
		Me.lblConsLossTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblExpectancy
		'
		Me.lblExpectancy.BackColor = System.Drawing.SystemColors.Window
		Me.lblExpectancy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblExpectancy.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblExpectancy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblExpectancy.Location = New System.Drawing.Point(351, 324)
		Me.lblExpectancy.Name = "lblExpectancy"
		Me.lblExpectancy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblExpectancy.Size = New System.Drawing.Size(76, 17)
		Me.lblExpectancy.TabIndex = 80
		Me.lblExpectancy.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblExpectancy.Visible = False
		'
		'lblProfitPerc
		'
		Me.lblProfitPerc.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblProfitPerc.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfitPerc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblProfitPerc.Location = New System.Drawing.Point(13, 164)
		Me.lblProfitPerc.Name = "lblProfitPerc"
		Me.lblProfitPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfitPerc.Size = New System.Drawing.Size(122, 18)
		Me.lblProfitPerc.TabIndex = 79
		Me.lblProfitPerc.Text = "Profit %"
		Me.lblProfitPerc.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblProfTradesAmtPerc
		'
		Me.lblProfTradesAmtPerc.BackColor = System.Drawing.SystemColors.Window
		Me.lblProfTradesAmtPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblProfTradesAmtPerc.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfTradesAmtPerc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblProfTradesAmtPerc.Location = New System.Drawing.Point(144, 164)
		Me.lblProfTradesAmtPerc.Name = "lblProfTradesAmtPerc"
		Me.lblProfTradesAmtPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfTradesAmtPerc.Size = New System.Drawing.Size(90, 18)
		Me.lblProfTradesAmtPerc.TabIndex = 78
		Me.lblProfTradesAmtPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblLossTradesAmtPerc
		'
		Me.lblLossTradesAmtPerc.BackColor = System.Drawing.SystemColors.Window
		Me.lblLossTradesAmtPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblLossTradesAmtPerc.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLossTradesAmtPerc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblLossTradesAmtPerc.Location = New System.Drawing.Point(238, 164)
		Me.lblLossTradesAmtPerc.Name = "lblLossTradesAmtPerc"
		Me.lblLossTradesAmtPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLossTradesAmtPerc.Size = New System.Drawing.Size(90, 18)
		Me.lblLossTradesAmtPerc.TabIndex = 77
		Me.lblLossTradesAmtPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalTradesAmtPerc
		'
		Me.lblTotalTradesAmtPerc.BackColor = System.Drawing.SystemColors.Window
		Me.lblTotalTradesAmtPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalTradesAmtPerc.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalTradesAmtPerc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalTradesAmtPerc.Location = New System.Drawing.Point(337, 164)
		Me.lblTotalTradesAmtPerc.Name = "lblTotalTradesAmtPerc"
		Me.lblTotalTradesAmtPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalTradesAmtPerc.Size = New System.Drawing.Size(90, 18)
		Me.lblTotalTradesAmtPerc.TabIndex = 76
		Me.lblTotalTradesAmtPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblProfTradesAvePosition
		'
		Me.lblProfTradesAvePosition.BackColor = System.Drawing.SystemColors.Window
		Me.lblProfTradesAvePosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblProfTradesAvePosition.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfTradesAvePosition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblProfTradesAvePosition.Location = New System.Drawing.Point(144, 204)
		Me.lblProfTradesAvePosition.Name = "lblProfTradesAvePosition"
		Me.lblProfTradesAvePosition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfTradesAvePosition.Size = New System.Drawing.Size(90, 18)
		Me.lblProfTradesAvePosition.TabIndex = 75
		Me.lblProfTradesAvePosition.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblLossTradesAvePosition
		'
		Me.lblLossTradesAvePosition.BackColor = System.Drawing.SystemColors.Window
		Me.lblLossTradesAvePosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblLossTradesAvePosition.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLossTradesAvePosition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblLossTradesAvePosition.Location = New System.Drawing.Point(238, 204)
		Me.lblLossTradesAvePosition.Name = "lblLossTradesAvePosition"
		Me.lblLossTradesAvePosition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLossTradesAvePosition.Size = New System.Drawing.Size(90, 18)
		Me.lblLossTradesAvePosition.TabIndex = 74
		Me.lblLossTradesAvePosition.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalTradesAvePosition
		'
		Me.lblTotalTradesAvePosition.BackColor = System.Drawing.SystemColors.Window
		Me.lblTotalTradesAvePosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalTradesAvePosition.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalTradesAvePosition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalTradesAvePosition.Location = New System.Drawing.Point(337, 204)
		Me.lblTotalTradesAvePosition.Name = "lblTotalTradesAvePosition"
		Me.lblTotalTradesAvePosition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalTradesAvePosition.Size = New System.Drawing.Size(90, 18)
		Me.lblTotalTradesAvePosition.TabIndex = 73
		Me.lblTotalTradesAvePosition.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalTradesAveHold
		'
		Me.lblTotalTradesAveHold.BackColor = System.Drawing.SystemColors.Window
		Me.lblTotalTradesAveHold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalTradesAveHold.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalTradesAveHold.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalTradesAveHold.Location = New System.Drawing.Point(337, 184)
		Me.lblTotalTradesAveHold.Name = "lblTotalTradesAveHold"
		Me.lblTotalTradesAveHold.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalTradesAveHold.Size = New System.Drawing.Size(90, 18)
		Me.lblTotalTradesAveHold.TabIndex = 72
		Me.lblTotalTradesAveHold.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblLossTradesAveHold
		'
		Me.lblLossTradesAveHold.BackColor = System.Drawing.SystemColors.Window
		Me.lblLossTradesAveHold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblLossTradesAveHold.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLossTradesAveHold.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblLossTradesAveHold.Location = New System.Drawing.Point(238, 184)
		Me.lblLossTradesAveHold.Name = "lblLossTradesAveHold"
		Me.lblLossTradesAveHold.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLossTradesAveHold.Size = New System.Drawing.Size(90, 18)
		Me.lblLossTradesAveHold.TabIndex = 71
		Me.lblLossTradesAveHold.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalTradesAmtAve
		'
		Me.lblTotalTradesAmtAve.BackColor = System.Drawing.SystemColors.Window
		Me.lblTotalTradesAmtAve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalTradesAmtAve.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalTradesAmtAve.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalTradesAmtAve.Location = New System.Drawing.Point(337, 144)
		Me.lblTotalTradesAmtAve.Name = "lblTotalTradesAmtAve"
		Me.lblTotalTradesAmtAve.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalTradesAmtAve.Size = New System.Drawing.Size(90, 18)
		Me.lblTotalTradesAmtAve.TabIndex = 70
		Me.lblTotalTradesAmtAve.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblLossTradesAmtAve
		'
		Me.lblLossTradesAmtAve.BackColor = System.Drawing.SystemColors.Window
		Me.lblLossTradesAmtAve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblLossTradesAmtAve.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLossTradesAmtAve.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblLossTradesAmtAve.Location = New System.Drawing.Point(238, 144)
		Me.lblLossTradesAmtAve.Name = "lblLossTradesAmtAve"
		Me.lblLossTradesAmtAve.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLossTradesAmtAve.Size = New System.Drawing.Size(90, 18)
		Me.lblLossTradesAmtAve.TabIndex = 69
		Me.lblLossTradesAmtAve.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalTradesAmt
		'
		Me.lblTotalTradesAmt.BackColor = System.Drawing.SystemColors.Window
		Me.lblTotalTradesAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalTradesAmt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalTradesAmt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalTradesAmt.Location = New System.Drawing.Point(337, 68)
		Me.lblTotalTradesAmt.Name = "lblTotalTradesAmt"
		Me.lblTotalTradesAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalTradesAmt.Size = New System.Drawing.Size(90, 18)
		Me.lblTotalTradesAmt.TabIndex = 68
		Me.lblTotalTradesAmt.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblLossTradesAmt
		'
		Me.lblLossTradesAmt.BackColor = System.Drawing.SystemColors.Window
		Me.lblLossTradesAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblLossTradesAmt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLossTradesAmt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblLossTradesAmt.Location = New System.Drawing.Point(238, 68)
		Me.lblLossTradesAmt.Name = "lblLossTradesAmt"
		Me.lblLossTradesAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLossTradesAmt.Size = New System.Drawing.Size(90, 18)
		Me.lblLossTradesAmt.TabIndex = 67
		Me.lblLossTradesAmt.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalTradesNumber
		'
		Me.lblTotalTradesNumber.BackColor = System.Drawing.SystemColors.Window
		Me.lblTotalTradesNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalTradesNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalTradesNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalTradesNumber.Location = New System.Drawing.Point(337, 48)
		Me.lblTotalTradesNumber.Name = "lblTotalTradesNumber"
		Me.lblTotalTradesNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalTradesNumber.Size = New System.Drawing.Size(90, 18)
		Me.lblTotalTradesNumber.TabIndex = 66
		Me.lblTotalTradesNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblLossTradesNumber
		'
		Me.lblLossTradesNumber.BackColor = System.Drawing.SystemColors.Window
		Me.lblLossTradesNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblLossTradesNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLossTradesNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblLossTradesNumber.Location = New System.Drawing.Point(238, 48)
		Me.lblLossTradesNumber.Name = "lblLossTradesNumber"
		Me.lblLossTradesNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLossTradesNumber.Size = New System.Drawing.Size(90, 18)
		Me.lblLossTradesNumber.TabIndex = 65
		Me.lblLossTradesNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblProfTradesAveHold
		'
		Me.lblProfTradesAveHold.BackColor = System.Drawing.SystemColors.Window
		Me.lblProfTradesAveHold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblProfTradesAveHold.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfTradesAveHold.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblProfTradesAveHold.Location = New System.Drawing.Point(144, 184)
		Me.lblProfTradesAveHold.Name = "lblProfTradesAveHold"
		Me.lblProfTradesAveHold.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfTradesAveHold.Size = New System.Drawing.Size(90, 18)
		Me.lblProfTradesAveHold.TabIndex = 64
		Me.lblProfTradesAveHold.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblProfTradesAmtAve
		'
		Me.lblProfTradesAmtAve.BackColor = System.Drawing.SystemColors.Window
		Me.lblProfTradesAmtAve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblProfTradesAmtAve.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfTradesAmtAve.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblProfTradesAmtAve.Location = New System.Drawing.Point(144, 144)
		Me.lblProfTradesAmtAve.Name = "lblProfTradesAmtAve"
		Me.lblProfTradesAmtAve.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfTradesAmtAve.Size = New System.Drawing.Size(90, 18)
		Me.lblProfTradesAmtAve.TabIndex = 63
		Me.lblProfTradesAmtAve.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblProfTradesAmt
		'
		Me.lblProfTradesAmt.BackColor = System.Drawing.SystemColors.Window
		Me.lblProfTradesAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblProfTradesAmt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfTradesAmt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblProfTradesAmt.Location = New System.Drawing.Point(144, 68)
		Me.lblProfTradesAmt.Name = "lblProfTradesAmt"
		Me.lblProfTradesAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfTradesAmt.Size = New System.Drawing.Size(90, 18)
		Me.lblProfTradesAmt.TabIndex = 62
		Me.lblProfTradesAmt.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblProfTradesNumber
		'
		Me.lblProfTradesNumber.BackColor = System.Drawing.SystemColors.Window
		Me.lblProfTradesNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblProfTradesNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfTradesNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblProfTradesNumber.Location = New System.Drawing.Point(144, 48)
		Me.lblProfTradesNumber.Name = "lblProfTradesNumber"
		Me.lblProfTradesNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfTradesNumber.Size = New System.Drawing.Size(90, 18)
		Me.lblProfTradesNumber.TabIndex = 61
		Me.lblProfTradesNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label8.Location = New System.Drawing.Point(13, 48)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(122, 18)
		Me.Label8.TabIndex = 60
		Me.Label8.Text = "Quantity"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label9.Location = New System.Drawing.Point(13, 68)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(122, 18)
		Me.Label9.TabIndex = 59
		Me.Label9.Text = "Total"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label10.Location = New System.Drawing.Point(13, 144)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(122, 18)
		Me.Label10.TabIndex = 58
		Me.Label10.Text = "Net Profit"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label11.Location = New System.Drawing.Point(13, 184)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(122, 18)
		Me.Label11.TabIndex = 57
		Me.Label11.Text = "Hold Period (Days)"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label24.Location = New System.Drawing.Point(13, 204)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(122, 18)
		Me.Label24.TabIndex = 56
		Me.Label24.Text = "Position Size"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label2.Location = New System.Drawing.Point(16, 112)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(66, 18)
		Me.Label2.TabIndex = 55
		Me.Label2.Text = "Averages..."
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.Location = New System.Drawing.Point(218, 327)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(128, 17)
		Me.Label1.TabIndex = 54
		Me.Label1.Text = "Expectancy"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label1.Visible = False
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label17.Location = New System.Drawing.Point(337, 224)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(90, 18)
		Me.Label17.TabIndex = 53
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Frame4
		'
		Me.Frame4.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame4.Controls.Add(Me.lblPMaxDDPerc)
		Me.Frame4.Controls.Add(Me.lblPMaxDDPercDate)
		Me.Frame4.Controls.Add(Me.lblPRRAmt)
		Me.Frame4.Controls.Add(Me.Label37)
		Me.Frame4.Controls.Add(Me.Label25)
		Me.Frame4.Controls.Add(Me.lblMaxDrawdownDate)
		Me.Frame4.Controls.Add(Me.Label20)
		Me.Frame4.Controls.Add(Me.lblMaxDrawdown)
		Me.Frame4.Controls.Add(Me.Label6)
		Me.Frame4.Controls.Add(Me.lblPTotalP)
		Me.Frame4.Controls.Add(Me.lblPMaxDDPercAmt)
		Me.Frame4.Controls.Add(Me.lblMaxDrawdownPerc)
		Me.Frame4.Controls.Add(Me.Label21)
		Me.Frame4.Controls.Add(Me.Label19)
		Me.Frame4.Controls.Add(Me.Label22)
		Me.Frame4.Controls.Add(Me.Label23)
		Me.Frame4.Controls.Add(Me.Label36)
		Me.Frame4.Controls.Add(Me.Label40)
		Me.Frame4.Controls.Add(Me.Label41)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(545, 273)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(354, 249)
		Me.Frame4.TabIndex = 32
		Me.Frame4.TabStop = False
		Me.Frame4.Text = " Drawdown "
		'
		'lblPMaxDDPerc
		'
		Me.lblPMaxDDPerc.BackColor = System.Drawing.SystemColors.Window
		Me.lblPMaxDDPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPMaxDDPerc.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPMaxDDPerc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPMaxDDPerc.Location = New System.Drawing.Point(85, 147)
		Me.lblPMaxDDPerc.Name = "lblPMaxDDPerc"
		Me.lblPMaxDDPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPMaxDDPerc.Size = New System.Drawing.Size(80, 18)
		Me.lblPMaxDDPerc.TabIndex = 51
		Me.lblPMaxDDPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPMaxDDPercDate
		'
		Me.lblPMaxDDPercDate.BackColor = System.Drawing.SystemColors.Window
		Me.lblPMaxDDPercDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPMaxDDPercDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPMaxDDPercDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPMaxDDPercDate.Location = New System.Drawing.Point(245, 167)
		Me.lblPMaxDDPercDate.Name = "lblPMaxDDPercDate"
		Me.lblPMaxDDPercDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPMaxDDPercDate.Size = New System.Drawing.Size(80, 18)
		Me.lblPMaxDDPercDate.TabIndex = 50
		Me.lblPMaxDDPercDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPRRAmt
		'
		Me.lblPRRAmt.BackColor = System.Drawing.SystemColors.Window
		Me.lblPRRAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPRRAmt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPRRAmt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPRRAmt.Location = New System.Drawing.Point(85, 216)
		Me.lblPRRAmt.Name = "lblPRRAmt"
		Me.lblPRRAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPRRAmt.Size = New System.Drawing.Size(80, 18)
		Me.lblPRRAmt.TabIndex = 49
		Me.lblPRRAmt.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblPRRAmt.Visible = False
		'
		'Label37
		'
		Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label37.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label37.Location = New System.Drawing.Point(189, 217)
		Me.Label37.Name = "Label37"
		Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label37.Size = New System.Drawing.Size(105, 18)
		Me.Label37.TabIndex = 48
		Me.Label37.Text = "Reward / Risk Ratio"
		Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label37.Visible = False
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label25.Location = New System.Drawing.Point(29, 168)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(49, 18)
		Me.Label25.TabIndex = 47
		Me.Label25.Text = "Date"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblMaxDrawdownDate
		'
		Me.lblMaxDrawdownDate.BackColor = System.Drawing.SystemColors.Window
		Me.lblMaxDrawdownDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblMaxDrawdownDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMaxDrawdownDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblMaxDrawdownDate.Location = New System.Drawing.Point(85, 167)
		Me.lblMaxDrawdownDate.Name = "lblMaxDrawdownDate"
		Me.lblMaxDrawdownDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMaxDrawdownDate.Size = New System.Drawing.Size(80, 18)
		Me.lblMaxDrawdownDate.TabIndex = 46
		Me.lblMaxDrawdownDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label20.Location = New System.Drawing.Point(141, 80)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(145, 18)
		Me.Label20.TabIndex = 45
		Me.Label20.Text = "Maximim Drawdown By..."
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblMaxDrawdown
		'
		Me.lblMaxDrawdown.BackColor = System.Drawing.SystemColors.Window
		Me.lblMaxDrawdown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblMaxDrawdown.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMaxDrawdown.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblMaxDrawdown.Location = New System.Drawing.Point(85, 127)
		Me.lblMaxDrawdown.Name = "lblMaxDrawdown"
		Me.lblMaxDrawdown.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMaxDrawdown.Size = New System.Drawing.Size(80, 18)
		Me.lblMaxDrawdown.TabIndex = 44
		Me.lblMaxDrawdown.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label6.Location = New System.Drawing.Point(10, 37)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(85, 18)
		Me.Label6.TabIndex = 43
		Me.Label6.Text = "Total Profit/Loss"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPTotalP
		'
		Me.lblPTotalP.BackColor = System.Drawing.SystemColors.Window
		Me.lblPTotalP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPTotalP.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPTotalP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPTotalP.Location = New System.Drawing.Point(101, 36)
		Me.lblPTotalP.Name = "lblPTotalP"
		Me.lblPTotalP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPTotalP.Size = New System.Drawing.Size(80, 18)
		Me.lblPTotalP.TabIndex = 42
		Me.lblPTotalP.Text = "$9,999,999.99"
		Me.lblPTotalP.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPMaxDDPercAmt
		'
		Me.lblPMaxDDPercAmt.BackColor = System.Drawing.SystemColors.Window
		Me.lblPMaxDDPercAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPMaxDDPercAmt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPMaxDDPercAmt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPMaxDDPercAmt.Location = New System.Drawing.Point(245, 147)
		Me.lblPMaxDDPercAmt.Name = "lblPMaxDDPercAmt"
		Me.lblPMaxDDPercAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPMaxDDPercAmt.Size = New System.Drawing.Size(80, 18)
		Me.lblPMaxDDPercAmt.TabIndex = 41
		Me.lblPMaxDDPercAmt.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblMaxDrawdownPerc
		'
		Me.lblMaxDrawdownPerc.BackColor = System.Drawing.SystemColors.Window
		Me.lblMaxDrawdownPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblMaxDrawdownPerc.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMaxDrawdownPerc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblMaxDrawdownPerc.Location = New System.Drawing.Point(245, 127)
		Me.lblMaxDrawdownPerc.Name = "lblMaxDrawdownPerc"
		Me.lblMaxDrawdownPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMaxDrawdownPerc.Size = New System.Drawing.Size(80, 18)
		Me.lblMaxDrawdownPerc.TabIndex = 40
		Me.lblMaxDrawdownPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label21.Location = New System.Drawing.Point(37, 148)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(41, 18)
		Me.Label21.TabIndex = 39
		Me.Label21.Text = "%"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label19.Location = New System.Drawing.Point(34, 128)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(44, 18)
		Me.Label19.TabIndex = 38
		Me.Label19.Text = "$"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label22.Location = New System.Drawing.Point(242, 104)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(90, 18)
		Me.Label22.TabIndex = 37
		Me.Label22.Text = "Percentage"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label23.Location = New System.Drawing.Point(85, 104)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(90, 18)
		Me.Label23.TabIndex = 36
		Me.Label23.Text = "Amount"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label36
		'
		Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label36.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label36.Location = New System.Drawing.Point(189, 148)
		Me.Label36.Name = "Label36"
		Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label36.Size = New System.Drawing.Size(49, 18)
		Me.Label36.TabIndex = 35
		Me.Label36.Text = "$"
		Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label40
		'
		Me.Label40.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label40.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label40.Location = New System.Drawing.Point(189, 128)
		Me.Label40.Name = "Label40"
		Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label40.Size = New System.Drawing.Size(49, 18)
		Me.Label40.TabIndex = 34
		Me.Label40.Text = "%"
		Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label41
		'
		Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label41.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label41.Location = New System.Drawing.Point(189, 168)
		Me.Label41.Name = "Label41"
		Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label41.Size = New System.Drawing.Size(49, 18)
		Me.Label41.TabIndex = 33
		Me.Label41.Text = "Date"
		Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame5
		'
		Me.Frame5.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame5.Controls.Add(Me.Label18)
		Me.Frame5.Controls.Add(Me.Label26)
		Me.Frame5.Controls.Add(Me.Label27)
		Me.Frame5.Controls.Add(Me.Label28)
		Me.Frame5.Controls.Add(Me.Label29)
		Me.Frame5.Controls.Add(Me.lblTotalInterest)
		Me.Frame5.Controls.Add(Me.lblInterestPer)
		Me.Frame5.Controls.Add(Me.lblAvgBrokPer)
		Me.Frame5.Controls.Add(Me.lblTotalBrok)
		Me.Frame5.Controls.Add(Me.lblAvgInterest)
		Me.Frame5.Controls.Add(Me.lblAvgBrok)
		Me.Frame5.Controls.Add(Me.lblCostsTotalAvg)
		Me.Frame5.Controls.Add(Me.lblCostsTotalPer)
		Me.Frame5.Controls.Add(Me.lblCostsTotal)
		Me.Frame5.Controls.Add(Me.Label38)
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(545, 25)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(354, 121)
		Me.Frame5.TabIndex = 16
		Me.Frame5.TabStop = False
		Me.Frame5.Text = " Costs Per Trade "
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(95, 24)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(90, 17)
		Me.Label18.TabIndex = 31
		Me.Label18.Text = "Brokerage"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(179, 24)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(90, 17)
		Me.Label26.TabIndex = 30
		Me.Label26.Text = "Interest"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label27
		'
		Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label27.Location = New System.Drawing.Point(10, 88)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(73, 18)
		Me.Label27.TabIndex = 29
		Me.Label27.Text = "Average %"
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label28
		'
		Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label28.Location = New System.Drawing.Point(10, 68)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(73, 18)
		Me.Label28.TabIndex = 28
		Me.Label28.Text = "Average $"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label29
		'
		Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label29.Location = New System.Drawing.Point(10, 48)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(73, 18)
		Me.Label29.TabIndex = 27
		Me.Label29.Text = "Total"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTotalInterest
		'
		Me.lblTotalInterest.BackColor = System.Drawing.SystemColors.Window
		Me.lblTotalInterest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalInterest.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalInterest.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblTotalInterest.Location = New System.Drawing.Point(179, 47)
		Me.lblTotalInterest.Name = "lblTotalInterest"
		Me.lblTotalInterest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalInterest.Size = New System.Drawing.Size(80, 18)
		Me.lblTotalInterest.TabIndex = 26
		Me.lblTotalInterest.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblInterestPer
		'
		Me.lblInterestPer.BackColor = System.Drawing.SystemColors.Window
		Me.lblInterestPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblInterestPer.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInterestPer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblInterestPer.Location = New System.Drawing.Point(179, 87)
		Me.lblInterestPer.Name = "lblInterestPer"
		Me.lblInterestPer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInterestPer.Size = New System.Drawing.Size(80, 18)
		Me.lblInterestPer.TabIndex = 25
		Me.lblInterestPer.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblAvgBrokPer
		'
		Me.lblAvgBrokPer.BackColor = System.Drawing.SystemColors.Window
		Me.lblAvgBrokPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblAvgBrokPer.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAvgBrokPer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblAvgBrokPer.Location = New System.Drawing.Point(95, 87)
		Me.lblAvgBrokPer.Name = "lblAvgBrokPer"
		Me.lblAvgBrokPer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAvgBrokPer.Size = New System.Drawing.Size(80, 18)
		Me.lblAvgBrokPer.TabIndex = 24
		Me.lblAvgBrokPer.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalBrok
		'
		Me.lblTotalBrok.BackColor = System.Drawing.SystemColors.Window
		Me.lblTotalBrok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalBrok.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalBrok.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblTotalBrok.Location = New System.Drawing.Point(95, 47)
		Me.lblTotalBrok.Name = "lblTotalBrok"
		Me.lblTotalBrok.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalBrok.Size = New System.Drawing.Size(80, 18)
		Me.lblTotalBrok.TabIndex = 23
		Me.lblTotalBrok.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblAvgInterest
		'
		Me.lblAvgInterest.BackColor = System.Drawing.SystemColors.Window
		Me.lblAvgInterest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblAvgInterest.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAvgInterest.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblAvgInterest.Location = New System.Drawing.Point(179, 68)
		Me.lblAvgInterest.Name = "lblAvgInterest"
		Me.lblAvgInterest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAvgInterest.Size = New System.Drawing.Size(80, 18)
		Me.lblAvgInterest.TabIndex = 22
		Me.lblAvgInterest.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblAvgBrok
		'
		Me.lblAvgBrok.BackColor = System.Drawing.SystemColors.Window
		Me.lblAvgBrok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblAvgBrok.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAvgBrok.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblAvgBrok.Location = New System.Drawing.Point(95, 68)
		Me.lblAvgBrok.Name = "lblAvgBrok"
		Me.lblAvgBrok.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAvgBrok.Size = New System.Drawing.Size(80, 18)
		Me.lblAvgBrok.TabIndex = 21
		Me.lblAvgBrok.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCostsTotalAvg
		'
		Me.lblCostsTotalAvg.BackColor = System.Drawing.SystemColors.Window
		Me.lblCostsTotalAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCostsTotalAvg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCostsTotalAvg.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCostsTotalAvg.Location = New System.Drawing.Point(263, 68)
		Me.lblCostsTotalAvg.Name = "lblCostsTotalAvg"
		Me.lblCostsTotalAvg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCostsTotalAvg.Size = New System.Drawing.Size(80, 18)
		Me.lblCostsTotalAvg.TabIndex = 20
		Me.lblCostsTotalAvg.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCostsTotalPer
		'
		Me.lblCostsTotalPer.BackColor = System.Drawing.SystemColors.Window
		Me.lblCostsTotalPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCostsTotalPer.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCostsTotalPer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblCostsTotalPer.Location = New System.Drawing.Point(263, 87)
		Me.lblCostsTotalPer.Name = "lblCostsTotalPer"
		Me.lblCostsTotalPer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCostsTotalPer.Size = New System.Drawing.Size(80, 18)
		Me.lblCostsTotalPer.TabIndex = 19
		Me.lblCostsTotalPer.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCostsTotal
		'
		Me.lblCostsTotal.BackColor = System.Drawing.SystemColors.Window
		Me.lblCostsTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCostsTotal.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCostsTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblCostsTotal.Location = New System.Drawing.Point(263, 47)
		Me.lblCostsTotal.Name = "lblCostsTotal"
		Me.lblCostsTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCostsTotal.Size = New System.Drawing.Size(80, 18)
		Me.lblCostsTotal.TabIndex = 18
		Me.lblCostsTotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label38
		'
		Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label38.Location = New System.Drawing.Point(255, 24)
		Me.Label38.Name = "Label38"
		Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label38.Size = New System.Drawing.Size(90, 17)
		Me.Label38.TabIndex = 17
		Me.Label38.Text = "All"
		Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Frame10
		'
		Me.Frame10.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.Frame10.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame10.Controls.Add(Me.lblAvgTrans)
		Me.Frame10.Controls.Add(Me.lblPerTrans)
		Me.Frame10.Controls.Add(Me.Label47)
		Me.Frame10.Controls.Add(Me.Label48)
		Me.Frame10.Controls.Add(Me.Label50)
		Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame10.Location = New System.Drawing.Point(545, 161)
		Me.Frame10.Name = "Frame10"
		Me.Frame10.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame10.Size = New System.Drawing.Size(354, 97)
		Me.Frame10.TabIndex = 10
		Me.Frame10.TabStop = False
		Me.Frame10.Text = " Costs Per Transaction "
		'
		'lblAvgTrans
		'
		Me.lblAvgTrans.BackColor = System.Drawing.SystemColors.Window
		Me.lblAvgTrans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblAvgTrans.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAvgTrans.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblAvgTrans.Location = New System.Drawing.Point(101, 47)
		Me.lblAvgTrans.Name = "lblAvgTrans"
		Me.lblAvgTrans.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAvgTrans.Size = New System.Drawing.Size(80, 18)
		Me.lblAvgTrans.TabIndex = 15
		Me.lblAvgTrans.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPerTrans
		'
		Me.lblPerTrans.BackColor = System.Drawing.SystemColors.Window
		Me.lblPerTrans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPerTrans.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPerTrans.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblPerTrans.Location = New System.Drawing.Point(101, 67)
		Me.lblPerTrans.Name = "lblPerTrans"
		Me.lblPerTrans.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPerTrans.Size = New System.Drawing.Size(80, 18)
		Me.lblPerTrans.TabIndex = 14
		Me.lblPerTrans.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label47
		'
		Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label47.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label47.Location = New System.Drawing.Point(10, 48)
		Me.Label47.Name = "Label47"
		Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label47.Size = New System.Drawing.Size(73, 18)
		Me.Label47.TabIndex = 13
		Me.Label47.Text = "Average $"
		Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label48
		'
		Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label48.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label48.Location = New System.Drawing.Point(10, 68)
		Me.Label48.Name = "Label48"
		Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label48.Size = New System.Drawing.Size(73, 18)
		Me.Label48.TabIndex = 12
		Me.Label48.Text = "Average %"
		Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label50
		'
		Me.Label50.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label50.Location = New System.Drawing.Point(98, 28)
		Me.Label50.Name = "Label50"
		Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label50.Size = New System.Drawing.Size(90, 17)
		Me.Label50.TabIndex = 11
		Me.Label50.Text = "Brokerage"
		Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cmdSave
		'
		Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(104, 608)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 25)
		Me.cmdSave.TabIndex = 8
		Me.cmdSave.Text = "&Save Graph"
		Me.cmdSave.UseVisualStyleBackColor = False
		Me.cmdSave.Visible = False
		'
		'cmdExport
		'
		Me.cmdExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExport.Location = New System.Drawing.Point(8, 608)
		Me.cmdExport.Name = "cmdExport"
		Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExport.Size = New System.Drawing.Size(81, 25)
		Me.cmdExport.TabIndex = 3
		Me.cmdExport.Text = "&Export"
		Me.cmdExport.UseVisualStyleBackColor = False
		Me.cmdExport.Visible = False
		'
		'btnOK
		'
		Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnOK.BackColor = System.Drawing.SystemColors.Control
		Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnOK.Location = New System.Drawing.Point(928, 608)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnOK.Size = New System.Drawing.Size(81, 25)
		Me.btnOK.TabIndex = 2
		Me.btnOK.Text = "OK"
		Me.btnOK.UseVisualStyleBackColor = False
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.tabFilter)
		Me.TabControl1.Controls.Add(Me.tabSummary)
		Me.TabControl1.Controls.Add(Me.tabTradeDetails)
		Me.TabControl1.Controls.Add(Me.tabAnalysis)
		Me.TabControl1.Controls.Add(Me.tabChartsByTime)
		Me.TabControl1.Controls.Add(Me.tabChartsByTrade)
		Me.TabControl1.Location = New System.Drawing.Point(0, 0)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(1016, 591)
		Me.TabControl1.TabIndex = 96
		'
		'tabFilter
		'
		Me.tabFilter.Controls.Add(Me._FrameTab_5)
		Me.tabFilter.Location = New System.Drawing.Point(4, 22)
		Me.tabFilter.Margin = New System.Windows.Forms.Padding(0)
		Me.tabFilter.Name = "tabFilter"
		Me.tabFilter.Size = New System.Drawing.Size(1008, 565)
		Me.tabFilter.TabIndex = 0
		Me.tabFilter.Text = "Filter"
		Me.tabFilter.UseVisualStyleBackColor = True
		'
		'tabSummary
		'
		Me.tabSummary.Controls.Add(Me._FrameTab_1)
		Me.tabSummary.Location = New System.Drawing.Point(4, 22)
		Me.tabSummary.Margin = New System.Windows.Forms.Padding(0)
		Me.tabSummary.Name = "tabSummary"
		Me.tabSummary.Size = New System.Drawing.Size(1008, 565)
		Me.tabSummary.TabIndex = 1
		Me.tabSummary.Text = "Summary"
		Me.tabSummary.UseVisualStyleBackColor = True
		'
		'tabTradeDetails
		'
		Me.tabTradeDetails.Controls.Add(Me._FrameTab_0)
		Me.tabTradeDetails.Location = New System.Drawing.Point(4, 22)
		Me.tabTradeDetails.Name = "tabTradeDetails"
		Me.tabTradeDetails.Size = New System.Drawing.Size(1008, 565)
		Me.tabTradeDetails.TabIndex = 2
		Me.tabTradeDetails.Text = "Trade Details"
		Me.tabTradeDetails.UseVisualStyleBackColor = True
		'
		'tabAnalysis
		'
		Me.tabAnalysis.Controls.Add(Me._FrameTab_4)
		Me.tabAnalysis.Location = New System.Drawing.Point(4, 22)
		Me.tabAnalysis.Name = "tabAnalysis"
		Me.tabAnalysis.Size = New System.Drawing.Size(1008, 565)
		Me.tabAnalysis.TabIndex = 3
		Me.tabAnalysis.Text = "Analysis"
		Me.tabAnalysis.UseVisualStyleBackColor = True
		'
		'tabChartsByTime
		'
		Me.tabChartsByTime.Controls.Add(Me._FrameTab_3)
		Me.tabChartsByTime.Location = New System.Drawing.Point(4, 22)
		Me.tabChartsByTime.Name = "tabChartsByTime"
		Me.tabChartsByTime.Size = New System.Drawing.Size(1008, 565)
		Me.tabChartsByTime.TabIndex = 5
		Me.tabChartsByTime.Text = "Charts By Time"
		Me.tabChartsByTime.UseVisualStyleBackColor = True
		'
		'tabChartsByTrade
		'
		Me.tabChartsByTrade.Controls.Add(Me.picChartBase)
		Me.tabChartsByTrade.Location = New System.Drawing.Point(4, 22)
		Me.tabChartsByTrade.Name = "tabChartsByTrade"
		Me.tabChartsByTrade.Size = New System.Drawing.Size(1008, 565)
		Me.tabChartsByTrade.TabIndex = 6
		Me.tabChartsByTrade.Text = "Charts By Trade"
		Me.tabChartsByTrade.UseVisualStyleBackColor = True
		'
		'ContextMenuStrip2
		'
		Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
		Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
		Me.ContextMenuStrip2.Size = New System.Drawing.Size(112, 26)
		'
		'ToolStripMenuItem1
		'
		Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
		Me.ToolStripMenuItem1.Size = New System.Drawing.Size(111, 22)
		Me.ToolStripMenuItem1.Text = "Close"
		'
		'ContextMenuStrip1
		'
		Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCrossHair, Me.mnuQuickInfo, Me.ToolStripSeparator1, Me.mnuExportValues, Me.ToolStripSeparator2, Me.mnuThemeManager})
		Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
		Me.ContextMenuStrip1.Size = New System.Drawing.Size(163, 104)
		'
		'mnuCrossHair
		'
		Me.mnuCrossHair.Name = "mnuCrossHair"
		Me.mnuCrossHair.Size = New System.Drawing.Size(162, 22)
		Me.mnuCrossHair.Text = "Cross Hair"
		'
		'mnuQuickInfo
		'
		Me.mnuQuickInfo.Name = "mnuQuickInfo"
		Me.mnuQuickInfo.Size = New System.Drawing.Size(162, 22)
		Me.mnuQuickInfo.Text = "Quick Info"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(159, 6)
		'
		'mnuExportValues
		'
		Me.mnuExportValues.Name = "mnuExportValues"
		Me.mnuExportValues.Size = New System.Drawing.Size(162, 22)
		Me.mnuExportValues.Text = "Export Values"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(159, 6)
		'
		'mnuThemeManager
		'
		Me.mnuThemeManager.Name = "mnuThemeManager"
		Me.mnuThemeManager.Size = New System.Drawing.Size(162, 22)
		Me.mnuThemeManager.Text = "Theme Manager"
		'
		'picGraph
		'
		Me.picGraph.BackColor = System.Drawing.SystemColors.Control
		Me.picGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picGraph.Cursor = System.Windows.Forms.Cursors.Default
		Me.picGraph.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picGraph.Location = New System.Drawing.Point(42, 29)
		Me.picGraph.Name = "picGraph"
		Me.picGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picGraph.Size = New System.Drawing.Size(850, 470)
		Me.picGraph.TabIndex = 4
		Me.picGraph.TabStop = False
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.Location = New System.Drawing.Point(366, 257)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(132, 20)
		Me.Label14.TabIndex = 5
		'
		'frmStatistics1
		'
		Me.AcceptButton = Me.cmdApply
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1016, 642)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdExport)
		Me.Controls.Add(Me.btnOK)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 49)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(800, 600)
		Me.Name = "frmStatistics1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Tag = "2"
		Me.Text = "Form Completed"
		Me._FrameTab_3.ResumeLayout(False)
		Me._FrameTab_3.PerformLayout()
		CType(Me.SCXByTime, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picChartBase.ResumeLayout(False)
		Me.picChartBase.PerformLayout()
		CType(Me.SCXByTrade, System.ComponentModel.ISupportInitialize).EndInit()
		Me._FrameTab_0.ResumeLayout(False)
		Me._FrameTab_5.ResumeLayout(False)
		Me.fmResults.ResumeLayout(False)
		Me.fmFilter.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.fmAdFilter.ResumeLayout(False)
		Me.fmVolatility.ResumeLayout(False)
		Me.fmCategory.ResumeLayout(False)
		Me._FrameTab_4.ResumeLayout(False)
		Me.fmAnalyseBy.ResumeLayout(False)
		Me.fmAnalyseBy.PerformLayout()
		Me._FrameTab_1.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.Frame5.ResumeLayout(False)
		Me.Frame10.ResumeLayout(False)
		Me.TabControl1.ResumeLayout(False)
		Me.tabFilter.ResumeLayout(False)
		Me.tabSummary.ResumeLayout(False)
		Me.tabTradeDetails.ResumeLayout(False)
		Me.tabAnalysis.ResumeLayout(False)
		Me.tabChartsByTime.ResumeLayout(False)
		Me.tabChartsByTrade.ResumeLayout(False)
		Me.ContextMenuStrip2.ResumeLayout(False)
		Me.ContextMenuStrip1.ResumeLayout(False)
		CType(Me.picGraph, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
