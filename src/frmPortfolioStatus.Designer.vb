Partial Class frmPortfolioStatus
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPortfolioStatus))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabCapital = New System.Windows.Forms.TabPage()
        Me.pnCapital = New System.Windows.Forms.Panel()
        Me.gbNewMMCapital = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblProfitAvailableLabel = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblCurrentMVRLabel = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblCashAvailLabel = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblNewMMPortfolioLeveage = New System.Windows.Forms.Label()
        Me.lblNewMMProfit = New System.Windows.Forms.Label()
        Me.lblNewMMAvailable = New System.Windows.Forms.Label()
        Me.lblNewMMMarketValue = New System.Windows.Forms.Label()
        Me.lblNewMMAllocated = New System.Windows.Forms.Label()
        Me.lblNewMMProfitAvailable = New System.Windows.Forms.Label()
        Me.lblNewMMMVR = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblNewMMINvested = New System.Windows.Forms.Label()
        Me.lblNewMMCollateral = New System.Windows.Forms.Label()
        Me.lblNewMMOpenTrades = New System.Windows.Forms.Label()
        Me.lblNewMMTotal = New System.Windows.Forms.Label()
        Me.gbActual = New System.Windows.Forms.GroupBox()
        Me._lblLR_4 = New System.Windows.Forms.PictureBox()
        Me._lblLR_3 = New System.Windows.Forms.PictureBox()
        Me._lblLR_1 = New System.Windows.Forms.PictureBox()
        Me._lblLR_0 = New System.Windows.Forms.PictureBox()
        Me.picLR1 = New System.Windows.Forms.PictureBox()
        Me.picLR0 = New System.Windows.Forms.PictureBox()
        Me._lblLR_2 = New System.Windows.Forms.PictureBox()
        Me.lblPortLev = New System.Windows.Forms.Label()
        Me.lblPL_All = New System.Windows.Forms.Label()
        Me.txtMarginAvail_All = New System.Windows.Forms.Label()
        Me.lblTotalMV = New System.Windows.Forms.Label()
        Me.lblMarginAllTotal = New System.Windows.Forms.Label()
        Me.lblPL_Low = New System.Windows.Forms.Label()
        Me.lblPL_Med = New System.Windows.Forms.Label()
        Me.lblPL_High = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblPLAvail_All = New System.Windows.Forms.Label()
        Me.lblPLAvail_High = New System.Windows.Forms.Label()
        Me.lblPLAvail_Med = New System.Windows.Forms.Label()
        Me.lblPLAvail_Low = New System.Windows.Forms.Label()
        Me.txtMarginAvail_Low = New System.Windows.Forms.Label()
        Me.txtMarginAvail_Med = New System.Windows.Forms.Label()
        Me.txtMarginAvail_High = New System.Windows.Forms.Label()
        Me.lblMarginAvail = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblTotalMVR = New System.Windows.Forms.Label()
        Me.lblHighMVR = New System.Windows.Forms.Label()
        Me.lblMedMVR = New System.Windows.Forms.Label()
        Me.lblLowMVR = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblHighMV = New System.Windows.Forms.Label()
        Me.lblMedMV = New System.Windows.Forms.Label()
        Me.lblLowMV = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPercInvested = New System.Windows.Forms.Label()
        Me.txtCashAvail_Low = New System.Windows.Forms.Label()
        Me.txtCashAvail_Med = New System.Windows.Forms.Label()
        Me.txtCashAvail_High = New System.Windows.Forms.Label()
        Me.txtCashAvail_All = New System.Windows.Forms.Label()
        Me.lblCashAvail = New System.Windows.Forms.Label()
        Me.txtActTradesLow = New System.Windows.Forms.Label()
        Me.txtActTradesMed = New System.Windows.Forms.Label()
        Me.txtActTradesHigh = New System.Windows.Forms.Label()
        Me.txtActTradesTotal = New System.Windows.Forms.Label()
        Me.lblMarginAllLow = New System.Windows.Forms.Label()
        Me.lblMarginAllMed = New System.Windows.Forms.Label()
        Me.lblMarginAllHigh = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblMarginAll = New System.Windows.Forms.Label()
        Me.gbPlanned = New System.Windows.Forms.GroupBox()
        Me.optHighMR = New System.Windows.Forms.RadioButton()
        Me.optLowMR = New System.Windows.Forms.RadioButton()
        Me.txtPlTradesLow = New System.Windows.Forms.Label()
        Me.txtPlTradesMed = New System.Windows.Forms.Label()
        Me.txtPlTradesHigh = New System.Windows.Forms.Label()
        Me.txtPlTradesTotal = New System.Windows.Forms.Label()
        Me.txtPlPercLow = New System.Windows.Forms.Label()
        Me.txtPlPercMed = New System.Windows.Forms.Label()
        Me.txtPlPercHigh = New System.Windows.Forms.Label()
        Me.txtPlPercAllLow = New System.Windows.Forms.Label()
        Me.txtPlPercAllMed = New System.Windows.Forms.Label()
        Me.txtPlPercAllHigh = New System.Windows.Forms.Label()
        Me.txtPlAmtLow = New System.Windows.Forms.Label()
        Me.txtPlAmtMed = New System.Windows.Forms.Label()
        Me.txtPlAmtHigh = New System.Windows.Forms.Label()
        Me.txtPlTotalLow = New System.Windows.Forms.Label()
        Me.txtPlTotalMed = New System.Windows.Forms.Label()
        Me.txtPlTotalHigh = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._Label23_0 = New System.Windows.Forms.Label()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPortAmt = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.lblPortName = New System.Windows.Forms.Label()
        Me.lblPricesAt = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.tabSummary = New System.Windows.Forms.TabPage()
        Me.pnSummary = New System.Windows.Forms.Panel()
        Me.lblFees = New System.Windows.Forms.Label()
        Me.lblFeesQty = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblHedgeOpenRisked = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lblHedgeOpenQty = New System.Windows.Forms.Label()
        Me.lblHedgeOpenPL = New System.Windows.Forms.Label()
        Me.lblHedgeOPenPLPerc = New System.Windows.Forms.Label()
        Me.lblHedgeOpenMargin = New System.Windows.Forms.Label()
        Me.lblHedgeOpenRec = New System.Windows.Forms.Label()
        Me.lblHedgeOpenCosts = New System.Windows.Forms.Label()
        Me.lblHedgeClosedRisked = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblHedgeClosedQty = New System.Windows.Forms.Label()
        Me.lblHedgeClosedPL = New System.Windows.Forms.Label()
        Me.lblHedgeClosedPLPerc = New System.Windows.Forms.Label()
        Me.lblHedgeClosedMargin = New System.Windows.Forms.Label()
        Me.lblHedgeClosedRec = New System.Windows.Forms.Label()
        Me.lblHedgeClosedCosts = New System.Windows.Forms.Label()
        Me.lblStartDate1 = New System.Windows.Forms.Label()
        Me._Label23_1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAdjustTotal = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.lblMargAllSum = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lblCTradesQty = New System.Windows.Forms.Label()
        Me.lblCTradesPL = New System.Windows.Forms.Label()
        Me.lblCTradesPLPerc = New System.Windows.Forms.Label()
        Me.lblPSellsQty = New System.Windows.Forms.Label()
        Me.lblPSellsPL = New System.Windows.Forms.Label()
        Me.lblPSellsPLPerc = New System.Windows.Forms.Label()
        Me.lblCHoldQty = New System.Windows.Forms.Label()
        Me.lblCHoldPL = New System.Windows.Forms.Label()
        Me.lblCHoldPLPerc = New System.Windows.Forms.Label()
        Me.lblDRecQty = New System.Windows.Forms.Label()
        Me.lblDRecPL = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblICapQty = New System.Windows.Forms.Label()
        Me.lblCAddQty = New System.Windows.Forms.Label()
        Me.lblCWithdrnQty = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.lblTotalPL = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblCTradesMargin = New System.Windows.Forms.Label()
        Me.lblCTradesRec = New System.Windows.Forms.Label()
        Me.lblClosedCosts = New System.Windows.Forms.Label()
        Me.lblPSellsExp = New System.Windows.Forms.Label()
        Me.lblPSellsRec = New System.Windows.Forms.Label()
        Me.lblPartialCosts = New System.Windows.Forms.Label()
        Me.lblCHoldExp = New System.Windows.Forms.Label()
        Me.lblCHoldRec = New System.Windows.Forms.Label()
        Me.lblOpenCosts = New System.Windows.Forms.Label()
        Me.lblDRecInv = New System.Windows.Forms.Label()
        Me.lblDRecRec = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblICapInv = New System.Windows.Forms.Label()
        Me.lblCAddInv = New System.Windows.Forms.Label()
        Me.lblCWithdrnInv = New System.Windows.Forms.Label()
        Me.lblTotalMargin = New System.Windows.Forms.Label()
        Me.lblTotalRec = New System.Windows.Forms.Label()
        Me.lblTotalCVal = New System.Windows.Forms.Label()
        Me.lblPricesOf1 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.lblPortValue1 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.lblPortName1 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblTotalPLPerc = New System.Windows.Forms.Label()
        Me.lblInterestCosts = New System.Windows.Forms.Label()
        Me.lblIRecRec = New System.Windows.Forms.Label()
        Me.lblIRecInv = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblIRecPL = New System.Windows.Forms.Label()
        Me.lblIRecQty = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblCompAnnReturn = New System.Windows.Forms.Label()
        Me.lblROC = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblTotalRisked = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblCHoldMargin = New System.Windows.Forms.Label()
        Me.lblPSellsMargin = New System.Windows.Forms.Label()
        Me.lblCTradesRisked = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tabCapital.SuspendLayout()
        Me.pnCapital.SuspendLayout()
        Me.gbNewMMCapital.SuspendLayout()
        Me.gbActual.SuspendLayout()
        CType(Me._lblLR_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblLR_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblLR_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblLR_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLR0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblLR_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPlanned.SuspendLayout()
        Me.tabSummary.SuspendLayout()
        Me.pnSummary.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(838, 539)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&OK"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(8, 539)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(75, 25)
        Me.cmdPrint.TabIndex = 0
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabCapital)
        Me.TabControl1.Controls.Add(Me.tabSummary)
        Me.TabControl1.Location = New System.Drawing.Point(8, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(904, 521)
        Me.TabControl1.TabIndex = 149
        '
        'tabCapital
        '
        Me.tabCapital.Controls.Add(Me.pnCapital)
        Me.tabCapital.Location = New System.Drawing.Point(4, 22)
        Me.tabCapital.Margin = New System.Windows.Forms.Padding(0)
        Me.tabCapital.Name = "tabCapital"
        Me.tabCapital.Size = New System.Drawing.Size(896, 495)
        Me.tabCapital.TabIndex = 0
        Me.tabCapital.Text = "Capital       "
        Me.tabCapital.UseVisualStyleBackColor = True
        '
        'pnCapital
        '
        Me.pnCapital.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnCapital.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnCapital.Controls.Add(Me.gbNewMMCapital)
        Me.pnCapital.Controls.Add(Me.gbActual)
        Me.pnCapital.Controls.Add(Me.gbPlanned)
        Me.pnCapital.Controls.Add(Me._Label23_0)
        Me.pnCapital.Controls.Add(Me.lblStartDate)
        Me.pnCapital.Controls.Add(Me.Label9)
        Me.pnCapital.Controls.Add(Me.txtPortAmt)
        Me.pnCapital.Controls.Add(Me.Label71)
        Me.pnCapital.Controls.Add(Me.lblPortName)
        Me.pnCapital.Controls.Add(Me.lblPricesAt)
        Me.pnCapital.Controls.Add(Me.Label74)
        Me.pnCapital.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnCapital.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnCapital.Location = New System.Drawing.Point(0, 0)
        Me.pnCapital.Name = "pnCapital"
        Me.pnCapital.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnCapital.Size = New System.Drawing.Size(896, 495)
        Me.pnCapital.TabIndex = 4
        '
        'gbNewMMCapital
        '
        Me.gbNewMMCapital.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.gbNewMMCapital.Controls.Add(Me.Label10)
        Me.gbNewMMCapital.Controls.Add(Me.lblProfitAvailableLabel)
        Me.gbNewMMCapital.Controls.Add(Me.Label19)
        Me.gbNewMMCapital.Controls.Add(Me.lblCurrentMVRLabel)
        Me.gbNewMMCapital.Controls.Add(Me.Label25)
        Me.gbNewMMCapital.Controls.Add(Me.lblCashAvailLabel)
        Me.gbNewMMCapital.Controls.Add(Me.Label30)
        Me.gbNewMMCapital.Controls.Add(Me.Label42)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMPortfolioLeveage)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMProfit)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMAvailable)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMMarketValue)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMAllocated)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMProfitAvailable)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMMVR)
        Me.gbNewMMCapital.Controls.Add(Me.Label32)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMINvested)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMCollateral)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMOpenTrades)
        Me.gbNewMMCapital.Controls.Add(Me.lblNewMMTotal)
        Me.gbNewMMCapital.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbNewMMCapital.Location = New System.Drawing.Point(274, 47)
        Me.gbNewMMCapital.Name = "gbNewMMCapital"
        Me.gbNewMMCapital.Size = New System.Drawing.Size(321, 242)
        Me.gbNewMMCapital.TabIndex = 175
        Me.gbNewMMCapital.TabStop = False
        Me.gbNewMMCapital.Text = "Summary"
        Me.gbNewMMCapital.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(13, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(97, 19)
        Me.Label10.TabIndex = 197
        Me.Label10.Text = "Profit Total"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProfitAvailableLabel
        '
        Me.lblProfitAvailableLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblProfitAvailableLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitAvailableLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfitAvailableLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfitAvailableLabel.Location = New System.Drawing.Point(8, 166)
        Me.lblProfitAvailableLabel.Name = "lblProfitAvailableLabel"
        Me.lblProfitAvailableLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitAvailableLabel.Size = New System.Drawing.Size(104, 19)
        Me.lblProfitAvailableLabel.TabIndex = 196
        Me.lblProfitAvailableLabel.Text = "Profit Available"
        Me.lblProfitAvailableLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblProfitAvailableLabel.Visible = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label19.Location = New System.Drawing.Point(13, 124)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(97, 19)
        Me.Label19.TabIndex = 195
        Me.Label19.Text = "Available"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCurrentMVRLabel
        '
        Me.lblCurrentMVRLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblCurrentMVRLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentMVRLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentMVRLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCurrentMVRLabel.Location = New System.Drawing.Point(13, 188)
        Me.lblCurrentMVRLabel.Name = "lblCurrentMVRLabel"
        Me.lblCurrentMVRLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentMVRLabel.Size = New System.Drawing.Size(97, 19)
        Me.lblCurrentMVRLabel.TabIndex = 194
        Me.lblCurrentMVRLabel.Text = "Current MVR"
        Me.lblCurrentMVRLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCurrentMVRLabel.Visible = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(13, 59)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(97, 19)
        Me.Label25.TabIndex = 193
        Me.Label25.Text = "Market Value"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCashAvailLabel
        '
        Me.lblCashAvailLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblCashAvailLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCashAvailLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCashAvailLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCashAvailLabel.Location = New System.Drawing.Point(13, 145)
        Me.lblCashAvailLabel.Name = "lblCashAvailLabel"
        Me.lblCashAvailLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCashAvailLabel.Size = New System.Drawing.Size(97, 19)
        Me.lblCashAvailLabel.TabIndex = 192
        Me.lblCashAvailLabel.Text = "Collateral Available"
        Me.lblCashAvailLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCashAvailLabel.Visible = False
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label30.Location = New System.Drawing.Point(13, 38)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(97, 19)
        Me.Label30.TabIndex = 191
        Me.Label30.Text = "Open Trades"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label42.Location = New System.Drawing.Point(13, 102)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(97, 19)
        Me.Label42.TabIndex = 190
        Me.Label42.Text = "Allocated"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNewMMPortfolioLeveage
        '
        Me.lblNewMMPortfolioLeveage.BackColor = System.Drawing.SystemColors.Window
        Me.lblNewMMPortfolioLeveage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNewMMPortfolioLeveage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMPortfolioLeveage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMPortfolioLeveage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMPortfolioLeveage.Location = New System.Drawing.Point(239, 69)
        Me.lblNewMMPortfolioLeveage.Name = "lblNewMMPortfolioLeveage"
        Me.lblNewMMPortfolioLeveage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMPortfolioLeveage.Size = New System.Drawing.Size(57, 18)
        Me.lblNewMMPortfolioLeveage.TabIndex = 189
        Me.lblNewMMPortfolioLeveage.Text = "x 3.076"
        Me.lblNewMMPortfolioLeveage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNewMMPortfolioLeveage.Visible = False
        '
        'lblNewMMProfit
        '
        Me.lblNewMMProfit.BackColor = System.Drawing.SystemColors.Window
        Me.lblNewMMProfit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNewMMProfit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMProfit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMProfit.Location = New System.Drawing.Point(119, 81)
        Me.lblNewMMProfit.Name = "lblNewMMProfit"
        Me.lblNewMMProfit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMProfit.Size = New System.Drawing.Size(106, 18)
        Me.lblNewMMProfit.TabIndex = 188
        Me.lblNewMMProfit.Text = "R 9,000,000.000"
        Me.lblNewMMProfit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNewMMAvailable
        '
        Me.lblNewMMAvailable.BackColor = System.Drawing.SystemColors.Window
        Me.lblNewMMAvailable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNewMMAvailable.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMAvailable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMAvailable.Location = New System.Drawing.Point(119, 124)
        Me.lblNewMMAvailable.Name = "lblNewMMAvailable"
        Me.lblNewMMAvailable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMAvailable.Size = New System.Drawing.Size(106, 18)
        Me.lblNewMMAvailable.TabIndex = 186
        Me.lblNewMMAvailable.Text = "R 9,000,000.000"
        Me.lblNewMMAvailable.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNewMMMarketValue
        '
        Me.lblNewMMMarketValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblNewMMMarketValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNewMMMarketValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMMarketValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMMarketValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMMarketValue.Location = New System.Drawing.Point(119, 60)
        Me.lblNewMMMarketValue.Name = "lblNewMMMarketValue"
        Me.lblNewMMMarketValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMMarketValue.Size = New System.Drawing.Size(106, 18)
        Me.lblNewMMMarketValue.TabIndex = 184
        Me.lblNewMMMarketValue.Text = "R 9,000,000.000"
        Me.lblNewMMMarketValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNewMMAllocated
        '
        Me.lblNewMMAllocated.BackColor = System.Drawing.SystemColors.Window
        Me.lblNewMMAllocated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNewMMAllocated.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMAllocated.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMAllocated.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMAllocated.Location = New System.Drawing.Point(119, 102)
        Me.lblNewMMAllocated.Name = "lblNewMMAllocated"
        Me.lblNewMMAllocated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMAllocated.Size = New System.Drawing.Size(106, 18)
        Me.lblNewMMAllocated.TabIndex = 179
        Me.lblNewMMAllocated.Text = "Label2"
        Me.lblNewMMAllocated.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNewMMProfitAvailable
        '
        Me.lblNewMMProfitAvailable.BackColor = System.Drawing.SystemColors.Window
        Me.lblNewMMProfitAvailable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNewMMProfitAvailable.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMProfitAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMProfitAvailable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMProfitAvailable.Location = New System.Drawing.Point(119, 167)
        Me.lblNewMMProfitAvailable.Name = "lblNewMMProfitAvailable"
        Me.lblNewMMProfitAvailable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMProfitAvailable.Size = New System.Drawing.Size(106, 18)
        Me.lblNewMMProfitAvailable.TabIndex = 187
        Me.lblNewMMProfitAvailable.Text = "R 9,000,000.000"
        Me.lblNewMMProfitAvailable.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNewMMProfitAvailable.Visible = False
        '
        'lblNewMMMVR
        '
        Me.lblNewMMMVR.BackColor = System.Drawing.SystemColors.Window
        Me.lblNewMMMVR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNewMMMVR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMMVR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMMVR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMMVR.Location = New System.Drawing.Point(119, 188)
        Me.lblNewMMMVR.Name = "lblNewMMMVR"
        Me.lblNewMMMVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMMVR.Size = New System.Drawing.Size(106, 18)
        Me.lblNewMMMVR.TabIndex = 185
        Me.lblNewMMMVR.Text = "R 9,000,000.000"
        Me.lblNewMMMVR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNewMMMVR.Visible = False
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label32.Location = New System.Drawing.Point(46, 212)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(64, 19)
        Me.Label32.TabIndex = 183
        Me.Label32.Text = "Invested:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNewMMINvested
        '
        Me.lblNewMMINvested.BackColor = System.Drawing.SystemColors.Window
        Me.lblNewMMINvested.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNewMMINvested.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMINvested.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMINvested.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMINvested.Location = New System.Drawing.Point(119, 210)
        Me.lblNewMMINvested.Name = "lblNewMMINvested"
        Me.lblNewMMINvested.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMINvested.Size = New System.Drawing.Size(106, 18)
        Me.lblNewMMINvested.TabIndex = 182
        Me.lblNewMMINvested.Text = "Label2"
        Me.lblNewMMINvested.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNewMMCollateral
        '
        Me.lblNewMMCollateral.BackColor = System.Drawing.SystemColors.Window
        Me.lblNewMMCollateral.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNewMMCollateral.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMCollateral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMCollateral.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMCollateral.Location = New System.Drawing.Point(119, 145)
        Me.lblNewMMCollateral.Name = "lblNewMMCollateral"
        Me.lblNewMMCollateral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMCollateral.Size = New System.Drawing.Size(106, 18)
        Me.lblNewMMCollateral.TabIndex = 181
        Me.lblNewMMCollateral.Text = "R 9,000,000.000"
        Me.lblNewMMCollateral.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNewMMCollateral.Visible = False
        '
        'lblNewMMOpenTrades
        '
        Me.lblNewMMOpenTrades.BackColor = System.Drawing.SystemColors.Window
        Me.lblNewMMOpenTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNewMMOpenTrades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMOpenTrades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMOpenTrades.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMOpenTrades.Location = New System.Drawing.Point(119, 38)
        Me.lblNewMMOpenTrades.Name = "lblNewMMOpenTrades"
        Me.lblNewMMOpenTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMOpenTrades.Size = New System.Drawing.Size(106, 18)
        Me.lblNewMMOpenTrades.TabIndex = 180
        Me.lblNewMMOpenTrades.Text = "Label2"
        Me.lblNewMMOpenTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNewMMTotal
        '
        Me.lblNewMMTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblNewMMTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewMMTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewMMTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNewMMTotal.Location = New System.Drawing.Point(120, 17)
        Me.lblNewMMTotal.Name = "lblNewMMTotal"
        Me.lblNewMMTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewMMTotal.Size = New System.Drawing.Size(106, 19)
        Me.lblNewMMTotal.TabIndex = 178
        Me.lblNewMMTotal.Text = "Totals"
        Me.lblNewMMTotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'gbActual
        '
        Me.gbActual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbActual.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.gbActual.Controls.Add(Me._lblLR_4)
        Me.gbActual.Controls.Add(Me._lblLR_3)
        Me.gbActual.Controls.Add(Me._lblLR_1)
        Me.gbActual.Controls.Add(Me._lblLR_0)
        Me.gbActual.Controls.Add(Me.picLR1)
        Me.gbActual.Controls.Add(Me.picLR0)
        Me.gbActual.Controls.Add(Me._lblLR_2)
        Me.gbActual.Controls.Add(Me.lblPortLev)
        Me.gbActual.Controls.Add(Me.lblPL_All)
        Me.gbActual.Controls.Add(Me.txtMarginAvail_All)
        Me.gbActual.Controls.Add(Me.lblTotalMV)
        Me.gbActual.Controls.Add(Me.lblMarginAllTotal)
        Me.gbActual.Controls.Add(Me.lblPL_Low)
        Me.gbActual.Controls.Add(Me.lblPL_Med)
        Me.gbActual.Controls.Add(Me.lblPL_High)
        Me.gbActual.Controls.Add(Me.Label13)
        Me.gbActual.Controls.Add(Me.Label39)
        Me.gbActual.Controls.Add(Me.lblPLAvail_All)
        Me.gbActual.Controls.Add(Me.lblPLAvail_High)
        Me.gbActual.Controls.Add(Me.lblPLAvail_Med)
        Me.gbActual.Controls.Add(Me.lblPLAvail_Low)
        Me.gbActual.Controls.Add(Me.txtMarginAvail_Low)
        Me.gbActual.Controls.Add(Me.txtMarginAvail_Med)
        Me.gbActual.Controls.Add(Me.txtMarginAvail_High)
        Me.gbActual.Controls.Add(Me.lblMarginAvail)
        Me.gbActual.Controls.Add(Me.Label20)
        Me.gbActual.Controls.Add(Me.lblTotalMVR)
        Me.gbActual.Controls.Add(Me.lblHighMVR)
        Me.gbActual.Controls.Add(Me.lblMedMVR)
        Me.gbActual.Controls.Add(Me.lblLowMVR)
        Me.gbActual.Controls.Add(Me.Label14)
        Me.gbActual.Controls.Add(Me.lblHighMV)
        Me.gbActual.Controls.Add(Me.lblMedMV)
        Me.gbActual.Controls.Add(Me.lblLowMV)
        Me.gbActual.Controls.Add(Me.Label8)
        Me.gbActual.Controls.Add(Me.lblPercInvested)
        Me.gbActual.Controls.Add(Me.txtCashAvail_Low)
        Me.gbActual.Controls.Add(Me.txtCashAvail_Med)
        Me.gbActual.Controls.Add(Me.txtCashAvail_High)
        Me.gbActual.Controls.Add(Me.txtCashAvail_All)
        Me.gbActual.Controls.Add(Me.lblCashAvail)
        Me.gbActual.Controls.Add(Me.txtActTradesLow)
        Me.gbActual.Controls.Add(Me.txtActTradesMed)
        Me.gbActual.Controls.Add(Me.txtActTradesHigh)
        Me.gbActual.Controls.Add(Me.txtActTradesTotal)
        Me.gbActual.Controls.Add(Me.lblMarginAllLow)
        Me.gbActual.Controls.Add(Me.lblMarginAllMed)
        Me.gbActual.Controls.Add(Me.lblMarginAllHigh)
        Me.gbActual.Controls.Add(Me.Label37)
        Me.gbActual.Controls.Add(Me.Label36)
        Me.gbActual.Controls.Add(Me.Label35)
        Me.gbActual.Controls.Add(Me.Label34)
        Me.gbActual.Controls.Add(Me.Label33)
        Me.gbActual.Controls.Add(Me.lblMarginAll)
        Me.gbActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbActual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbActual.Location = New System.Drawing.Point(48, 235)
        Me.gbActual.Name = "gbActual"
        Me.gbActual.Padding = New System.Windows.Forms.Padding(0)
        Me.gbActual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbActual.Size = New System.Drawing.Size(812, 232)
        Me.gbActual.TabIndex = 31
        Me.gbActual.TabStop = False
        Me.gbActual.Text = " Actual"
        '
        '_lblLR_4
        '
        Me._lblLR_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._lblLR_4.BackColor = System.Drawing.SystemColors.Window
        Me._lblLR_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLR_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblLR_4.Image = CType(resources.GetObject("_lblLR_4.Image"), System.Drawing.Image)
        Me._lblLR_4.Location = New System.Drawing.Point(522, 127)
        Me._lblLR_4.Name = "_lblLR_4"
        Me._lblLR_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLR_4.Size = New System.Drawing.Size(25, 22)
        Me._lblLR_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._lblLR_4.TabIndex = 172
        Me._lblLR_4.TabStop = False
        '
        '_lblLR_3
        '
        Me._lblLR_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._lblLR_3.BackColor = System.Drawing.SystemColors.Window
        Me._lblLR_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLR_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblLR_3.Image = CType(resources.GetObject("_lblLR_3.Image"), System.Drawing.Image)
        Me._lblLR_3.Location = New System.Drawing.Point(522, 104)
        Me._lblLR_3.Name = "_lblLR_3"
        Me._lblLR_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLR_3.Size = New System.Drawing.Size(25, 22)
        Me._lblLR_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._lblLR_3.TabIndex = 171
        Me._lblLR_3.TabStop = False
        '
        '_lblLR_1
        '
        Me._lblLR_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._lblLR_1.BackColor = System.Drawing.SystemColors.Window
        Me._lblLR_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLR_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblLR_1.Image = CType(resources.GetObject("_lblLR_1.Image"), System.Drawing.Image)
        Me._lblLR_1.Location = New System.Drawing.Point(522, 55)
        Me._lblLR_1.Name = "_lblLR_1"
        Me._lblLR_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLR_1.Size = New System.Drawing.Size(25, 22)
        Me._lblLR_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._lblLR_1.TabIndex = 169
        Me._lblLR_1.TabStop = False
        '
        '_lblLR_0
        '
        Me._lblLR_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._lblLR_0.BackColor = System.Drawing.SystemColors.Window
        Me._lblLR_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLR_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblLR_0.Image = CType(resources.GetObject("_lblLR_0.Image"), System.Drawing.Image)
        Me._lblLR_0.Location = New System.Drawing.Point(522, 32)
        Me._lblLR_0.Name = "_lblLR_0"
        Me._lblLR_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLR_0.Size = New System.Drawing.Size(25, 22)
        Me._lblLR_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._lblLR_0.TabIndex = 168
        Me._lblLR_0.TabStop = False
        '
        'picLR1
        '
        Me.picLR1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.picLR1.BackColor = System.Drawing.SystemColors.Window
        Me.picLR1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLR1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLR1.Image = CType(resources.GetObject("picLR1.Image"), System.Drawing.Image)
        Me.picLR1.Location = New System.Drawing.Point(522, 150)
        Me.picLR1.Name = "picLR1"
        Me.picLR1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLR1.Size = New System.Drawing.Size(24, 24)
        Me.picLR1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLR1.TabIndex = 167
        Me.picLR1.TabStop = False
        Me.picLR1.Visible = False
        '
        'picLR0
        '
        Me.picLR0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.picLR0.BackColor = System.Drawing.SystemColors.Window
        Me.picLR0.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLR0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLR0.Image = CType(resources.GetObject("picLR0.Image"), System.Drawing.Image)
        Me.picLR0.Location = New System.Drawing.Point(522, 176)
        Me.picLR0.Name = "picLR0"
        Me.picLR0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLR0.Size = New System.Drawing.Size(24, 24)
        Me.picLR0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLR0.TabIndex = 166
        Me.picLR0.TabStop = False
        Me.picLR0.Visible = False
        '
        '_lblLR_2
        '
        Me._lblLR_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._lblLR_2.BackColor = System.Drawing.SystemColors.Window
        Me._lblLR_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLR_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblLR_2.Image = CType(resources.GetObject("_lblLR_2.Image"), System.Drawing.Image)
        Me._lblLR_2.Location = New System.Drawing.Point(522, 79)
        Me._lblLR_2.Name = "_lblLR_2"
        Me._lblLR_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLR_2.Size = New System.Drawing.Size(25, 22)
        Me._lblLR_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._lblLR_2.TabIndex = 170
        Me._lblLR_2.TabStop = False
        '
        'lblPortLev
        '
        Me.lblPortLev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPortLev.BackColor = System.Drawing.SystemColors.Window
        Me.lblPortLev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortLev.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPortLev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortLev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPortLev.Location = New System.Drawing.Point(667, 64)
        Me.lblPortLev.Name = "lblPortLev"
        Me.lblPortLev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPortLev.Size = New System.Drawing.Size(57, 18)
        Me.lblPortLev.TabIndex = 177
        Me.lblPortLev.Text = "x 3.076"
        Me.lblPortLev.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPortLev.Visible = False
        '
        'lblPL_All
        '
        Me.lblPL_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPL_All.BackColor = System.Drawing.SystemColors.Window
        Me.lblPL_All.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPL_All.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPL_All.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPL_All.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPL_All.Location = New System.Drawing.Point(547, 76)
        Me.lblPL_All.Name = "lblPL_All"
        Me.lblPL_All.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPL_All.Size = New System.Drawing.Size(106, 18)
        Me.lblPL_All.TabIndex = 162
        Me.lblPL_All.Text = "R 9,000,000.000"
        Me.lblPL_All.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtMarginAvail_All
        '
        Me.txtMarginAvail_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtMarginAvail_All.BackColor = System.Drawing.SystemColors.Window
        Me.txtMarginAvail_All.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMarginAvail_All.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtMarginAvail_All.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarginAvail_All.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMarginAvail_All.Location = New System.Drawing.Point(547, 119)
        Me.txtMarginAvail_All.Name = "txtMarginAvail_All"
        Me.txtMarginAvail_All.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMarginAvail_All.Size = New System.Drawing.Size(106, 18)
        Me.txtMarginAvail_All.TabIndex = 152
        Me.txtMarginAvail_All.Text = "R 9,000,000.000"
        Me.txtMarginAvail_All.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTotalMV
        '
        Me.lblTotalMV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblTotalMV.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalMV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalMV.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalMV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalMV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalMV.Location = New System.Drawing.Point(547, 55)
        Me.lblTotalMV.Name = "lblTotalMV"
        Me.lblTotalMV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalMV.Size = New System.Drawing.Size(106, 18)
        Me.lblTotalMV.TabIndex = 56
        Me.lblTotalMV.Text = "R 9,000,000.000"
        Me.lblTotalMV.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMarginAllTotal
        '
        Me.lblMarginAllTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblMarginAllTotal.BackColor = System.Drawing.SystemColors.Window
        Me.lblMarginAllTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMarginAllTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarginAllTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarginAllTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMarginAllTotal.Location = New System.Drawing.Point(547, 97)
        Me.lblMarginAllTotal.Name = "lblMarginAllTotal"
        Me.lblMarginAllTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarginAllTotal.Size = New System.Drawing.Size(106, 18)
        Me.lblMarginAllTotal.TabIndex = 38
        Me.lblMarginAllTotal.Text = "Label2"
        Me.lblMarginAllTotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPL_Low
        '
        Me.lblPL_Low.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPL_Low.BackColor = System.Drawing.SystemColors.Window
        Me.lblPL_Low.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPL_Low.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPL_Low.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPL_Low.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPL_Low.Location = New System.Drawing.Point(190, 76)
        Me.lblPL_Low.Name = "lblPL_Low"
        Me.lblPL_Low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPL_Low.Size = New System.Drawing.Size(106, 18)
        Me.lblPL_Low.TabIndex = 165
        Me.lblPL_Low.Text = "Label2"
        Me.lblPL_Low.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPL_Med
        '
        Me.lblPL_Med.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPL_Med.BackColor = System.Drawing.SystemColors.Window
        Me.lblPL_Med.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPL_Med.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPL_Med.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPL_Med.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPL_Med.Location = New System.Drawing.Point(300, 76)
        Me.lblPL_Med.Name = "lblPL_Med"
        Me.lblPL_Med.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPL_Med.Size = New System.Drawing.Size(106, 18)
        Me.lblPL_Med.TabIndex = 164
        Me.lblPL_Med.Text = "Label2"
        Me.lblPL_Med.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPL_High
        '
        Me.lblPL_High.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPL_High.BackColor = System.Drawing.SystemColors.Window
        Me.lblPL_High.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPL_High.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPL_High.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPL_High.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPL_High.Location = New System.Drawing.Point(411, 76)
        Me.lblPL_High.Name = "lblPL_High"
        Me.lblPL_High.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPL_High.Size = New System.Drawing.Size(106, 18)
        Me.lblPL_High.TabIndex = 163
        Me.lblPL_High.Text = "Label2"
        Me.lblPL_High.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(75, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(97, 19)
        Me.Label13.TabIndex = 161
        Me.Label13.Text = "Profit Total"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label39
        '
        Me.Label39.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label39.Location = New System.Drawing.Point(70, 162)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(104, 19)
        Me.Label39.TabIndex = 160
        Me.Label39.Text = "Profit Available"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label39.Visible = False
        '
        'lblPLAvail_All
        '
        Me.lblPLAvail_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPLAvail_All.BackColor = System.Drawing.SystemColors.Window
        Me.lblPLAvail_All.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPLAvail_All.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPLAvail_All.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPLAvail_All.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPLAvail_All.Location = New System.Drawing.Point(547, 162)
        Me.lblPLAvail_All.Name = "lblPLAvail_All"
        Me.lblPLAvail_All.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPLAvail_All.Size = New System.Drawing.Size(106, 18)
        Me.lblPLAvail_All.TabIndex = 159
        Me.lblPLAvail_All.Text = "R 9,000,000.000"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
#End Region
End Class
