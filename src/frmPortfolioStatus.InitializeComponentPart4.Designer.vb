Partial Class frmPortfolioStatus
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentPart4()
		'NOTE: The following procedure is required by the Windows Form Designer
		'It can be modified using the Windows Form Designer.
		'Do not modify it using the code editor.
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPortfolioStatus))
		Me.lblCHoldPLPerc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCHoldPLPerc.Location = New System.Drawing.Point(810, 151)
		Me.lblCHoldPLPerc.Name = "lblCHoldPLPerc"
		Me.lblCHoldPLPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCHoldPLPerc.Size = New System.Drawing.Size(62, 18)
		Me.lblCHoldPLPerc.TabIndex = 114
		Me.lblCHoldPLPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblDRecQty
		'
		Me.lblDRecQty.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblDRecQty.BackColor = System.Drawing.Color.White
		Me.lblDRecQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDRecQty.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDRecQty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblDRecQty.Location = New System.Drawing.Point(170, 175)
		Me.lblDRecQty.Name = "lblDRecQty"
		Me.lblDRecQty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDRecQty.Size = New System.Drawing.Size(46, 18)
		Me.lblDRecQty.TabIndex = 113
		Me.lblDRecQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblDRecPL
		'
		Me.lblDRecPL.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblDRecPL.BackColor = System.Drawing.Color.White
		Me.lblDRecPL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDRecPL.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDRecPL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblDRecPL.Location = New System.Drawing.Point(689, 176)
		Me.lblDRecPL.Name = "lblDRecPL"
		Me.lblDRecPL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDRecPL.Size = New System.Drawing.Size(115, 18)
		Me.lblDRecPL.TabIndex = 112
		Me.lblDRecPL.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label45
		'
		Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Label45.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label45.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label45.Location = New System.Drawing.Point(810, 175)
		Me.Label45.Name = "Label45"
		Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label45.Size = New System.Drawing.Size(62, 18)
		Me.Label45.TabIndex = 111
		Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblICapQty
		'
		Me.lblICapQty.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblICapQty.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.lblICapQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblICapQty.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblICapQty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblICapQty.Location = New System.Drawing.Point(179, 359)
		Me.lblICapQty.Name = "lblICapQty"
		Me.lblICapQty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblICapQty.Size = New System.Drawing.Size(46, 18)
		Me.lblICapQty.TabIndex = 110
		Me.lblICapQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCAddQty
		'
		Me.lblCAddQty.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCAddQty.BackColor = System.Drawing.Color.White
		Me.lblCAddQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCAddQty.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCAddQty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCAddQty.Location = New System.Drawing.Point(179, 384)
		Me.lblCAddQty.Name = "lblCAddQty"
		Me.lblCAddQty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCAddQty.Size = New System.Drawing.Size(46, 18)
		Me.lblCAddQty.TabIndex = 109
		Me.lblCAddQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCWithdrnQty
		'
		Me.lblCWithdrnQty.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCWithdrnQty.BackColor = System.Drawing.Color.White
		Me.lblCWithdrnQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCWithdrnQty.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCWithdrnQty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCWithdrnQty.Location = New System.Drawing.Point(179, 409)
		Me.lblCWithdrnQty.Name = "lblCWithdrnQty"
		Me.lblCWithdrnQty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCWithdrnQty.Size = New System.Drawing.Size(46, 18)
		Me.lblCWithdrnQty.TabIndex = 108
		Me.lblCWithdrnQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label63
		'
		Me.Label63.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Label63.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label63.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label63.Location = New System.Drawing.Point(629, 332)
		Me.Label63.Name = "Label63"
		Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label63.Size = New System.Drawing.Size(174, 19)
		Me.Label63.TabIndex = 107
		Me.Label63.Text = "Compounded Annual Return"
		Me.Label63.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTotalPL
		'
		Me.lblTotalPL.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblTotalPL.BackColor = System.Drawing.Color.White
		Me.lblTotalPL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalPL.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalPL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotalPL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalPL.Location = New System.Drawing.Point(689, 273)
		Me.lblTotalPL.Name = "lblTotalPL"
		Me.lblTotalPL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalPL.Size = New System.Drawing.Size(115, 18)
		Me.lblTotalPL.TabIndex = 106
		Me.lblTotalPL.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label44
		'
		Me.Label44.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Label44.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label44.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label44.Location = New System.Drawing.Point(583, 76)
		Me.Label44.Name = "Label44"
		Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label44.Size = New System.Drawing.Size(100, 18)
		Me.Label44.TabIndex = 105
		Me.Label44.Text = "Costs"
		Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCTradesMargin
		'
		Me.lblCTradesMargin.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCTradesMargin.BackColor = System.Drawing.Color.White
		Me.lblCTradesMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCTradesMargin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCTradesMargin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCTradesMargin.Location = New System.Drawing.Point(220, 101)
		Me.lblCTradesMargin.Name = "lblCTradesMargin"
		Me.lblCTradesMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCTradesMargin.Size = New System.Drawing.Size(115, 18)
		Me.lblCTradesMargin.TabIndex = 104
		Me.lblCTradesMargin.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCTradesRec
		'
		Me.lblCTradesRec.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCTradesRec.BackColor = System.Drawing.Color.White
		Me.lblCTradesRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCTradesRec.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCTradesRec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCTradesRec.Location = New System.Drawing.Point(462, 101)
		Me.lblCTradesRec.Name = "lblCTradesRec"
		Me.lblCTradesRec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCTradesRec.Size = New System.Drawing.Size(115, 18)
		Me.lblCTradesRec.TabIndex = 103
		Me.lblCTradesRec.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblClosedCosts
		'
		Me.lblClosedCosts.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblClosedCosts.BackColor = System.Drawing.Color.White
		Me.lblClosedCosts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblClosedCosts.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblClosedCosts.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblClosedCosts.Location = New System.Drawing.Point(583, 102)
		Me.lblClosedCosts.Name = "lblClosedCosts"
		Me.lblClosedCosts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblClosedCosts.Size = New System.Drawing.Size(100, 18)
		Me.lblClosedCosts.TabIndex = 102
		Me.lblClosedCosts.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPSellsExp
		'
		Me.lblPSellsExp.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblPSellsExp.BackColor = System.Drawing.Color.White
		Me.lblPSellsExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPSellsExp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPSellsExp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPSellsExp.Location = New System.Drawing.Point(220, 126)
		Me.lblPSellsExp.Name = "lblPSellsExp"
		Me.lblPSellsExp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPSellsExp.Size = New System.Drawing.Size(115, 18)
		Me.lblPSellsExp.TabIndex = 101
		Me.lblPSellsExp.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPSellsRec
		'
		Me.lblPSellsRec.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblPSellsRec.BackColor = System.Drawing.Color.White
		Me.lblPSellsRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPSellsRec.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPSellsRec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPSellsRec.Location = New System.Drawing.Point(462, 126)
		Me.lblPSellsRec.Name = "lblPSellsRec"
		Me.lblPSellsRec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPSellsRec.Size = New System.Drawing.Size(115, 18)
		Me.lblPSellsRec.TabIndex = 100
		Me.lblPSellsRec.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPartialCosts
		'
		Me.lblPartialCosts.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblPartialCosts.BackColor = System.Drawing.Color.White
		Me.lblPartialCosts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPartialCosts.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPartialCosts.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPartialCosts.Location = New System.Drawing.Point(583, 127)
		Me.lblPartialCosts.Name = "lblPartialCosts"
		Me.lblPartialCosts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPartialCosts.Size = New System.Drawing.Size(100, 18)
		Me.lblPartialCosts.TabIndex = 99
		Me.lblPartialCosts.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCHoldExp
		'
		Me.lblCHoldExp.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCHoldExp.BackColor = System.Drawing.Color.White
		Me.lblCHoldExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCHoldExp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCHoldExp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCHoldExp.Location = New System.Drawing.Point(220, 151)
		Me.lblCHoldExp.Name = "lblCHoldExp"
		Me.lblCHoldExp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCHoldExp.Size = New System.Drawing.Size(115, 18)
		Me.lblCHoldExp.TabIndex = 98
		Me.lblCHoldExp.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCHoldRec
		'
		Me.lblCHoldRec.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCHoldRec.BackColor = System.Drawing.Color.White
		Me.lblCHoldRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCHoldRec.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCHoldRec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCHoldRec.Location = New System.Drawing.Point(462, 151)
		Me.lblCHoldRec.Name = "lblCHoldRec"
		Me.lblCHoldRec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCHoldRec.Size = New System.Drawing.Size(115, 18)
		Me.lblCHoldRec.TabIndex = 97
		Me.lblCHoldRec.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblOpenCosts
		'
		Me.lblOpenCosts.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblOpenCosts.BackColor = System.Drawing.Color.White
		Me.lblOpenCosts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblOpenCosts.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOpenCosts.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblOpenCosts.Location = New System.Drawing.Point(583, 152)
		Me.lblOpenCosts.Name = "lblOpenCosts"
		Me.lblOpenCosts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOpenCosts.Size = New System.Drawing.Size(100, 18)
		Me.lblOpenCosts.TabIndex = 96
		Me.lblOpenCosts.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblDRecInv
		'
		Me.lblDRecInv.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblDRecInv.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.lblDRecInv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDRecInv.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDRecInv.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblDRecInv.Location = New System.Drawing.Point(220, 175)
		Me.lblDRecInv.Name = "lblDRecInv"
		Me.lblDRecInv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDRecInv.Size = New System.Drawing.Size(115, 18)
		Me.lblDRecInv.TabIndex = 95
		Me.lblDRecInv.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblDRecRec
		'
		Me.lblDRecRec.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblDRecRec.BackColor = System.Drawing.Color.White
		Me.lblDRecRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDRecRec.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDRecRec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblDRecRec.Location = New System.Drawing.Point(462, 175)
		Me.lblDRecRec.Name = "lblDRecRec"
		Me.lblDRecRec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDRecRec.Size = New System.Drawing.Size(115, 18)
		Me.lblDRecRec.TabIndex = 94
		Me.lblDRecRec.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label41
		'
		Me.Label41.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Label41.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label41.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label41.Location = New System.Drawing.Point(583, 176)
		Me.Label41.Name = "Label41"
		Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label41.Size = New System.Drawing.Size(100, 18)
		Me.Label41.TabIndex = 93
		Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblICapInv
		'
		Me.lblICapInv.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblICapInv.BackColor = System.Drawing.Color.White
		Me.lblICapInv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblICapInv.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblICapInv.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblICapInv.Location = New System.Drawing.Point(229, 359)
		Me.lblICapInv.Name = "lblICapInv"
		Me.lblICapInv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblICapInv.Size = New System.Drawing.Size(115, 18)
		Me.lblICapInv.TabIndex = 92
		Me.lblICapInv.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCAddInv
		'
		Me.lblCAddInv.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCAddInv.BackColor = System.Drawing.Color.White
		Me.lblCAddInv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCAddInv.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCAddInv.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCAddInv.Location = New System.Drawing.Point(229, 384)
		Me.lblCAddInv.Name = "lblCAddInv"
		Me.lblCAddInv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCAddInv.Size = New System.Drawing.Size(115, 18)
		Me.lblCAddInv.TabIndex = 91
		Me.lblCAddInv.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCWithdrnInv
		'
		Me.lblCWithdrnInv.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCWithdrnInv.BackColor = System.Drawing.Color.White
		Me.lblCWithdrnInv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCWithdrnInv.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCWithdrnInv.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCWithdrnInv.Location = New System.Drawing.Point(229, 409)
		Me.lblCWithdrnInv.Name = "lblCWithdrnInv"
		Me.lblCWithdrnInv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCWithdrnInv.Size = New System.Drawing.Size(115, 18)
		Me.lblCWithdrnInv.TabIndex = 90
		Me.lblCWithdrnInv.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalMargin
		'
		Me.lblTotalMargin.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblTotalMargin.BackColor = System.Drawing.Color.White
		Me.lblTotalMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalMargin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotalMargin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalMargin.Location = New System.Drawing.Point(220, 272)
		Me.lblTotalMargin.Name = "lblTotalMargin"
		Me.lblTotalMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalMargin.Size = New System.Drawing.Size(115, 18)
		Me.lblTotalMargin.TabIndex = 89
		Me.lblTotalMargin.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalRec
		'
		Me.lblTotalRec.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblTotalRec.BackColor = System.Drawing.Color.White
		Me.lblTotalRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalRec.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotalRec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalRec.Location = New System.Drawing.Point(462, 272)
		Me.lblTotalRec.Name = "lblTotalRec"
		Me.lblTotalRec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalRec.Size = New System.Drawing.Size(115, 18)
		Me.lblTotalRec.TabIndex = 88
		Me.lblTotalRec.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalCVal
		'
		Me.lblTotalCVal.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblTotalCVal.BackColor = System.Drawing.Color.White
		Me.lblTotalCVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalCVal.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalCVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotalCVal.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalCVal.Location = New System.Drawing.Point(583, 273)
		Me.lblTotalCVal.Name = "lblTotalCVal"
		Me.lblTotalCVal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalCVal.Size = New System.Drawing.Size(100, 18)
		Me.lblTotalCVal.TabIndex = 87
		Me.lblTotalCVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPricesOf1
		'
		Me.lblPricesOf1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblPricesOf1.AutoSize = True
		Me.lblPricesOf1.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.lblPricesOf1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPricesOf1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPricesOf1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPricesOf1.Location = New System.Drawing.Point(240, 31)
		Me.lblPricesOf1.Name = "lblPricesOf1"
		Me.lblPricesOf1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPricesOf1.Size = New System.Drawing.Size(32, 13)
		Me.lblPricesOf1.TabIndex = 86
		Me.lblPricesOf1.Text = "date"
		'
		'Label75
		'
		Me.Label75.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.Label75.AutoSize = True
		Me.Label75.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label75.Location = New System.Drawing.Point(161, 31)
		Me.Label75.Name = "Label75"
		Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label75.Size = New System.Drawing.Size(78, 13)
		Me.Label75.TabIndex = 85
		Me.Label75.Text = "Prices as of:"
		Me.Label75.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPortValue1
		'
		Me.lblPortValue1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblPortValue1.AutoSize = True
		Me.lblPortValue1.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.lblPortValue1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPortValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPortValue1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPortValue1.Location = New System.Drawing.Point(595, 11)
		Me.lblPortValue1.Name = "lblPortValue1"
		Me.lblPortValue1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPortValue1.Size = New System.Drawing.Size(38, 13)
		Me.lblPortValue1.TabIndex = 84
		Me.lblPortValue1.Text = "value"
		'
		'Label73
		'
		Me.Label73.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.Label73.AutoSize = True
		Me.Label73.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label73.Location = New System.Drawing.Point(499, 11)
		Me.Label73.Name = "Label73"
		Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label73.Size = New System.Drawing.Size(94, 13)
		Me.Label73.TabIndex = 83
		Me.Label73.Text = "Portfolio Value:"
		Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPortName1
		'
		Me.lblPortName1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblPortName1.AutoSize = True
		Me.lblPortName1.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.lblPortName1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPortName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPortName1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPortName1.Location = New System.Drawing.Point(240, 11)
		Me.lblPortName1.Name = "lblPortName1"
		Me.lblPortName1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPortName1.Size = New System.Drawing.Size(37, 13)
		Me.lblPortName1.TabIndex = 82
		Me.lblPortName1.Text = "name"
		'
		'Label31
		'
		Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.Label31.AutoSize = True
		Me.Label31.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(145, 11)
		Me.Label31.Name = "Label31"
		Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label31.Size = New System.Drawing.Size(94, 13)
		Me.Label31.TabIndex = 81
		Me.Label31.Text = "Portfolio Name:"
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTotalPLPerc
		'
		Me.lblTotalPLPerc.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblTotalPLPerc.BackColor = System.Drawing.Color.White
		Me.lblTotalPLPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalPLPerc.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalPLPerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotalPLPerc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalPLPerc.Location = New System.Drawing.Point(810, 272)
		Me.lblTotalPLPerc.Name = "lblTotalPLPerc"
		Me.lblTotalPLPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalPLPerc.Size = New System.Drawing.Size(62, 18)
		Me.lblTotalPLPerc.TabIndex = 80
		Me.lblTotalPLPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblInterestCosts
		'
		Me.lblInterestCosts.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblInterestCosts.BackColor = System.Drawing.Color.White
		Me.lblInterestCosts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblInterestCosts.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInterestCosts.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblInterestCosts.Location = New System.Drawing.Point(583, 200)
		Me.lblInterestCosts.Name = "lblInterestCosts"
		Me.lblInterestCosts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInterestCosts.Size = New System.Drawing.Size(100, 18)
		Me.lblInterestCosts.TabIndex = 79
		Me.lblInterestCosts.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblIRecRec
		'
		Me.lblIRecRec.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblIRecRec.BackColor = System.Drawing.Color.White
		Me.lblIRecRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblIRecRec.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblIRecRec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblIRecRec.Location = New System.Drawing.Point(462, 199)
		Me.lblIRecRec.Name = "lblIRecRec"
		Me.lblIRecRec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblIRecRec.Size = New System.Drawing.Size(115, 18)
		Me.lblIRecRec.TabIndex = 78
		Me.lblIRecRec.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblIRecInv
		'
		Me.lblIRecInv.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblIRecInv.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.lblIRecInv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblIRecInv.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblIRecInv.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblIRecInv.Location = New System.Drawing.Point(220, 199)
		Me.lblIRecInv.Name = "lblIRecInv"
		Me.lblIRecInv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblIRecInv.Size = New System.Drawing.Size(115, 18)
		Me.lblIRecInv.TabIndex = 77
		Me.lblIRecInv.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label29
		'
		Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Label29.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label29.Location = New System.Drawing.Point(810, 199)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(62, 18)
		Me.Label29.TabIndex = 76
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblIRecPL
		'
		Me.lblIRecPL.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblIRecPL.BackColor = System.Drawing.Color.White
		Me.lblIRecPL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblIRecPL.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblIRecPL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblIRecPL.Location = New System.Drawing.Point(689, 200)
		Me.lblIRecPL.Name = "lblIRecPL"
		Me.lblIRecPL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblIRecPL.Size = New System.Drawing.Size(115, 18)
		Me.lblIRecPL.TabIndex = 75
		Me.lblIRecPL.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblIRecQty
		'
		Me.lblIRecQty.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblIRecQty.BackColor = System.Drawing.Color.White
		Me.lblIRecQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblIRecQty.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblIRecQty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblIRecQty.Location = New System.Drawing.Point(170, 199)
		Me.lblIRecQty.Name = "lblIRecQty"
		Me.lblIRecQty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblIRecQty.Size = New System.Drawing.Size(46, 18)
		Me.lblIRecQty.TabIndex = 74
		Me.lblIRecQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label24
		'
		Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Label24.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label24.Location = New System.Drawing.Point(50, 199)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(115, 19)
		Me.Label24.TabIndex = 73
		Me.Label24.Text = "Interest"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCompAnnReturn
		'
		Me.lblCompAnnReturn.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCompAnnReturn.BackColor = System.Drawing.Color.White
		Me.lblCompAnnReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCompAnnReturn.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCompAnnReturn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCompAnnReturn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCompAnnReturn.Location = New System.Drawing.Point(809, 332)
		Me.lblCompAnnReturn.Name = "lblCompAnnReturn"
		Me.lblCompAnnReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCompAnnReturn.Size = New System.Drawing.Size(62, 18)
		Me.lblCompAnnReturn.TabIndex = 72
		Me.lblCompAnnReturn.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblROC
		'
		Me.lblROC.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblROC.BackColor = System.Drawing.Color.White
		Me.lblROC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblROC.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblROC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblROC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblROC.Location = New System.Drawing.Point(809, 356)
		Me.lblROC.Name = "lblROC"
		Me.lblROC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblROC.Size = New System.Drawing.Size(62, 18)
		Me.lblROC.TabIndex = 71
		Me.lblROC.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label18
		'
		Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Label18.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label18.Location = New System.Drawing.Point(629, 356)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(174, 19)
		Me.Label18.TabIndex = 70
		Me.Label18.Text = "Return on Capital Invested"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label16
		'
		Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Label16.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label16.Location = New System.Drawing.Point(341, 199)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(115, 18)
		Me.Label16.TabIndex = 69
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTotalRisked
		'
		Me.lblTotalRisked.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblTotalRisked.BackColor = System.Drawing.Color.White
		Me.lblTotalRisked.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTotalRisked.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalRisked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotalRisked.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTotalRisked.Location = New System.Drawing.Point(341, 272)
		Me.lblTotalRisked.Name = "lblTotalRisked"
		Me.lblTotalRisked.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalRisked.Size = New System.Drawing.Size(115, 18)
		Me.lblTotalRisked.TabIndex = 68
		Me.lblTotalRisked.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label28
		'
		Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Label28.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label28.Location = New System.Drawing.Point(341, 175)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(115, 18)
		Me.Label28.TabIndex = 67
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCHoldMargin
		'
		Me.lblCHoldMargin.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCHoldMargin.BackColor = System.Drawing.Color.White
		Me.lblCHoldMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCHoldMargin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCHoldMargin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCHoldMargin.Location = New System.Drawing.Point(341, 151)
		Me.lblCHoldMargin.Name = "lblCHoldMargin"
		Me.lblCHoldMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCHoldMargin.Size = New System.Drawing.Size(115, 18)
		Me.lblCHoldMargin.TabIndex = 66
		Me.lblCHoldMargin.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPSellsMargin
		'
		Me.lblPSellsMargin.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblPSellsMargin.BackColor = System.Drawing.Color.White
		Me.lblPSellsMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPSellsMargin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPSellsMargin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblPSellsMargin.Location = New System.Drawing.Point(341, 126)
		Me.lblPSellsMargin.Name = "lblPSellsMargin"
		Me.lblPSellsMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPSellsMargin.Size = New System.Drawing.Size(115, 18)
		Me.lblPSellsMargin.TabIndex = 65
		Me.lblPSellsMargin.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCTradesRisked
		'
		Me.lblCTradesRisked.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.lblCTradesRisked.BackColor = System.Drawing.Color.White
		Me.lblCTradesRisked.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCTradesRisked.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCTradesRisked.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCTradesRisked.Location = New System.Drawing.Point(341, 101)
		Me.lblCTradesRisked.Name = "lblCTradesRisked"
		Me.lblCTradesRisked.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCTradesRisked.Size = New System.Drawing.Size(115, 18)
		Me.lblCTradesRisked.TabIndex = 64
		Me.lblCTradesRisked.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label15
		'
		Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Label15.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label15.Location = New System.Drawing.Point(341, 75)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(115, 18)
		Me.Label15.TabIndex = 63
		Me.Label15.Text = "Risked"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmPortfolioStatus
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(925, 573)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdPrint)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(798, 570)
		Me.Name = "frmPortfolioStatus"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Portfolio Status"
		Me.TabControl1.ResumeLayout(False)
		Me.tabCapital.ResumeLayout(False)
		Me.pnCapital.ResumeLayout(False)
		Me.pnCapital.PerformLayout()
		Me.gbNewMMCapital.ResumeLayout(False)
		Me.gbActual.ResumeLayout(False)
		Me.gbActual.PerformLayout()
		CType(Me._lblLR_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._lblLR_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._lblLR_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._lblLR_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picLR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picLR0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._lblLR_2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.gbPlanned.ResumeLayout(False)
		Me.tabSummary.ResumeLayout(False)
		Me.pnSummary.ResumeLayout(False)
		Me.pnSummary.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
