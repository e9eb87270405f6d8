Partial Class frmPortProfile
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TV1 = New System.Windows.Forms.TreeView()
        Me.lblExpand = New System.Windows.Forms.Label()
        Me.lblColapse = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.pnPortfolio = New System.Windows.Forms.Panel()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtPortName = New System.Windows.Forms.TextBox()
        Me.lblSystem = New System.Windows.Forms.Label()
        Me.cboSystem = New System.Windows.Forms.ComboBox()
        Me.Frame14 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboExchange = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.frmLeverage = New System.Windows.Forms.GroupBox()
        Me.chkLeverage = New System.Windows.Forms.CheckBox()
        Me.Gbx_NewMMgtRules = New System.Windows.Forms.GroupBox()
        Me.cbx_use_old_MMgtRules = New System.Windows.Forms.CheckBox()
        Me.pnMarketMaster = New System.Windows.Forms.Panel()
        Me.Frame10 = New System.Windows.Forms.GroupBox()
        Me._Label2_9 = New System.Windows.Forms.Label()
        Me.txtMMSeriesName = New System.Windows.Forms.TextBox()
        Me.chkSeries = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pnBrokeage = New System.Windows.Forms.Panel()
        Me.fmEquities = New System.Windows.Forms.GroupBox()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.txtBrokerage = New System.Windows.Forms.TextBox()
        Me._Label1_10 = New System.Windows.Forms.Label()
        Me.txtBrokPer = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me._Label1_11 = New System.Windows.Forms.Label()
        Me.txtBrokAbove = New System.Windows.Forms.TextBox()
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        Me.chkHedgeBrokerage = New System.Windows.Forms.CheckBox()
        Me.fmCFD = New System.Windows.Forms.GroupBox()
        Me.lblBrokerage23 = New System.Windows.Forms.Label()
        Me.txtCFDBrokerage = New System.Windows.Forms.TextBox()
        Me.lblBrokPerc24 = New System.Windows.Forms.Label()
        Me.txtCFDBrokPer = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblBrokThreshold25 = New System.Windows.Forms.Label()
        Me.txtCFDBrokAbove = New System.Windows.Forms.TextBox()
        Me.picCFDCalculate = New System.Windows.Forms.PictureBox()
        Me.chkWarnBrokerage = New System.Windows.Forms.CheckBox()
        Me.txtWarnBrok = New System.Windows.Forms.TextBox()
        Me.lblBrok2 = New System.Windows.Forms.Label()
        Me.lblBrok3 = New System.Windows.Forms.Label()
        Me._Label1_12 = New System.Windows.Forms.Label()
        Me._Label1_13 = New System.Windows.Forms.Label()
        Me.pnInterest = New System.Windows.Forms.Panel()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.chkInterestCharged = New System.Windows.Forms.CheckBox()
        Me.lblInterest0 = New System.Windows.Forms.Label()
        Me.txtInterestRate = New System.Windows.Forms.TextBox()
        Me.lblInterest1 = New System.Windows.Forms.Label()
        Me.lblInterest3 = New System.Windows.Forms.Label()
        Me.optInterestType0 = New System.Windows.Forms.RadioButton()
        Me.optInterestType1 = New System.Windows.Forms.RadioButton()
        Me.lblInterest2 = New System.Windows.Forms.Label()
        Me.lblInterest4 = New System.Windows.Forms.Label()
        Me.chkInterestMVR = New System.Windows.Forms.CheckBox()
        Me.pnPyramids = New System.Windows.Forms.Panel()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me._lblATRVE_0 = New System.Windows.Forms.Label()
        Me.txtMaxPyramids = New System.Windows.Forms.TextBox()
        Me.chkDBPyramids = New System.Windows.Forms.CheckBox()
        Me._Label1_19 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Frame11 = New System.Windows.Forms.GroupBox()
        Me._cbPyramid_0 = New System.Windows.Forms.CheckBox()
        Me._cbPyramid_1 = New System.Windows.Forms.CheckBox()
        Me.cmdDefaultPyr = New System.Windows.Forms.Button()
        Me.pnLightens = New System.Windows.Forms.Panel()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me._lblATRVE_1 = New System.Windows.Forms.Label()
        Me.txtMaxLightens = New System.Windows.Forms.TextBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.lblLightenNote = New System.Windows.Forms.Label()
        Me.Frame12 = New System.Windows.Forms.GroupBox()
        Me._cbLighten_0 = New System.Windows.Forms.CheckBox()
        Me._cbLighten_1 = New System.Windows.Forms.CheckBox()
        Me._cbLighten_2 = New System.Windows.Forms.CheckBox()
        Me.cmdDefaultLightens = New System.Windows.Forms.Button()
        Me.pnEnvironment = New System.Windows.Forms.Panel()
        Me.Frame19 = New System.Windows.Forms.GroupBox()
        Me._Label1_16 = New System.Windows.Forms.Label()
        Me.txtDefaultMVR = New System.Windows.Forms.TextBox()
        Me._lblPerc_0 = New System.Windows.Forms.Label()
        Me.lblDefaultMargin = New System.Windows.Forms.Label()
        Me._Label1_17 = New System.Windows.Forms.Label()
        Me.txtMVRSource = New System.Windows.Forms.TextBox()
        Me.pbBrowse0 = New System.Windows.Forms.PictureBox()
        Me._Label2_13 = New System.Windows.Forms.Label()
        Me.pnMarketRisk = New System.Windows.Forms.Panel()
        Me.Frame18 = New System.Windows.Forms.GroupBox()
        Me.chkForceLev1 = New System.Windows.Forms.CheckBox()
        Me.chkForceMVR100 = New System.Windows.Forms.CheckBox()
        Me.chkMRHLtnNow = New System.Windows.Forms.CheckBox()
        Me.lblUPAR_Threshold = New System.Windows.Forms.Label()
        Me.txtUPAR_Threshold = New System.Windows.Forms.TextBox()
        Me.lblOTPTPer = New System.Windows.Forms.Label()
        Me._Label1_26 = New System.Windows.Forms.Label()
        Me._Label1_27 = New System.Windows.Forms.Label()
        Me.Frame17 = New System.Windows.Forms.GroupBox()
        Me.chkMRLPyrNow = New System.Windows.Forms.CheckBox()
        Me._Label1_28 = New System.Windows.Forms.Label()
        Me._Label1_29 = New System.Windows.Forms.Label()
        Me.cmdDefaultMR = New System.Windows.Forms.Button()
        Me.pnAllocation = New System.Windows.Forms.Panel()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me.txtPositionCount0 = New System.Windows.Forms.TextBox()
        Me.txtPositionCount1 = New System.Windows.Forms.TextBox()
        Me.txtPositionCount2 = New System.Windows.Forms.TextBox()
        Me.lblTotalEntries = New System.Windows.Forms.Label()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me.txtPercentage0 = New System.Windows.Forms.TextBox()
        Me.txtPercentage1 = New System.Windows.Forms.TextBox()
        Me.txtPercentage2 = New System.Windows.Forms.TextBox()
        Me.lblTotalPercent = New System.Windows.Forms.Label()
        Me._Label1_8 = New System.Windows.Forms.Label()
        Me.lblCARLow = New System.Windows.Forms.Label()
        Me.lblCARMed = New System.Windows.Forms.Label()
        Me.lblCARHigh = New System.Windows.Forms.Label()
        Me._Label1_14 = New System.Windows.Forms.Label()
        Me.txtRiskDistribution0 = New System.Windows.Forms.TextBox()
        Me.txtRiskDistribution1 = New System.Windows.Forms.TextBox()
        Me.txtRiskDistribution2 = New System.Windows.Forms.TextBox()
        Me.lblRiskDistTotal = New System.Windows.Forms.Label()
        Me._Label1_15 = New System.Windows.Forms.Label()
        Me.lblLeverage0 = New System.Windows.Forms.Label()
        Me.lblLeverage1 = New System.Windows.Forms.Label()
        Me.lblLeverage2 = New System.Windows.Forms.Label()
        Me.txtLeverage = New System.Windows.Forms.TextBox()
        Me._Label1_20 = New System.Windows.Forms.Label()
        Me.lblRiskPer0 = New System.Windows.Forms.Label()
        Me.lblRiskPer1 = New System.Windows.Forms.Label()
        Me.lblRiskPer2 = New System.Windows.Forms.Label()
        Me.lblRiskPerTotal = New System.Windows.Forms.Label()
        Me._Label1_21 = New System.Windows.Forms.Label()
        Me.txtAvgMVR0 = New System.Windows.Forms.TextBox()
        Me.txtAvgMVR1 = New System.Windows.Forms.TextBox()
        Me.txtAvgMVR2 = New System.Windows.Forms.TextBox()
        Me._Label1_22 = New System.Windows.Forms.Label()
        Me.lblMarginReq0 = New System.Windows.Forms.Label()
        Me.lblMarginReq1 = New System.Windows.Forms.Label()
        Me.lblMarginReq2 = New System.Windows.Forms.Label()
        Me.lblMarginReqTotal = New System.Windows.Forms.Label()
        Me.pnl_Pct_Risk = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txb_Pct_Risk = New System.Windows.Forms.TextBox()
        Me.grpboxPortfolioLeverage = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtPortfolioLeverage = New System.Windows.Forms.TextBox()
        Me.pnCategories = New System.Windows.Forms.Panel()
        Me.fmCap1 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDollar0 = New System.Windows.Forms.Label()
        Me.lblCat1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._Label1_9 = New System.Windows.Forms.Label()
        Me.lblDollar1 = New System.Windows.Forms.Label()
        Me.txtCat2Low = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblDollar2 = New System.Windows.Forms.Label()
        Me.txtCat2High = New System.Windows.Forms.TextBox()
        Me._Label2_3 = New System.Windows.Forms.Label()
        Me.lblDollar3 = New System.Windows.Forms.Label()
        Me.lblCat3 = New System.Windows.Forms.Label()
        Me._Label2_5 = New System.Windows.Forms.Label()
        Me.lblDollar4 = New System.Windows.Forms.Label()
        Me.lblCat2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblDollar5 = New System.Windows.Forms.Label()
        Me.txtNoTradeLimit = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdDefaultCat = New System.Windows.Forms.Button()
        Me.pnPositionSizing = New System.Windows.Forms.Panel()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMaxPosSize = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PanelComponent1 = New RalsaVel.PanelComponent()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.OrientedTextLabel1 = New RalsaVel.OrientedTextLabel()
        Me.OrientedTextLabel2 = New RalsaVel.OrientedTextLabel()
        Me.OrientedTextLabel3 = New RalsaVel.OrientedTextLabel()
        Me.OrientedTextLabel4 = New RalsaVel.OrientedTextLabel()
        Me.OrientedTextLabel5 = New RalsaVel.OrientedTextLabel()
        Me.OrientedTextLabel6 = New RalsaVel.OrientedTextLabel()
        Me.OrientedTextLabel7 = New RalsaVel.OrientedTextLabel()
        Me.PanelComponent3 = New RalsaVel.PanelComponent()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbSkipTradesHighMR = New System.Windows.Forms.RadioButton()
        Me.rbMRReduciton = New System.Windows.Forms.RadioButton()
        Me.txtRisk0 = New System.Windows.Forms.TextBox()
        Me.PanelComponent2 = New RalsaVel.PanelComponent()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbSkipTradesHighSR = New System.Windows.Forms.RadioButton()
        Me.rbSRReduction = New System.Windows.Forms.RadioButton()
        Me.txtRisk1 = New System.Windows.Forms.TextBox()
        Me.PanelComponent4 = New RalsaVel.PanelComponent()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rbSkipTradesHighMRSR = New System.Windows.Forms.RadioButton()
        Me.rbMRSRReduciton = New System.Windows.Forms.RadioButton()
        Me.txtRisk2 = New System.Windows.Forms.TextBox()
        Me.cmdDefaultPosSize = New System.Windows.Forms.Button()
        Me.pnVolatility = New System.Windows.Forms.Panel()
        Me.fmCap2 = New System.Windows.Forms.GroupBox()
        Me._lblATRVE_10 = New System.Windows.Forms.Label()
        Me.txtATRVEValue = New System.Windows.Forms.TextBox()
        Me.gbx_atrve_range = New System.Windows.Forms.GroupBox()
        Me.lbl_atrveLow = New System.Windows.Forms.Label()
        Me.txb_atrve_low = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txb_atrve_high = New System.Windows.Forms.TextBox()
        Me.grpboxLiquidity = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtLiquidityMultiple = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtMaxOpenPositions = New System.Windows.Forms.TextBox()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.cmdDefaultVol = New System.Windows.Forms.Button()
        Me.pnRiskTables = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabLowVol = New System.Windows.Forms.TabPage()
        Me.lvLowVolatility = New System.Windows.Forms.ListView()
        Me.tabHighVol = New System.Windows.Forms.TabPage()
        Me.lvHighVolatility = New System.Windows.Forms.ListView()
        Me.fmRisk = New System.Windows.Forms.GroupBox()
        Me.lblLowVol = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblHighVol = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.optRisk0 = New System.Windows.Forms.RadioButton()
        Me.optRisk1 = New System.Windows.Forms.RadioButton()
        Me.optRisk2 = New System.Windows.Forms.RadioButton()
        Me.optRisk3 = New System.Windows.Forms.RadioButton()
        Me.cmdDeafult = New System.Windows.Forms.Button()
        Me.cmdDefaultAll = New System.Windows.Forms.Button()
        Me.cmdExportRiskTable = New System.Windows.Forms.Button()
        Me.pnNewRiskTables = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cboRiskTables = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtRiskTableDescription = New System.Windows.Forms.RichTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnPortfolio.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame14.SuspendLayout()
        Me.frmLeverage.SuspendLayout()
        Me.Gbx_NewMMgtRules.SuspendLayout()
        Me.pnMarketMaster.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.pnBrokeage.SuspendLayout()
        Me.fmEquities.SuspendLayout()
        Me.fmCFD.SuspendLayout()
        Me.pnInterest.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.pnPyramids.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.pnLightens.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.pnEnvironment.SuspendLayout()
        Me.Frame19.SuspendLayout()
        Me.pnMarketRisk.SuspendLayout()
        Me.Frame18.SuspendLayout()
        Me.Frame17.SuspendLayout()
        Me.pnAllocation.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.pnl_Pct_Risk.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpboxPortfolioLeverage.SuspendLayout()
        Me.pnCategories.SuspendLayout()
        Me.fmCap1.SuspendLayout()
        Me.pnPositionSizing.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelComponent1.SuspendLayout()
        Me.PanelComponent3.SuspendLayout()
        Me.PanelComponent2.SuspendLayout()
        Me.PanelComponent4.SuspendLayout()
        Me.pnVolatility.SuspendLayout()
        Me.fmCap2.SuspendLayout()
        Me.gbx_atrve_range.SuspendLayout()
        Me.grpboxLiquidity.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnRiskTables.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabLowVol.SuspendLayout()
        Me.tabHighVol.SuspendLayout()
        Me.fmRisk.SuspendLayout()
        Me.lblLowVol.SuspendLayout()
        Me.lblHighVol.SuspendLayout()
        Me.pnNewRiskTables.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCFDCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBrowse0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TV1)
        Me.Panel1.Controls.Add(Me.lblExpand)
        Me.Panel1.Controls.Add(Me.lblColapse)
        Me.Panel1.Location = New System.Drawing.Point(8, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(182, 374)

        Me.TV1.ImageList = Me.ImageList1
        Me.TV1.Location = New System.Drawing.Point(0, 21)
        Me.TV1.Name = "TV1"
        Me.TV1.Size = New System.Drawing.Size(182, 353)

        Me.lblExpand.Location = New System.Drawing.Point(0, 2)
        Me.lblExpand.Name = "lblExpand"
        Me.lblExpand.Size = New System.Drawing.Size(70, 15)
        Me.lblExpand.Text = "Expand all"

        Me.lblColapse.Location = New System.Drawing.Point(80, 2)
        Me.lblColapse.Name = "lblColapse"
        Me.lblColapse.Size = New System.Drawing.Size(70, 15)
        Me.lblColapse.Text = "Collapse all"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdLoad)
        Me.Panel2.Controls.Add(Me.cmdOK)
        Me.Panel2.Controls.Add(Me.cmdCancel)
        Me.Panel2.Controls.Add(Me.cmdApply)
        Me.Panel2.Location = New System.Drawing.Point(196, 384)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(473, 30)
        Me.Panel2.TabIndex = 16

        Me.cmdLoad.Location = New System.Drawing.Point(0, 3)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(75, 25)
        Me.cmdLoad.Text = "&Load..."
        Me.cmdLoad.Visible = False

        Me.cmdOK.Location = New System.Drawing.Point(238, 3)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&OK"

        Me.cmdCancel.Location = New System.Drawing.Point(318, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"

        Me.cmdApply.Location = New System.Drawing.Point(398, 3)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(75, 25)
        Me.cmdApply.TabIndex = 3
        Me.cmdApply.Text = "&Apply"
        '
        'ToolTip1
        '
        Me.ToolTip1.SetToolTip(Me.picCalculate, "Calculate the amount above which the percentage applies")
        Me.ToolTip1.SetToolTip(Me.picCFDCalculate, "Calculate the amount above which the percentage applies")
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        '
        'frmPortProfile
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(677, 420)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnPortfolio)
        Me.Controls.Add(Me.pnMarketMaster)
        Me.Controls.Add(Me.pnBrokeage)
        Me.Controls.Add(Me.pnInterest)
        Me.Controls.Add(Me.pnPyramids)
        Me.Controls.Add(Me.pnLightens)
        Me.Controls.Add(Me.pnEnvironment)
        Me.Controls.Add(Me.pnMarketRisk)
        Me.Controls.Add(Me.pnAllocation)
        Me.Controls.Add(Me.pnl_Pct_Risk)
        Me.Controls.Add(Me.pnCategories)
        Me.Controls.Add(Me.pnPositionSizing)
        Me.Controls.Add(Me.pnVolatility)
        Me.Controls.Add(Me.pnRiskTables)
        Me.Controls.Add(Me.pnNewRiskTables)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPortProfile"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Portfolio Profile"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnPortfolio.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame14.ResumeLayout(False)
        Me.frmLeverage.ResumeLayout(False)
        Me.Gbx_NewMMgtRules.ResumeLayout(False)
        Me.pnMarketMaster.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.pnBrokeage.ResumeLayout(False)
        Me.fmEquities.ResumeLayout(False)
        Me.fmCFD.ResumeLayout(False)
        Me.pnInterest.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.pnPyramids.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me.pnLightens.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        Me.pnEnvironment.ResumeLayout(False)
        Me.Frame19.ResumeLayout(False)
        Me.pnMarketRisk.ResumeLayout(False)
        Me.Frame18.ResumeLayout(False)
        Me.Frame17.ResumeLayout(False)
        Me.pnAllocation.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.pnl_Pct_Risk.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.grpboxPortfolioLeverage.ResumeLayout(False)
        Me.pnCategories.ResumeLayout(False)
        Me.fmCap1.ResumeLayout(False)
        Me.pnPositionSizing.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.PanelComponent1.ResumeLayout(False)
        Me.PanelComponent3.ResumeLayout(False)
        Me.PanelComponent2.ResumeLayout(False)
        Me.PanelComponent4.ResumeLayout(False)
        Me.pnVolatility.ResumeLayout(False)
        Me.fmCap2.ResumeLayout(False)
        Me.gbx_atrve_range.ResumeLayout(False)
        Me.grpboxLiquidity.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.pnRiskTables.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabLowVol.ResumeLayout(False)
        Me.tabHighVol.ResumeLayout(False)
        Me.fmRisk.ResumeLayout(False)
        Me.lblLowVol.ResumeLayout(False)
        Me.lblHighVol.ResumeLayout(False)
        Me.pnNewRiskTables.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCFDCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBrowse0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        '
        'pnPortfolio
        '
        Me.pnPortfolio.Controls.Add(Me.Frame1)
        Me.pnPortfolio.Controls.Add(Me.lblSystem)
        Me.pnPortfolio.Controls.Add(Me.cboSystem)
        Me.pnPortfolio.Controls.Add(Me.Frame14)
        Me.pnPortfolio.Controls.Add(Me.frmLeverage)
        Me.pnPortfolio.Controls.Add(Me.Gbx_NewMMgtRules)
        Me.pnPortfolio.Location = New System.Drawing.Point(196, 25)
        Me.pnPortfolio.Name = "pnPortfolio"
        Me.pnPortfolio.Size = New System.Drawing.Size(473, 353)
        Me.pnPortfolio.TabIndex = 1
        Me.pnPortfolio.Visible = False

        Me.Frame1.Controls.Add(Me.txtPortName)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(457, 48)
        Me.Frame1.Text = "Portfolio name"

        Me.txtPortName.Location = New System.Drawing.Point(12, 18)
        Me.txtPortName.Name = "txtPortName"
        Me.txtPortName.Size = New System.Drawing.Size(300, 20)

        Me.lblSystem.Location = New System.Drawing.Point(20, 66)
        Me.lblSystem.Name = "lblSystem"
        Me.lblSystem.Size = New System.Drawing.Size(96, 17)
        Me.lblSystem.Text = "System"

        Me.cboSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystem.Location = New System.Drawing.Point(120, 63)
        Me.cboSystem.Name = "cboSystem"
        Me.cboSystem.Size = New System.Drawing.Size(200, 21)
        Me.cboSystem.TabIndex = 1

        Me.Frame14.Controls.Add(Me.Label9)
        Me.Frame14.Controls.Add(Me.cboExchange)
        Me.Frame14.Controls.Add(Me.Label10)
        Me.Frame14.Controls.Add(Me.lblCurrency)
        Me.Frame14.Location = New System.Drawing.Point(8, 92)
        Me.Frame14.Name = "Frame14"
        Me.Frame14.Size = New System.Drawing.Size(457, 72)
        Me.Frame14.TabIndex = 2
        Me.Frame14.Text = "Exchange"

        Me.Label9.Location = New System.Drawing.Point(12, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 17)
        Me.Label9.Text = "Exchange"

        Me.cboExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExchange.Location = New System.Drawing.Point(112, 19)
        Me.cboExchange.Name = "cboExchange"
        Me.cboExchange.Size = New System.Drawing.Size(120, 21)

        Me.Label10.Location = New System.Drawing.Point(12, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 17)
        Me.Label10.Text = "Currency"

        Me.lblCurrency.Location = New System.Drawing.Point(112, 46)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(120, 17)

        Me.frmLeverage.Controls.Add(Me.chkLeverage)
        Me.frmLeverage.Location = New System.Drawing.Point(8, 170)
        Me.frmLeverage.Name = "frmLeverage"
        Me.frmLeverage.Size = New System.Drawing.Size(457, 48)
        Me.frmLeverage.TabIndex = 3
        Me.frmLeverage.Text = "Leverage"

        Me.chkLeverage.Location = New System.Drawing.Point(12, 18)
        Me.chkLeverage.Name = "chkLeverage"
        Me.chkLeverage.Size = New System.Drawing.Size(300, 20)
        Me.chkLeverage.Text = "Leveraged portfolio"

        Me.Gbx_NewMMgtRules.Controls.Add(Me.cbx_use_old_MMgtRules)
        Me.Gbx_NewMMgtRules.Location = New System.Drawing.Point(8, 224)
        Me.Gbx_NewMMgtRules.Name = "Gbx_NewMMgtRules"
        Me.Gbx_NewMMgtRules.Size = New System.Drawing.Size(457, 48)
        Me.Gbx_NewMMgtRules.TabIndex = 4
        Me.Gbx_NewMMgtRules.Text = "Money management rules"

        Me.cbx_use_old_MMgtRules.Location = New System.Drawing.Point(12, 18)
        Me.cbx_use_old_MMgtRules.Name = "cbx_use_old_MMgtRules"
        Me.cbx_use_old_MMgtRules.Size = New System.Drawing.Size(300, 20)
        Me.cbx_use_old_MMgtRules.Text = "Use the old money management rules"
        '
        'pnMarketMaster
        '
        Me.pnMarketMaster.Controls.Add(Me.Frame10)
        Me.pnMarketMaster.Location = New System.Drawing.Point(196, 25)
        Me.pnMarketMaster.Name = "pnMarketMaster"
        Me.pnMarketMaster.Size = New System.Drawing.Size(473, 353)
        Me.pnMarketMaster.TabIndex = 2
        Me.pnMarketMaster.Visible = False

        Me.Frame10.Controls.Add(Me._Label2_9)
        Me.Frame10.Controls.Add(Me.txtMMSeriesName)
        Me.Frame10.Controls.Add(Me.chkSeries)
        Me.Frame10.Controls.Add(Me.Label27)
        Me.Frame10.Location = New System.Drawing.Point(8, 8)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(457, 80)
        Me.Frame10.Text = "BeyondCharts watch list"

        Me._Label2_9.Location = New System.Drawing.Point(12, 24)
        Me._Label2_9.Name = "_Label2_9"
        Me._Label2_9.Size = New System.Drawing.Size(104, 17)
        Me._Label2_9.Text = "Watch list name"

        Me.txtMMSeriesName.Location = New System.Drawing.Point(120, 21)
        Me.txtMMSeriesName.Name = "txtMMSeriesName"
        Me.txtMMSeriesName.Size = New System.Drawing.Size(250, 20)

        Me.chkSeries.Location = New System.Drawing.Point(120, 48)
        Me.chkSeries.Name = "chkSeries"
        Me.chkSeries.Size = New System.Drawing.Size(300, 20)
        Me.chkSeries.TabIndex = 1
        Me.chkSeries.Text = "Create the watch list automatically"

        Me.Label27.Location = New System.Drawing.Point(12, 52)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(100, 17)
        Me.Label27.Visible = False
        '
        'pnBrokeage
        '
        Me.pnBrokeage.Controls.Add(Me.fmEquities)
        Me.pnBrokeage.Controls.Add(Me.chkHedgeBrokerage)
        Me.pnBrokeage.Controls.Add(Me.fmCFD)
        Me.pnBrokeage.Controls.Add(Me.chkWarnBrokerage)
        Me.pnBrokeage.Controls.Add(Me.txtWarnBrok)
        Me.pnBrokeage.Controls.Add(Me.lblBrok2)
        Me.pnBrokeage.Controls.Add(Me.lblBrok3)
        Me.pnBrokeage.Controls.Add(Me._Label1_12)
        Me.pnBrokeage.Controls.Add(Me._Label1_13)
        Me.pnBrokeage.Location = New System.Drawing.Point(196, 25)
        Me.pnBrokeage.Name = "pnBrokeage"
        Me.pnBrokeage.Size = New System.Drawing.Size(473, 353)
        Me.pnBrokeage.TabIndex = 3
        Me.pnBrokeage.Visible = False

        Me.fmEquities.Controls.Add(Me._Label1_1)
        Me.fmEquities.Controls.Add(Me.txtBrokerage)
        Me.fmEquities.Controls.Add(Me._Label1_10)
        Me.fmEquities.Controls.Add(Me.txtBrokPer)
        Me.fmEquities.Controls.Add(Me.Label21)
        Me.fmEquities.Controls.Add(Me._Label1_11)
        Me.fmEquities.Controls.Add(Me.txtBrokAbove)
        Me.fmEquities.Controls.Add(Me.picCalculate)
        Me.fmEquities.Location = New System.Drawing.Point(8, 8)
        Me.fmEquities.Name = "fmEquities"
        Me.fmEquities.Size = New System.Drawing.Size(457, 100)
        Me.fmEquities.Text = "Equities"

        Me._Label1_1.Location = New System.Drawing.Point(12, 22)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.Size = New System.Drawing.Size(150, 17)
        Me._Label1_1.Text = "Minimum brokerage"

        Me.txtBrokerage.Location = New System.Drawing.Point(170, 19)
        Me.txtBrokerage.Name = "txtBrokerage"
        Me.txtBrokerage.Size = New System.Drawing.Size(80, 20)

        Me._Label1_10.Location = New System.Drawing.Point(12, 46)
        Me._Label1_10.Name = "_Label1_10"
        Me._Label1_10.Size = New System.Drawing.Size(150, 17)
        Me._Label1_10.Text = "Percentage rate"

        Me.txtBrokPer.Location = New System.Drawing.Point(170, 43)
        Me.txtBrokPer.Name = "txtBrokPer"
        Me.txtBrokPer.Size = New System.Drawing.Size(80, 20)
        Me.txtBrokPer.TabIndex = 1

        Me.Label21.Location = New System.Drawing.Point(254, 46)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 17)
        Me.Label21.Text = "%"

        Me._Label1_11.Location = New System.Drawing.Point(12, 70)
        Me._Label1_11.Name = "_Label1_11"
        Me._Label1_11.Size = New System.Drawing.Size(150, 17)
        Me._Label1_11.Text = "Percentage applies above"

        Me.txtBrokAbove.Location = New System.Drawing.Point(170, 67)
        Me.txtBrokAbove.Name = "txtBrokAbove"
        Me.txtBrokAbove.Size = New System.Drawing.Size(80, 20)
        Me.txtBrokAbove.TabIndex = 2

        Me.picCalculate.BackColor = System.Drawing.SystemColors.ControlDark
        Me.picCalculate.Location = New System.Drawing.Point(256, 67)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(20, 20)
        Me.picCalculate.TabIndex = 3

        Me.chkHedgeBrokerage.Location = New System.Drawing.Point(20, 114)
        Me.chkHedgeBrokerage.Name = "chkHedgeBrokerage"
        Me.chkHedgeBrokerage.Size = New System.Drawing.Size(300, 20)
        Me.chkHedgeBrokerage.TabIndex = 1
        Me.chkHedgeBrokerage.Text = "Hedge brokerage"

        Me.fmCFD.Controls.Add(Me.lblBrokerage23)
        Me.fmCFD.Controls.Add(Me.txtCFDBrokerage)
        Me.fmCFD.Controls.Add(Me.lblBrokPerc24)
        Me.fmCFD.Controls.Add(Me.txtCFDBrokPer)
        Me.fmCFD.Controls.Add(Me.Label8)
        Me.fmCFD.Controls.Add(Me.lblBrokThreshold25)
        Me.fmCFD.Controls.Add(Me.txtCFDBrokAbove)
        Me.fmCFD.Controls.Add(Me.picCFDCalculate)
        Me.fmCFD.Enabled = False
        Me.fmCFD.Location = New System.Drawing.Point(8, 136)
        Me.fmCFD.Name = "fmCFD"
        Me.fmCFD.Size = New System.Drawing.Size(457, 100)
        Me.fmCFD.TabIndex = 2
        Me.fmCFD.Text = "CFD / Hedge"

        Me.lblBrokerage23.Location = New System.Drawing.Point(12, 22)
        Me.lblBrokerage23.Name = "lblBrokerage23"
        Me.lblBrokerage23.Size = New System.Drawing.Size(150, 17)
        Me.lblBrokerage23.Text = "Minimum brokerage"

        Me.txtCFDBrokerage.Location = New System.Drawing.Point(170, 19)
        Me.txtCFDBrokerage.Name = "txtCFDBrokerage"
        Me.txtCFDBrokerage.Size = New System.Drawing.Size(80, 20)

        Me.lblBrokPerc24.Location = New System.Drawing.Point(12, 46)
        Me.lblBrokPerc24.Name = "lblBrokPerc24"
        Me.lblBrokPerc24.Size = New System.Drawing.Size(150, 17)
        Me.lblBrokPerc24.Text = "Percentage rate"

        Me.txtCFDBrokPer.Location = New System.Drawing.Point(170, 43)
        Me.txtCFDBrokPer.Name = "txtCFDBrokPer"
        Me.txtCFDBrokPer.Size = New System.Drawing.Size(80, 20)
        Me.txtCFDBrokPer.TabIndex = 1

        Me.Label8.Location = New System.Drawing.Point(254, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 17)
        Me.Label8.Text = "%"

        Me.lblBrokThreshold25.Location = New System.Drawing.Point(12, 70)
        Me.lblBrokThreshold25.Name = "lblBrokThreshold25"
        Me.lblBrokThreshold25.Size = New System.Drawing.Size(150, 17)
        Me.lblBrokThreshold25.Text = "Percentage applies above"

        Me.txtCFDBrokAbove.Location = New System.Drawing.Point(170, 67)
        Me.txtCFDBrokAbove.Name = "txtCFDBrokAbove"
        Me.txtCFDBrokAbove.Size = New System.Drawing.Size(80, 20)
        Me.txtCFDBrokAbove.TabIndex = 2

        Me.picCFDCalculate.BackColor = System.Drawing.SystemColors.ControlDark
        Me.picCFDCalculate.Location = New System.Drawing.Point(256, 67)
        Me.picCFDCalculate.Name = "picCFDCalculate"
        Me.picCFDCalculate.Size = New System.Drawing.Size(20, 20)
        Me.picCFDCalculate.TabIndex = 3

        Me.chkWarnBrokerage.Location = New System.Drawing.Point(20, 248)
        Me.chkWarnBrokerage.Name = "chkWarnBrokerage"
        Me.chkWarnBrokerage.Size = New System.Drawing.Size(200, 20)
        Me.chkWarnBrokerage.TabIndex = 3
        Me.chkWarnBrokerage.Text = "Warn when brokerage exceeds"

        Me.txtWarnBrok.Enabled = False
        Me.txtWarnBrok.Location = New System.Drawing.Point(222, 247)
        Me.txtWarnBrok.Name = "txtWarnBrok"
        Me.txtWarnBrok.Size = New System.Drawing.Size(50, 20)
        Me.txtWarnBrok.TabIndex = 4

        Me.lblBrok2.Enabled = False
        Me.lblBrok2.Location = New System.Drawing.Point(276, 250)
        Me.lblBrok2.Name = "lblBrok2"
        Me.lblBrok2.Size = New System.Drawing.Size(16, 17)
        Me.lblBrok2.Text = "%"

        Me.lblBrok3.Enabled = False
        Me.lblBrok3.Location = New System.Drawing.Point(294, 250)
        Me.lblBrok3.Name = "lblBrok3"
        Me.lblBrok3.Size = New System.Drawing.Size(150, 17)
        Me.lblBrok3.Text = "of the trade value"

        Me._Label1_12.Location = New System.Drawing.Point(20, 274)
        Me._Label1_12.Name = "_Label1_12"
        Me._Label1_12.Size = New System.Drawing.Size(100, 17)
        Me._Label1_12.Visible = False

        Me._Label1_13.Location = New System.Drawing.Point(130, 274)
        Me._Label1_13.Name = "_Label1_13"
        Me._Label1_13.Size = New System.Drawing.Size(100, 17)
        Me._Label1_13.Visible = False
        '
        'pnInterest
        '
        Me.pnInterest.Controls.Add(Me.Frame4)
        Me.pnInterest.Location = New System.Drawing.Point(196, 25)
        Me.pnInterest.Name = "pnInterest"
        Me.pnInterest.Size = New System.Drawing.Size(473, 353)
        Me.pnInterest.TabIndex = 4
        Me.pnInterest.Visible = False

        Me.Frame4.Controls.Add(Me.chkInterestCharged)
        Me.Frame4.Controls.Add(Me.lblInterest0)
        Me.Frame4.Controls.Add(Me.txtInterestRate)
        Me.Frame4.Controls.Add(Me.lblInterest1)
        Me.Frame4.Controls.Add(Me.lblInterest3)
        Me.Frame4.Controls.Add(Me.optInterestType0)
        Me.Frame4.Controls.Add(Me.optInterestType1)
        Me.Frame4.Controls.Add(Me.lblInterest2)
        Me.Frame4.Controls.Add(Me.lblInterest4)
        Me.Frame4.Controls.Add(Me.chkInterestMVR)
        Me.Frame4.Location = New System.Drawing.Point(8, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(457, 128)
        Me.Frame4.Text = "Interest"

        Me.chkInterestCharged.Location = New System.Drawing.Point(12, 20)
        Me.chkInterestCharged.Name = "chkInterestCharged"
        Me.chkInterestCharged.Size = New System.Drawing.Size(300, 20)
        Me.chkInterestCharged.Text = "Interest charged"

        Me.lblInterest0.Enabled = False
        Me.lblInterest0.Location = New System.Drawing.Point(28, 46)
        Me.lblInterest0.Name = "lblInterest0"
        Me.lblInterest0.Size = New System.Drawing.Size(108, 17)
        Me.lblInterest0.Text = "Interest rate"

        Me.txtInterestRate.Enabled = False
        Me.txtInterestRate.Location = New System.Drawing.Point(140, 43)
        Me.txtInterestRate.Name = "txtInterestRate"
        Me.txtInterestRate.Size = New System.Drawing.Size(60, 20)
        Me.txtInterestRate.TabIndex = 1

        Me.lblInterest1.Enabled = False
        Me.lblInterest1.Location = New System.Drawing.Point(204, 46)
        Me.lblInterest1.Name = "lblInterest1"
        Me.lblInterest1.Size = New System.Drawing.Size(100, 17)
        Me.lblInterest1.Text = "% per year"

        Me.lblInterest3.Enabled = False
        Me.lblInterest3.Location = New System.Drawing.Point(28, 72)
        Me.lblInterest3.Name = "lblInterest3"
        Me.lblInterest3.Size = New System.Drawing.Size(108, 17)
        Me.lblInterest3.Text = "Compounding"

        Me.optInterestType0.Enabled = False
        Me.optInterestType0.Location = New System.Drawing.Point(140, 70)
        Me.optInterestType0.Name = "optInterestType0"
        Me.optInterestType0.Size = New System.Drawing.Size(70, 20)
        Me.optInterestType0.TabIndex = 2
        Me.optInterestType0.Text = "Daily"

        Me.optInterestType1.Enabled = False
        Me.optInterestType1.Location = New System.Drawing.Point(212, 70)
        Me.optInterestType1.Name = "optInterestType1"
        Me.optInterestType1.Size = New System.Drawing.Size(70, 20)
        Me.optInterestType1.TabIndex = 3
        Me.optInterestType1.Text = "Monthly"

        Me.lblInterest2.Enabled = False
        Me.lblInterest2.Location = New System.Drawing.Point(284, 72)
        Me.lblInterest2.Name = "lblInterest2"
        Me.lblInterest2.Size = New System.Drawing.Size(100, 17)
        Me.lblInterest2.Text = "(not available)"

        Me.lblInterest4.Enabled = False
        Me.lblInterest4.Location = New System.Drawing.Point(28, 98)
        Me.lblInterest4.Name = "lblInterest4"
        Me.lblInterest4.Size = New System.Drawing.Size(108, 17)
        Me.lblInterest4.Text = "Interest on"

        Me.chkInterestMVR.Enabled = False
        Me.chkInterestMVR.Location = New System.Drawing.Point(140, 96)
        Me.chkInterestMVR.Name = "chkInterestMVR"
        Me.chkInterestMVR.Size = New System.Drawing.Size(200, 20)
        Me.chkInterestMVR.TabIndex = 4
        Me.chkInterestMVR.Text = "All MVR"
        '
        'pnPyramids
        '
        Me.pnPyramids.Controls.Add(Me.Frame5)
        Me.pnPyramids.Controls.Add(Me.Frame11)
        Me.pnPyramids.Controls.Add(Me.cmdDefaultPyr)
        Me.pnPyramids.Location = New System.Drawing.Point(196, 25)
        Me.pnPyramids.Name = "pnPyramids"
        Me.pnPyramids.Size = New System.Drawing.Size(473, 353)
        Me.pnPyramids.TabIndex = 5
        Me.pnPyramids.Visible = False

        Me.Frame5.Controls.Add(Me._lblATRVE_0)
        Me.Frame5.Controls.Add(Me.txtMaxPyramids)
        Me.Frame5.Controls.Add(Me.chkDBPyramids)
        Me.Frame5.Controls.Add(Me._Label1_19)
        Me.Frame5.Controls.Add(Me.Label118)
        Me.Frame5.Location = New System.Drawing.Point(8, 8)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(457, 140)
        Me.Frame5.Text = "Pyramids"

        Me._lblATRVE_0.Location = New System.Drawing.Point(12, 24)
        Me._lblATRVE_0.Name = "_lblATRVE_0"
        Me._lblATRVE_0.Size = New System.Drawing.Size(124, 17)
        Me._lblATRVE_0.Text = "Maximum pyramids"

        Me.txtMaxPyramids.Location = New System.Drawing.Point(140, 21)
        Me.txtMaxPyramids.Name = "txtMaxPyramids"
        Me.txtMaxPyramids.Size = New System.Drawing.Size(50, 20)

        Me.chkDBPyramids.Location = New System.Drawing.Point(12, 48)
        Me.chkDBPyramids.Name = "chkDBPyramids"
        Me.chkDBPyramids.Size = New System.Drawing.Size(300, 20)
        Me.chkDBPyramids.TabIndex = 1
        Me.chkDBPyramids.Text = "DB pyramids only"

        Me._Label1_19.Location = New System.Drawing.Point(12, 76)
        Me._Label1_19.Name = "_Label1_19"
        Me._Label1_19.Size = New System.Drawing.Size(40, 17)
        Me._Label1_19.Text = "Note:"

        Me.Label118.Location = New System.Drawing.Point(56, 76)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(390, 56)

        Me.Frame11.Controls.Add(Me._cbPyramid_0)
        Me.Frame11.Controls.Add(Me._cbPyramid_1)
        Me.Frame11.Location = New System.Drawing.Point(8, 156)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(457, 48)
        Me.Frame11.TabIndex = 1
        Me.Frame11.Visible = False

        Me._cbPyramid_0.Location = New System.Drawing.Point(12, 18)
        Me._cbPyramid_0.Name = "_cbPyramid_0"
        Me._cbPyramid_0.Size = New System.Drawing.Size(150, 20)

        Me._cbPyramid_1.Location = New System.Drawing.Point(170, 18)
        Me._cbPyramid_1.Name = "_cbPyramid_1"
        Me._cbPyramid_1.Size = New System.Drawing.Size(150, 20)
        Me._cbPyramid_1.TabIndex = 1

        Me.cmdDefaultPyr.Location = New System.Drawing.Point(390, 320)
        Me.cmdDefaultPyr.Name = "cmdDefaultPyr"
        Me.cmdDefaultPyr.Size = New System.Drawing.Size(75, 25)
        Me.cmdDefaultPyr.TabIndex = 2
        Me.cmdDefaultPyr.Text = "&Defaults"
        '
        'pnLightens
        '
        Me.pnLightens.Controls.Add(Me.Frame7)
        Me.pnLightens.Controls.Add(Me.Frame12)
        Me.pnLightens.Controls.Add(Me.cmdDefaultLightens)
        Me.pnLightens.Location = New System.Drawing.Point(196, 25)
        Me.pnLightens.Name = "pnLightens"
        Me.pnLightens.Size = New System.Drawing.Size(473, 353)
        Me.pnLightens.TabIndex = 6
        Me.pnLightens.Visible = False

        Me.Frame7.Controls.Add(Me._lblATRVE_1)
        Me.Frame7.Controls.Add(Me.txtMaxLightens)
        Me.Frame7.Controls.Add(Me._Label1_0)
        Me.Frame7.Controls.Add(Me.lblLightenNote)
        Me.Frame7.Location = New System.Drawing.Point(8, 8)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(457, 90)
        Me.Frame7.Text = "Lightens"

        Me._lblATRVE_1.Location = New System.Drawing.Point(12, 24)
        Me._lblATRVE_1.Name = "_lblATRVE_1"
        Me._lblATRVE_1.Size = New System.Drawing.Size(124, 17)
        Me._lblATRVE_1.Text = "Maximum lightens"

        Me.txtMaxLightens.Location = New System.Drawing.Point(140, 21)
        Me.txtMaxLightens.Name = "txtMaxLightens"
        Me.txtMaxLightens.Size = New System.Drawing.Size(50, 20)

        Me._Label1_0.Location = New System.Drawing.Point(12, 52)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.Size = New System.Drawing.Size(40, 17)
        Me._Label1_0.Text = "Note:"

        Me.lblLightenNote.Location = New System.Drawing.Point(56, 52)
        Me.lblLightenNote.Name = "lblLightenNote"
        Me.lblLightenNote.Size = New System.Drawing.Size(390, 30)

        Me.Frame12.Controls.Add(Me._cbLighten_0)
        Me.Frame12.Controls.Add(Me._cbLighten_1)
        Me.Frame12.Controls.Add(Me._cbLighten_2)
        Me.Frame12.Location = New System.Drawing.Point(8, 106)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Size = New System.Drawing.Size(457, 48)
        Me.Frame12.TabIndex = 1
        Me.Frame12.Visible = False

        Me._cbLighten_0.Location = New System.Drawing.Point(12, 18)
        Me._cbLighten_0.Name = "_cbLighten_0"
        Me._cbLighten_0.Size = New System.Drawing.Size(130, 20)

        Me._cbLighten_1.Location = New System.Drawing.Point(150, 18)
        Me._cbLighten_1.Name = "_cbLighten_1"
        Me._cbLighten_1.Size = New System.Drawing.Size(130, 20)
        Me._cbLighten_1.TabIndex = 1

        Me._cbLighten_2.Location = New System.Drawing.Point(290, 18)
        Me._cbLighten_2.Name = "_cbLighten_2"
        Me._cbLighten_2.Size = New System.Drawing.Size(130, 20)
        Me._cbLighten_2.TabIndex = 2

        Me.cmdDefaultLightens.Location = New System.Drawing.Point(390, 320)
        Me.cmdDefaultLightens.Name = "cmdDefaultLightens"
        Me.cmdDefaultLightens.Size = New System.Drawing.Size(75, 25)
        Me.cmdDefaultLightens.TabIndex = 2
        Me.cmdDefaultLightens.Text = "&Defaults"
        '
        'pnEnvironment
        '
        Me.pnEnvironment.Controls.Add(Me.Frame19)
        Me.pnEnvironment.Location = New System.Drawing.Point(196, 25)
        Me.pnEnvironment.Name = "pnEnvironment"
        Me.pnEnvironment.Size = New System.Drawing.Size(473, 353)
        Me.pnEnvironment.TabIndex = 7
        Me.pnEnvironment.Visible = False

        Me.Frame19.Controls.Add(Me._Label1_16)
        Me.Frame19.Controls.Add(Me.txtDefaultMVR)
        Me.Frame19.Controls.Add(Me._lblPerc_0)
        Me.Frame19.Controls.Add(Me.lblDefaultMargin)
        Me.Frame19.Controls.Add(Me._Label1_17)
        Me.Frame19.Controls.Add(Me.txtMVRSource)
        Me.Frame19.Controls.Add(Me.pbBrowse0)
        Me.Frame19.Controls.Add(Me._Label2_13)
        Me.Frame19.Location = New System.Drawing.Point(8, 8)
        Me.Frame19.Name = "Frame19"
        Me.Frame19.Size = New System.Drawing.Size(457, 100)
        Me.Frame19.Text = "MVR"

        Me._Label1_16.Location = New System.Drawing.Point(12, 24)
        Me._Label1_16.Name = "_Label1_16"
        Me._Label1_16.Size = New System.Drawing.Size(104, 17)
        Me._Label1_16.Text = "Default MVR"

        Me.txtDefaultMVR.Location = New System.Drawing.Point(120, 21)
        Me.txtDefaultMVR.Name = "txtDefaultMVR"
        Me.txtDefaultMVR.Size = New System.Drawing.Size(60, 20)

        Me._lblPerc_0.Location = New System.Drawing.Point(184, 24)
        Me._lblPerc_0.Name = "_lblPerc_0"
        Me._lblPerc_0.Size = New System.Drawing.Size(20, 17)
        Me._lblPerc_0.Text = "%"

        Me.lblDefaultMargin.Location = New System.Drawing.Point(210, 24)
        Me.lblDefaultMargin.Name = "lblDefaultMargin"
        Me.lblDefaultMargin.Size = New System.Drawing.Size(100, 17)
        Me.lblDefaultMargin.Visible = False

        Me._Label1_17.Location = New System.Drawing.Point(12, 52)
        Me._Label1_17.Name = "_Label1_17"
        Me._Label1_17.Size = New System.Drawing.Size(104, 17)
        Me._Label1_17.Text = "MVR source file"

        Me.txtMVRSource.Location = New System.Drawing.Point(120, 49)
        Me.txtMVRSource.Name = "txtMVRSource"
        Me.txtMVRSource.Size = New System.Drawing.Size(300, 20)
        Me.txtMVRSource.TabIndex = 1

        Me.pbBrowse0.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pbBrowse0.Location = New System.Drawing.Point(424, 49)
        Me.pbBrowse0.Name = "pbBrowse0"
        Me.pbBrowse0.Size = New System.Drawing.Size(20, 20)
        Me.pbBrowse0.TabIndex = 2

        Me._Label2_13.Location = New System.Drawing.Point(120, 74)
        Me._Label2_13.Name = "_Label2_13"
        Me._Label2_13.Size = New System.Drawing.Size(300, 17)
        Me._Label2_13.Text = "Optional: a .csv file of MVRs"
        '
        'pnMarketRisk
        '
        Me.pnMarketRisk.Controls.Add(Me.Frame18)
        Me.pnMarketRisk.Controls.Add(Me.Frame17)
        Me.pnMarketRisk.Controls.Add(Me.cmdDefaultMR)
        Me.pnMarketRisk.Location = New System.Drawing.Point(196, 25)
        Me.pnMarketRisk.Name = "pnMarketRisk"
        Me.pnMarketRisk.Size = New System.Drawing.Size(473, 353)
        Me.pnMarketRisk.TabIndex = 8
        Me.pnMarketRisk.Visible = False

        Me.Frame18.Controls.Add(Me.chkForceLev1)
        Me.Frame18.Controls.Add(Me.chkForceMVR100)
        Me.Frame18.Controls.Add(Me.chkMRHLtnNow)
        Me.Frame18.Controls.Add(Me.lblUPAR_Threshold)
        Me.Frame18.Controls.Add(Me.txtUPAR_Threshold)
        Me.Frame18.Controls.Add(Me.lblOTPTPer)
        Me.Frame18.Controls.Add(Me._Label1_26)
        Me.Frame18.Controls.Add(Me._Label1_27)
        Me.Frame18.Location = New System.Drawing.Point(8, 8)
        Me.Frame18.Name = "Frame18"
        Me.Frame18.Size = New System.Drawing.Size(457, 118)
        Me.Frame18.Text = "High market risk"

        Me.chkForceLev1.Location = New System.Drawing.Point(12, 20)
        Me.chkForceLev1.Name = "chkForceLev1"
        Me.chkForceLev1.Size = New System.Drawing.Size(300, 20)
        Me.chkForceLev1.Text = "Force leverage to 1"

        Me.chkForceMVR100.Location = New System.Drawing.Point(12, 42)
        Me.chkForceMVR100.Name = "chkForceMVR100"
        Me.chkForceMVR100.Size = New System.Drawing.Size(300, 20)
        Me.chkForceMVR100.TabIndex = 1
        Me.chkForceMVR100.Text = "Force MVR to 100%"

        Me.chkMRHLtnNow.Location = New System.Drawing.Point(12, 64)
        Me.chkMRHLtnNow.Name = "chkMRHLtnNow"
        Me.chkMRHLtnNow.Size = New System.Drawing.Size(300, 20)
        Me.chkMRHLtnNow.TabIndex = 2
        Me.chkMRHLtnNow.Text = "Lighten now"

        Me.lblUPAR_Threshold.Enabled = False
        Me.lblUPAR_Threshold.Location = New System.Drawing.Point(30, 90)
        Me.lblUPAR_Threshold.Name = "lblUPAR_Threshold"
        Me.lblUPAR_Threshold.Size = New System.Drawing.Size(110, 17)
        Me.lblUPAR_Threshold.Text = "UPAR threshold"

        Me.txtUPAR_Threshold.Enabled = False
        Me.txtUPAR_Threshold.Location = New System.Drawing.Point(144, 87)
        Me.txtUPAR_Threshold.Name = "txtUPAR_Threshold"
        Me.txtUPAR_Threshold.Size = New System.Drawing.Size(60, 20)
        Me.txtUPAR_Threshold.TabIndex = 3

        Me.lblOTPTPer.Enabled = False
        Me.lblOTPTPer.Location = New System.Drawing.Point(208, 90)
        Me.lblOTPTPer.Name = "lblOTPTPer"
        Me.lblOTPTPer.Size = New System.Drawing.Size(20, 17)
        Me.lblOTPTPer.Text = "%"

        Me._Label1_26.Location = New System.Drawing.Point(240, 90)
        Me._Label1_26.Name = "_Label1_26"
        Me._Label1_26.Size = New System.Drawing.Size(100, 17)
        Me._Label1_26.Visible = False

        Me._Label1_27.Location = New System.Drawing.Point(340, 90)
        Me._Label1_27.Name = "_Label1_27"
        Me._Label1_27.Size = New System.Drawing.Size(100, 17)
        Me._Label1_27.Visible = False

        Me.Frame17.Controls.Add(Me.chkMRLPyrNow)
        Me.Frame17.Controls.Add(Me._Label1_28)
        Me.Frame17.Controls.Add(Me._Label1_29)
        Me.Frame17.Location = New System.Drawing.Point(8, 134)
        Me.Frame17.Name = "Frame17"
        Me.Frame17.Size = New System.Drawing.Size(457, 48)
        Me.Frame17.TabIndex = 1
        Me.Frame17.Text = "Low market risk"

        Me.chkMRLPyrNow.Location = New System.Drawing.Point(12, 18)
        Me.chkMRLPyrNow.Name = "chkMRLPyrNow"
        Me.chkMRLPyrNow.Size = New System.Drawing.Size(300, 20)
        Me.chkMRLPyrNow.Text = "Pyramid now"

        Me._Label1_28.Location = New System.Drawing.Point(240, 21)
        Me._Label1_28.Name = "_Label1_28"
        Me._Label1_28.Size = New System.Drawing.Size(100, 17)
        Me._Label1_28.Visible = False

        Me._Label1_29.Location = New System.Drawing.Point(340, 21)
        Me._Label1_29.Name = "_Label1_29"
        Me._Label1_29.Size = New System.Drawing.Size(100, 17)
        Me._Label1_29.Visible = False

        Me.cmdDefaultMR.Location = New System.Drawing.Point(390, 320)
        Me.cmdDefaultMR.Name = "cmdDefaultMR"
        Me.cmdDefaultMR.Size = New System.Drawing.Size(75, 25)
        Me.cmdDefaultMR.TabIndex = 2
        Me.cmdDefaultMR.Text = "&Defaults"
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'pnAllocation
        '
        Me.pnAllocation.Controls.Add(Me.Frame3)
        Me.pnAllocation.Location = New System.Drawing.Point(196, 25)
        Me.pnAllocation.Name = "pnAllocation"
        Me.pnAllocation.Size = New System.Drawing.Size(473, 353)
        Me.pnAllocation.TabIndex = 9
        Me.pnAllocation.Visible = False

        Me.Frame3.Controls.Add(Me._Label1_2)
        Me.Frame3.Controls.Add(Me._Label1_3)
        Me.Frame3.Controls.Add(Me._Label1_4)
        Me.Frame3.Controls.Add(Me._Label1_5)
        Me.Frame3.Controls.Add(Me._Label1_6)
        Me.Frame3.Controls.Add(Me.txtPositionCount0)
        Me.Frame3.Controls.Add(Me.txtPositionCount1)
        Me.Frame3.Controls.Add(Me.txtPositionCount2)
        Me.Frame3.Controls.Add(Me.lblTotalEntries)
        Me.Frame3.Controls.Add(Me._Label1_7)
        Me.Frame3.Controls.Add(Me.txtPercentage0)
        Me.Frame3.Controls.Add(Me.txtPercentage1)
        Me.Frame3.Controls.Add(Me.txtPercentage2)
        Me.Frame3.Controls.Add(Me.lblTotalPercent)
        Me.Frame3.Controls.Add(Me._Label1_8)
        Me.Frame3.Controls.Add(Me.lblCARLow)
        Me.Frame3.Controls.Add(Me.lblCARMed)
        Me.Frame3.Controls.Add(Me.lblCARHigh)
        Me.Frame3.Controls.Add(Me._Label1_14)
        Me.Frame3.Controls.Add(Me.txtRiskDistribution0)
        Me.Frame3.Controls.Add(Me.txtRiskDistribution1)
        Me.Frame3.Controls.Add(Me.txtRiskDistribution2)
        Me.Frame3.Controls.Add(Me.lblRiskDistTotal)
        Me.Frame3.Controls.Add(Me._Label1_15)
        Me.Frame3.Controls.Add(Me.lblLeverage0)
        Me.Frame3.Controls.Add(Me.lblLeverage1)
        Me.Frame3.Controls.Add(Me.lblLeverage2)
        Me.Frame3.Controls.Add(Me.txtLeverage)
        Me.Frame3.Controls.Add(Me._Label1_20)
        Me.Frame3.Controls.Add(Me.lblRiskPer0)
        Me.Frame3.Controls.Add(Me.lblRiskPer1)
        Me.Frame3.Controls.Add(Me.lblRiskPer2)
        Me.Frame3.Controls.Add(Me.lblRiskPerTotal)
        Me.Frame3.Controls.Add(Me._Label1_21)
        Me.Frame3.Controls.Add(Me.txtAvgMVR0)
        Me.Frame3.Controls.Add(Me.txtAvgMVR1)
        Me.Frame3.Controls.Add(Me.txtAvgMVR2)
        Me.Frame3.Controls.Add(Me._Label1_22)
        Me.Frame3.Controls.Add(Me.lblMarginReq0)
        Me.Frame3.Controls.Add(Me.lblMarginReq1)
        Me.Frame3.Controls.Add(Me.lblMarginReq2)
        Me.Frame3.Controls.Add(Me.lblMarginReqTotal)
        Me.Frame3.Location = New System.Drawing.Point(8, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(457, 321)
        Me.Frame3.Text = "Capital allocation"

        Me._Label1_2.Location = New System.Drawing.Point(150, 20)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.Size = New System.Drawing.Size(65, 17)
        Me._Label1_2.Text = "Low"

        Me._Label1_3.Location = New System.Drawing.Point(225, 20)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.Size = New System.Drawing.Size(65, 17)
        Me._Label1_3.Text = "Medium"

        Me._Label1_4.Location = New System.Drawing.Point(300, 20)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.Size = New System.Drawing.Size(65, 17)
        Me._Label1_4.Text = "High"

        Me._Label1_5.Location = New System.Drawing.Point(375, 20)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.Size = New System.Drawing.Size(65, 17)
        Me._Label1_5.Text = "Total"

        Me._Label1_6.Location = New System.Drawing.Point(12, 43)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.Size = New System.Drawing.Size(134, 17)
        Me._Label1_6.Text = "Open trades"

        Me.txtPositionCount0.Location = New System.Drawing.Point(150, 40)
        Me.txtPositionCount0.Name = "txtPositionCount0"
        Me.txtPositionCount0.Size = New System.Drawing.Size(65, 20)

        Me.txtPositionCount1.Location = New System.Drawing.Point(225, 40)
        Me.txtPositionCount1.Name = "txtPositionCount1"
        Me.txtPositionCount1.Size = New System.Drawing.Size(65, 20)
        Me.txtPositionCount1.TabIndex = 1

        Me.txtPositionCount2.Location = New System.Drawing.Point(300, 40)
        Me.txtPositionCount2.Name = "txtPositionCount2"
        Me.txtPositionCount2.Size = New System.Drawing.Size(65, 20)
        Me.txtPositionCount2.TabIndex = 2

        Me.lblTotalEntries.Location = New System.Drawing.Point(375, 43)
        Me.lblTotalEntries.Name = "lblTotalEntries"
        Me.lblTotalEntries.Size = New System.Drawing.Size(65, 17)

        Me._Label1_7.Location = New System.Drawing.Point(12, 67)
        Me._Label1_7.Name = "_Label1_7"
        Me._Label1_7.Size = New System.Drawing.Size(134, 17)
        Me._Label1_7.Text = "Portfolio %"

        Me.txtPercentage0.Location = New System.Drawing.Point(150, 64)
        Me.txtPercentage0.Name = "txtPercentage0"
        Me.txtPercentage0.Size = New System.Drawing.Size(65, 20)
        Me.txtPercentage0.TabIndex = 3

        Me.txtPercentage1.Location = New System.Drawing.Point(225, 64)
        Me.txtPercentage1.Name = "txtPercentage1"
        Me.txtPercentage1.Size = New System.Drawing.Size(65, 20)
        Me.txtPercentage1.TabIndex = 4

        Me.txtPercentage2.Location = New System.Drawing.Point(300, 64)
        Me.txtPercentage2.Name = "txtPercentage2"
        Me.txtPercentage2.Size = New System.Drawing.Size(65, 20)
        Me.txtPercentage2.TabIndex = 5

        Me.lblTotalPercent.Location = New System.Drawing.Point(375, 67)
        Me.lblTotalPercent.Name = "lblTotalPercent"
        Me.lblTotalPercent.Size = New System.Drawing.Size(65, 17)

        Me._Label1_8.Location = New System.Drawing.Point(12, 91)
        Me._Label1_8.Name = "_Label1_8"
        Me._Label1_8.Size = New System.Drawing.Size(134, 17)
        Me._Label1_8.Text = "% per trade"

        Me.lblCARLow.Location = New System.Drawing.Point(150, 91)
        Me.lblCARLow.Name = "lblCARLow"
        Me.lblCARLow.Size = New System.Drawing.Size(65, 17)

        Me.lblCARMed.Location = New System.Drawing.Point(225, 91)
        Me.lblCARMed.Name = "lblCARMed"
        Me.lblCARMed.Size = New System.Drawing.Size(65, 17)

        Me.lblCARHigh.Location = New System.Drawing.Point(300, 91)
        Me.lblCARHigh.Name = "lblCARHigh"
        Me.lblCARHigh.Size = New System.Drawing.Size(65, 17)

        Me._Label1_14.Location = New System.Drawing.Point(12, 143)
        Me._Label1_14.Name = "_Label1_14"
        Me._Label1_14.Size = New System.Drawing.Size(134, 17)
        Me._Label1_14.Text = "Risk distribution %"

        Me.txtRiskDistribution0.Location = New System.Drawing.Point(150, 140)
        Me.txtRiskDistribution0.Name = "txtRiskDistribution0"
        Me.txtRiskDistribution0.Size = New System.Drawing.Size(65, 20)
        Me.txtRiskDistribution0.TabIndex = 6

        Me.txtRiskDistribution1.Location = New System.Drawing.Point(225, 140)
        Me.txtRiskDistribution1.Name = "txtRiskDistribution1"
        Me.txtRiskDistribution1.Size = New System.Drawing.Size(65, 20)
        Me.txtRiskDistribution1.TabIndex = 7

        Me.txtRiskDistribution2.Location = New System.Drawing.Point(300, 140)
        Me.txtRiskDistribution2.Name = "txtRiskDistribution2"
        Me.txtRiskDistribution2.Size = New System.Drawing.Size(65, 20)
        Me.txtRiskDistribution2.TabIndex = 8

        Me.lblRiskDistTotal.Location = New System.Drawing.Point(375, 143)
        Me.lblRiskDistTotal.Name = "lblRiskDistTotal"
        Me.lblRiskDistTotal.Size = New System.Drawing.Size(65, 17)

        Me._Label1_15.Location = New System.Drawing.Point(12, 169)
        Me._Label1_15.Name = "_Label1_15"
        Me._Label1_15.Size = New System.Drawing.Size(134, 17)
        Me._Label1_15.Text = "Leverage"

        Me.lblLeverage0.Location = New System.Drawing.Point(150, 169)
        Me.lblLeverage0.Name = "lblLeverage0"
        Me.lblLeverage0.Size = New System.Drawing.Size(65, 17)

        Me.lblLeverage1.Location = New System.Drawing.Point(225, 169)
        Me.lblLeverage1.Name = "lblLeverage1"
        Me.lblLeverage1.Size = New System.Drawing.Size(65, 17)

        Me.lblLeverage2.Location = New System.Drawing.Point(300, 169)
        Me.lblLeverage2.Name = "lblLeverage2"
        Me.lblLeverage2.Size = New System.Drawing.Size(65, 17)

        Me.txtLeverage.Location = New System.Drawing.Point(375, 166)
        Me.txtLeverage.Name = "txtLeverage"
        Me.txtLeverage.Size = New System.Drawing.Size(65, 20)
        Me.txtLeverage.TabIndex = 9

        Me._Label1_20.Location = New System.Drawing.Point(12, 195)
        Me._Label1_20.Name = "_Label1_20"
        Me._Label1_20.Size = New System.Drawing.Size(134, 17)
        Me._Label1_20.Text = "Risk %"

        Me.lblRiskPer0.Location = New System.Drawing.Point(150, 195)
        Me.lblRiskPer0.Name = "lblRiskPer0"
        Me.lblRiskPer0.Size = New System.Drawing.Size(65, 17)

        Me.lblRiskPer1.Location = New System.Drawing.Point(225, 195)
        Me.lblRiskPer1.Name = "lblRiskPer1"
        Me.lblRiskPer1.Size = New System.Drawing.Size(65, 17)

        Me.lblRiskPer2.Location = New System.Drawing.Point(300, 195)
        Me.lblRiskPer2.Name = "lblRiskPer2"
        Me.lblRiskPer2.Size = New System.Drawing.Size(65, 17)

        Me.lblRiskPerTotal.Location = New System.Drawing.Point(375, 195)
        Me.lblRiskPerTotal.Name = "lblRiskPerTotal"
        Me.lblRiskPerTotal.Size = New System.Drawing.Size(65, 17)

        Me._Label1_21.Location = New System.Drawing.Point(12, 221)
        Me._Label1_21.Name = "_Label1_21"
        Me._Label1_21.Size = New System.Drawing.Size(134, 17)
        Me._Label1_21.Text = "Average MVR %"

        Me.txtAvgMVR0.Location = New System.Drawing.Point(150, 218)
        Me.txtAvgMVR0.Name = "txtAvgMVR0"
        Me.txtAvgMVR0.Size = New System.Drawing.Size(65, 20)
        Me.txtAvgMVR0.TabIndex = 10

        Me.txtAvgMVR1.Location = New System.Drawing.Point(225, 218)
        Me.txtAvgMVR1.Name = "txtAvgMVR1"
        Me.txtAvgMVR1.Size = New System.Drawing.Size(65, 20)
        Me.txtAvgMVR1.TabIndex = 11

        Me.txtAvgMVR2.Location = New System.Drawing.Point(300, 218)
        Me.txtAvgMVR2.Name = "txtAvgMVR2"
        Me.txtAvgMVR2.Size = New System.Drawing.Size(65, 20)
        Me.txtAvgMVR2.TabIndex = 12

        Me._Label1_22.Location = New System.Drawing.Point(12, 247)
        Me._Label1_22.Name = "_Label1_22"
        Me._Label1_22.Size = New System.Drawing.Size(134, 17)
        Me._Label1_22.Text = "Margin required %"

        Me.lblMarginReq0.Location = New System.Drawing.Point(150, 247)
        Me.lblMarginReq0.Name = "lblMarginReq0"
        Me.lblMarginReq0.Size = New System.Drawing.Size(65, 17)

        Me.lblMarginReq1.Location = New System.Drawing.Point(225, 247)
        Me.lblMarginReq1.Name = "lblMarginReq1"
        Me.lblMarginReq1.Size = New System.Drawing.Size(65, 17)

        Me.lblMarginReq2.Location = New System.Drawing.Point(300, 247)
        Me.lblMarginReq2.Name = "lblMarginReq2"
        Me.lblMarginReq2.Size = New System.Drawing.Size(65, 17)

        Me.lblMarginReqTotal.Location = New System.Drawing.Point(375, 247)
        Me.lblMarginReqTotal.Name = "lblMarginReqTotal"
        Me.lblMarginReqTotal.Size = New System.Drawing.Size(65, 17)
        '
        'pnl_Pct_Risk
        '
        Me.pnl_Pct_Risk.Controls.Add(Me.GroupBox1)
        Me.pnl_Pct_Risk.Controls.Add(Me.grpboxPortfolioLeverage)
        Me.pnl_Pct_Risk.Location = New System.Drawing.Point(196, 25)
        Me.pnl_Pct_Risk.Name = "pnl_Pct_Risk"
        Me.pnl_Pct_Risk.Size = New System.Drawing.Size(473, 353)
        Me.pnl_Pct_Risk.TabIndex = 10
        Me.pnl_Pct_Risk.Visible = False

        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txb_Pct_Risk)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(457, 52)
        Me.GroupBox1.Text = "Risk per trade"

        Me.Label2.Location = New System.Drawing.Point(12, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 17)
        Me.Label2.Text = "Risk per trade %"

        Me.txb_Pct_Risk.Location = New System.Drawing.Point(156, 19)
        Me.txb_Pct_Risk.Name = "txb_Pct_Risk"
        Me.txb_Pct_Risk.Size = New System.Drawing.Size(60, 20)

        Me.grpboxPortfolioLeverage.Controls.Add(Me.Label30)
        Me.grpboxPortfolioLeverage.Controls.Add(Me.txtPortfolioLeverage)
        Me.grpboxPortfolioLeverage.Location = New System.Drawing.Point(8, 66)
        Me.grpboxPortfolioLeverage.Name = "grpboxPortfolioLeverage"
        Me.grpboxPortfolioLeverage.Size = New System.Drawing.Size(457, 52)
        Me.grpboxPortfolioLeverage.TabIndex = 1
        Me.grpboxPortfolioLeverage.Text = "Portfolio leverage"
        Me.grpboxPortfolioLeverage.Visible = False

        Me.Label30.Location = New System.Drawing.Point(12, 22)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(140, 17)
        Me.Label30.Text = "Leverage"

        Me.txtPortfolioLeverage.Location = New System.Drawing.Point(156, 19)
        Me.txtPortfolioLeverage.Name = "txtPortfolioLeverage"
        Me.txtPortfolioLeverage.Size = New System.Drawing.Size(60, 20)
        '
        'pnCategories
        '
        Me.pnCategories.Controls.Add(Me.fmCap1)
        Me.pnCategories.Controls.Add(Me.cmdDefaultCat)
        Me.pnCategories.Location = New System.Drawing.Point(196, 25)
        Me.pnCategories.Name = "pnCategories"
        Me.pnCategories.Size = New System.Drawing.Size(473, 353)
        Me.pnCategories.TabIndex = 11
        Me.pnCategories.Visible = False

        Me.fmCap1.Controls.Add(Me.Label31)
        Me.fmCap1.Controls.Add(Me.Label7)
        Me.fmCap1.Controls.Add(Me.lblDollar0)
        Me.fmCap1.Controls.Add(Me.lblCat1)
        Me.fmCap1.Controls.Add(Me.Label13)
        Me.fmCap1.Controls.Add(Me._Label1_9)
        Me.fmCap1.Controls.Add(Me.lblDollar1)
        Me.fmCap1.Controls.Add(Me.txtCat2Low)
        Me.fmCap1.Controls.Add(Me.Label12)
        Me.fmCap1.Controls.Add(Me.lblDollar2)
        Me.fmCap1.Controls.Add(Me.txtCat2High)
        Me.fmCap1.Controls.Add(Me._Label2_3)
        Me.fmCap1.Controls.Add(Me.lblDollar3)
        Me.fmCap1.Controls.Add(Me.lblCat3)
        Me.fmCap1.Controls.Add(Me._Label2_5)
        Me.fmCap1.Controls.Add(Me.lblDollar4)
        Me.fmCap1.Controls.Add(Me.lblCat2)
        Me.fmCap1.Controls.Add(Me.Label15)
        Me.fmCap1.Controls.Add(Me.Label29)
        Me.fmCap1.Controls.Add(Me.lblDollar5)
        Me.fmCap1.Controls.Add(Me.txtNoTradeLimit)
        Me.fmCap1.Controls.Add(Me.Label17)
        Me.fmCap1.Controls.Add(Me.Label18)
        Me.fmCap1.Location = New System.Drawing.Point(8, 8)
        Me.fmCap1.Name = "fmCap1"
        Me.fmCap1.Size = New System.Drawing.Size(457, 150)
        Me.fmCap1.Text = "Market capitalisation"

        Me.Label31.Location = New System.Drawing.Point(12, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(430, 17)
        Me.Label31.Text = "Category limits in millions"

        Me.Label7.Location = New System.Drawing.Point(12, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 17)
        Me.Label7.Text = "Category 1"

        Me.lblDollar0.Location = New System.Drawing.Point(120, 47)
        Me.lblDollar0.Name = "lblDollar0"
        Me.lblDollar0.Size = New System.Drawing.Size(16, 17)

        Me.lblCat1.Location = New System.Drawing.Point(136, 47)
        Me.lblCat1.Name = "lblCat1"
        Me.lblCat1.Size = New System.Drawing.Size(70, 17)

        Me.Label13.Location = New System.Drawing.Point(210, 47)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 17)
        Me.Label13.Text = "and above"

        Me._Label1_9.Location = New System.Drawing.Point(12, 73)
        Me._Label1_9.Name = "_Label1_9"
        Me._Label1_9.Size = New System.Drawing.Size(100, 17)
        Me._Label1_9.Text = "Category 2"

        Me.lblDollar1.Location = New System.Drawing.Point(120, 73)
        Me.lblDollar1.Name = "lblDollar1"
        Me.lblDollar1.Size = New System.Drawing.Size(16, 17)

        Me.txtCat2Low.Location = New System.Drawing.Point(136, 70)
        Me.txtCat2Low.Name = "txtCat2Low"
        Me.txtCat2Low.Size = New System.Drawing.Size(70, 20)

        Me.Label12.Location = New System.Drawing.Point(210, 73)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 17)
        Me.Label12.Text = "to"

        Me.lblDollar2.Location = New System.Drawing.Point(256, 73)
        Me.lblDollar2.Name = "lblDollar2"
        Me.lblDollar2.Size = New System.Drawing.Size(16, 17)

        Me.txtCat2High.Location = New System.Drawing.Point(272, 70)
        Me.txtCat2High.Name = "txtCat2High"
        Me.txtCat2High.Size = New System.Drawing.Size(70, 20)
        Me.txtCat2High.TabIndex = 1

        Me._Label2_3.Location = New System.Drawing.Point(12, 99)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.Size = New System.Drawing.Size(100, 17)
        Me._Label2_3.Text = "Category 3"

        Me.lblDollar3.Location = New System.Drawing.Point(120, 99)
        Me.lblDollar3.Name = "lblDollar3"
        Me.lblDollar3.Size = New System.Drawing.Size(16, 17)

        Me.lblCat3.Location = New System.Drawing.Point(136, 99)
        Me.lblCat3.Name = "lblCat3"
        Me.lblCat3.Size = New System.Drawing.Size(70, 17)

        Me._Label2_5.Location = New System.Drawing.Point(210, 99)
        Me._Label2_5.Name = "_Label2_5"
        Me._Label2_5.Size = New System.Drawing.Size(44, 17)
        Me._Label2_5.Text = "to"

        Me.lblDollar4.Location = New System.Drawing.Point(256, 99)
        Me.lblDollar4.Name = "lblDollar4"
        Me.lblDollar4.Size = New System.Drawing.Size(16, 17)

        Me.lblCat2.Location = New System.Drawing.Point(272, 99)
        Me.lblCat2.Name = "lblCat2"
        Me.lblCat2.Size = New System.Drawing.Size(70, 17)

        Me.Label15.Location = New System.Drawing.Point(12, 125)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 17)
        Me.Label15.Text = "No trade"

        Me.Label29.Location = New System.Drawing.Point(210, 125)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(44, 17)
        Me.Label29.Text = "below"

        Me.lblDollar5.Location = New System.Drawing.Point(256, 125)
        Me.lblDollar5.Name = "lblDollar5"
        Me.lblDollar5.Size = New System.Drawing.Size(16, 17)

        Me.txtNoTradeLimit.Location = New System.Drawing.Point(272, 122)
        Me.txtNoTradeLimit.Name = "txtNoTradeLimit"
        Me.txtNoTradeLimit.Size = New System.Drawing.Size(70, 20)
        Me.txtNoTradeLimit.TabIndex = 2

        Me.Label17.Location = New System.Drawing.Point(350, 73)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 17)
        Me.Label17.Visible = False

        Me.Label18.Location = New System.Drawing.Point(350, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 17)
        Me.Label18.Visible = False

        Me.cmdDefaultCat.Location = New System.Drawing.Point(390, 320)
        Me.cmdDefaultCat.Name = "cmdDefaultCat"
        Me.cmdDefaultCat.Size = New System.Drawing.Size(75, 25)
        Me.cmdDefaultCat.TabIndex = 1
        Me.cmdDefaultCat.Text = "&Defaults"
        '
        'pnPositionSizing
        '
        Me.pnPositionSizing.Controls.Add(Me.Frame6)
        Me.pnPositionSizing.Controls.Add(Me.GroupBox2)
        Me.pnPositionSizing.Controls.Add(Me.cmdDefaultPosSize)
        Me.pnPositionSizing.Location = New System.Drawing.Point(196, 25)
        Me.pnPositionSizing.Name = "pnPositionSizing"
        Me.pnPositionSizing.Size = New System.Drawing.Size(473, 353)
        Me.pnPositionSizing.TabIndex = 12
        Me.pnPositionSizing.Visible = False

        Me.Frame6.Controls.Add(Me.Label6)
        Me.Frame6.Controls.Add(Me.txtMaxPosSize)
        Me.Frame6.Controls.Add(Me.Label11)
        Me.Frame6.Location = New System.Drawing.Point(8, 8)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(457, 52)
        Me.Frame6.Text = "Position size"

        Me.Label6.Location = New System.Drawing.Point(12, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 17)
        Me.Label6.Text = "Maximum position size"

        Me.txtMaxPosSize.Location = New System.Drawing.Point(156, 19)
        Me.txtMaxPosSize.Name = "txtMaxPosSize"
        Me.txtMaxPosSize.Size = New System.Drawing.Size(60, 20)

        Me.Label11.Location = New System.Drawing.Point(220, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(150, 17)
        Me.Label11.Text = "% of the portfolio"

        Me.GroupBox2.Controls.Add(Me.PanelComponent1)
        Me.GroupBox2.Controls.Add(Me.PanelComponent3)
        Me.GroupBox2.Controls.Add(Me.PanelComponent2)
        Me.GroupBox2.Controls.Add(Me.PanelComponent4)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(457, 120)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.Text = "Risk reduction"

        Me.PanelComponent1.Controls.Add(Me.Label25)
        Me.PanelComponent1.Controls.Add(Me.OrientedTextLabel1)
        Me.PanelComponent1.Controls.Add(Me.OrientedTextLabel2)
        Me.PanelComponent1.Controls.Add(Me.OrientedTextLabel3)
        Me.PanelComponent1.Controls.Add(Me.OrientedTextLabel4)
        Me.PanelComponent1.Controls.Add(Me.OrientedTextLabel5)
        Me.PanelComponent1.Controls.Add(Me.OrientedTextLabel6)
        Me.PanelComponent1.Controls.Add(Me.OrientedTextLabel7)
        Me.PanelComponent1.Location = New System.Drawing.Point(8, 18)
        Me.PanelComponent1.Name = "PanelComponent1"
        Me.PanelComponent1.Size = New System.Drawing.Size(441, 20)

        Me.Label25.Location = New System.Drawing.Point(4, 2)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(150, 17)
        Me.Label25.Text = "When risk is high"

        Me.OrientedTextLabel1.Location = New System.Drawing.Point(160, 2)
        Me.OrientedTextLabel1.Name = "OrientedTextLabel1"
        Me.OrientedTextLabel1.Size = New System.Drawing.Size(180, 17)
        Me.OrientedTextLabel1.Text = "Position size"

        Me.OrientedTextLabel2.Location = New System.Drawing.Point(340, 2)
        Me.OrientedTextLabel2.Name = "OrientedTextLabel2"
        Me.OrientedTextLabel2.Size = New System.Drawing.Size(96, 17)
        Me.OrientedTextLabel2.Text = "Reduction %"

        Me.OrientedTextLabel3.Location = New System.Drawing.Point(4, 2)
        Me.OrientedTextLabel3.Name = "OrientedTextLabel3"
        Me.OrientedTextLabel3.Size = New System.Drawing.Size(10, 17)
        Me.OrientedTextLabel3.Visible = False

        Me.OrientedTextLabel4.Location = New System.Drawing.Point(4, 2)
        Me.OrientedTextLabel4.Name = "OrientedTextLabel4"
        Me.OrientedTextLabel4.Size = New System.Drawing.Size(10, 17)
        Me.OrientedTextLabel4.Visible = False

        Me.OrientedTextLabel5.Location = New System.Drawing.Point(4, 2)
        Me.OrientedTextLabel5.Name = "OrientedTextLabel5"
        Me.OrientedTextLabel5.Size = New System.Drawing.Size(10, 17)
        Me.OrientedTextLabel5.Visible = False

        Me.OrientedTextLabel6.Location = New System.Drawing.Point(4, 2)
        Me.OrientedTextLabel6.Name = "OrientedTextLabel6"
        Me.OrientedTextLabel6.Size = New System.Drawing.Size(10, 17)
        Me.OrientedTextLabel6.Visible = False

        Me.OrientedTextLabel7.Location = New System.Drawing.Point(4, 2)
        Me.OrientedTextLabel7.Name = "OrientedTextLabel7"
        Me.OrientedTextLabel7.Size = New System.Drawing.Size(10, 17)
        Me.OrientedTextLabel7.Visible = False

        Me.PanelComponent3.Controls.Add(Me.Label3)
        Me.PanelComponent3.Controls.Add(Me.rbSkipTradesHighMR)
        Me.PanelComponent3.Controls.Add(Me.rbMRReduciton)
        Me.PanelComponent3.Controls.Add(Me.txtRisk0)
        Me.PanelComponent3.Location = New System.Drawing.Point(8, 40)
        Me.PanelComponent3.Name = "PanelComponent3"
        Me.PanelComponent3.Size = New System.Drawing.Size(441, 24)
        Me.PanelComponent3.TabIndex = 1

        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 17)
        Me.Label3.Text = "Market risk"

        Me.rbSkipTradesHighMR.Location = New System.Drawing.Point(160, 2)
        Me.rbSkipTradesHighMR.Name = "rbSkipTradesHighMR"
        Me.rbSkipTradesHighMR.Size = New System.Drawing.Size(90, 20)
        Me.rbSkipTradesHighMR.Text = "Skip trades"

        Me.rbMRReduciton.Location = New System.Drawing.Point(250, 2)
        Me.rbMRReduciton.Name = "rbMRReduciton"
        Me.rbMRReduciton.Size = New System.Drawing.Size(90, 20)
        Me.rbMRReduciton.TabIndex = 1
        Me.rbMRReduciton.Text = "Reduce"

        Me.txtRisk0.Location = New System.Drawing.Point(340, 2)
        Me.txtRisk0.Name = "txtRisk0"
        Me.txtRisk0.Size = New System.Drawing.Size(60, 20)
        Me.txtRisk0.TabIndex = 2

        Me.PanelComponent2.Controls.Add(Me.Label4)
        Me.PanelComponent2.Controls.Add(Me.rbSkipTradesHighSR)
        Me.PanelComponent2.Controls.Add(Me.rbSRReduction)
        Me.PanelComponent2.Controls.Add(Me.txtRisk1)
        Me.PanelComponent2.Location = New System.Drawing.Point(8, 66)
        Me.PanelComponent2.Name = "PanelComponent2"
        Me.PanelComponent2.Size = New System.Drawing.Size(441, 24)
        Me.PanelComponent2.TabIndex = 2

        Me.Label4.Location = New System.Drawing.Point(4, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 17)
        Me.Label4.Text = "Sector risk"

        Me.rbSkipTradesHighSR.Location = New System.Drawing.Point(160, 2)
        Me.rbSkipTradesHighSR.Name = "rbSkipTradesHighSR"
        Me.rbSkipTradesHighSR.Size = New System.Drawing.Size(90, 20)
        Me.rbSkipTradesHighSR.Text = "Skip trades"

        Me.rbSRReduction.Location = New System.Drawing.Point(250, 2)
        Me.rbSRReduction.Name = "rbSRReduction"
        Me.rbSRReduction.Size = New System.Drawing.Size(90, 20)
        Me.rbSRReduction.TabIndex = 1
        Me.rbSRReduction.Text = "Reduce"

        Me.txtRisk1.Location = New System.Drawing.Point(340, 2)
        Me.txtRisk1.Name = "txtRisk1"
        Me.txtRisk1.Size = New System.Drawing.Size(60, 20)
        Me.txtRisk1.TabIndex = 2

        Me.PanelComponent4.Controls.Add(Me.Label5)
        Me.PanelComponent4.Controls.Add(Me.rbSkipTradesHighMRSR)
        Me.PanelComponent4.Controls.Add(Me.rbMRSRReduciton)
        Me.PanelComponent4.Controls.Add(Me.txtRisk2)
        Me.PanelComponent4.Location = New System.Drawing.Point(8, 92)
        Me.PanelComponent4.Name = "PanelComponent4"
        Me.PanelComponent4.Size = New System.Drawing.Size(441, 24)
        Me.PanelComponent4.TabIndex = 3

        Me.Label5.Location = New System.Drawing.Point(4, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 17)
        Me.Label5.Text = "Market and sector risk"

        Me.rbSkipTradesHighMRSR.Location = New System.Drawing.Point(160, 2)
        Me.rbSkipTradesHighMRSR.Name = "rbSkipTradesHighMRSR"
        Me.rbSkipTradesHighMRSR.Size = New System.Drawing.Size(90, 20)
        Me.rbSkipTradesHighMRSR.Text = "Skip trades"

        Me.rbMRSRReduciton.Location = New System.Drawing.Point(250, 2)
        Me.rbMRSRReduciton.Name = "rbMRSRReduciton"
        Me.rbMRSRReduciton.Size = New System.Drawing.Size(90, 20)
        Me.rbMRSRReduciton.TabIndex = 1
        Me.rbMRSRReduciton.Text = "Reduce"

        Me.txtRisk2.Location = New System.Drawing.Point(340, 2)
        Me.txtRisk2.Name = "txtRisk2"
        Me.txtRisk2.Size = New System.Drawing.Size(60, 20)
        Me.txtRisk2.TabIndex = 2

        Me.cmdDefaultPosSize.Location = New System.Drawing.Point(390, 320)
        Me.cmdDefaultPosSize.Name = "cmdDefaultPosSize"
        Me.cmdDefaultPosSize.Size = New System.Drawing.Size(75, 25)
        Me.cmdDefaultPosSize.TabIndex = 2
        Me.cmdDefaultPosSize.Text = "&Defaults"
        '
        'pnVolatility
        '
        Me.pnVolatility.Controls.Add(Me.fmCap2)
        Me.pnVolatility.Controls.Add(Me.gbx_atrve_range)
        Me.pnVolatility.Controls.Add(Me.grpboxLiquidity)
        Me.pnVolatility.Controls.Add(Me.GroupBox3)
        Me.pnVolatility.Controls.Add(Me.Picture2)
        Me.pnVolatility.Controls.Add(Me.cmdDefaultVol)
        Me.pnVolatility.Location = New System.Drawing.Point(196, 25)
        Me.pnVolatility.Name = "pnVolatility"
        Me.pnVolatility.Size = New System.Drawing.Size(473, 353)
        Me.pnVolatility.TabIndex = 13
        Me.pnVolatility.Visible = False

        Me.fmCap2.Controls.Add(Me._lblATRVE_10)
        Me.fmCap2.Controls.Add(Me.txtATRVEValue)
        Me.fmCap2.Location = New System.Drawing.Point(16, 16)
        Me.fmCap2.Name = "fmCap2"
        Me.fmCap2.Size = New System.Drawing.Size(441, 52)
        Me.fmCap2.Text = "Volatility"

        Me._lblATRVE_10.Location = New System.Drawing.Point(12, 24)
        Me._lblATRVE_10.Name = "_lblATRVE_10"
        Me._lblATRVE_10.Size = New System.Drawing.Size(104, 17)
        Me._lblATRVE_10.Text = "ATRVE value"

        Me.txtATRVEValue.Location = New System.Drawing.Point(120, 21)
        Me.txtATRVEValue.Name = "txtATRVEValue"
        Me.txtATRVEValue.Size = New System.Drawing.Size(60, 20)

        Me.gbx_atrve_range.Controls.Add(Me.lbl_atrveLow)
        Me.gbx_atrve_range.Controls.Add(Me.txb_atrve_low)
        Me.gbx_atrve_range.Controls.Add(Me.Label1)
        Me.gbx_atrve_range.Controls.Add(Me.txb_atrve_high)
        Me.gbx_atrve_range.Location = New System.Drawing.Point(16, 16)
        Me.gbx_atrve_range.Name = "gbx_atrve_range"
        Me.gbx_atrve_range.Size = New System.Drawing.Size(441, 76)
        Me.gbx_atrve_range.TabIndex = 1
        Me.gbx_atrve_range.Text = "ATRVE range"

        Me.lbl_atrveLow.Location = New System.Drawing.Point(12, 24)
        Me.lbl_atrveLow.Name = "lbl_atrveLow"
        Me.lbl_atrveLow.Size = New System.Drawing.Size(104, 17)
        Me.lbl_atrveLow.Text = "Minimum ATRVE"

        Me.txb_atrve_low.Location = New System.Drawing.Point(120, 21)
        Me.txb_atrve_low.Name = "txb_atrve_low"
        Me.txb_atrve_low.Size = New System.Drawing.Size(60, 20)

        Me.Label1.Location = New System.Drawing.Point(12, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 17)
        Me.Label1.Text = "Maximum ATRVE"

        Me.txb_atrve_high.Location = New System.Drawing.Point(120, 47)
        Me.txb_atrve_high.Name = "txb_atrve_high"
        Me.txb_atrve_high.Size = New System.Drawing.Size(60, 20)
        Me.txb_atrve_high.TabIndex = 1

        Me.grpboxLiquidity.Controls.Add(Me.Label19)
        Me.grpboxLiquidity.Controls.Add(Me.txtLiquidityMultiple)
        Me.grpboxLiquidity.Controls.Add(Me.Label22)
        Me.grpboxLiquidity.Location = New System.Drawing.Point(16, 108)
        Me.grpboxLiquidity.Name = "grpboxLiquidity"
        Me.grpboxLiquidity.Size = New System.Drawing.Size(441, 52)
        Me.grpboxLiquidity.TabIndex = 2
        Me.grpboxLiquidity.Text = "Liquidity"

        Me.Label19.Location = New System.Drawing.Point(12, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 17)
        Me.Label19.Text = "Liquidity multiple"

        Me.txtLiquidityMultiple.Location = New System.Drawing.Point(120, 21)
        Me.txtLiquidityMultiple.Name = "txtLiquidityMultiple"
        Me.txtLiquidityMultiple.Size = New System.Drawing.Size(60, 20)

        Me.Label22.Location = New System.Drawing.Point(184, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 17)
        Me.Label22.Text = "times"

        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtMaxOpenPositions)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 184)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(441, 52)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.Text = "Trade limits"

        Me.Label16.Location = New System.Drawing.Point(12, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(150, 17)
        Me.Label16.Text = "Maximum open positions"

        Me.txtMaxOpenPositions.Location = New System.Drawing.Point(166, 21)
        Me.txtMaxOpenPositions.Name = "txtMaxOpenPositions"
        Me.txtMaxOpenPositions.Size = New System.Drawing.Size(60, 20)

        Me.Picture2.Location = New System.Drawing.Point(16, 320)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(20, 20)
        Me.Picture2.TabIndex = 4
        Me.Picture2.Visible = False

        Me.cmdDefaultVol.Location = New System.Drawing.Point(390, 320)
        Me.cmdDefaultVol.Name = "cmdDefaultVol"
        Me.cmdDefaultVol.Size = New System.Drawing.Size(75, 25)
        Me.cmdDefaultVol.TabIndex = 5
        Me.cmdDefaultVol.Text = "&Defaults"
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        '
        'pnRiskTables
        '
        Me.pnRiskTables.Controls.Add(Me.TabControl1)
        Me.pnRiskTables.Controls.Add(Me.fmRisk)
        Me.pnRiskTables.Controls.Add(Me.cmdDefaultAll)
        Me.pnRiskTables.Controls.Add(Me.cmdExportRiskTable)
        Me.pnRiskTables.Location = New System.Drawing.Point(196, 25)
        Me.pnRiskTables.Name = "pnRiskTables"
        Me.pnRiskTables.Size = New System.Drawing.Size(473, 353)
        Me.pnRiskTables.TabIndex = 14
        Me.pnRiskTables.Visible = False

        Me.TabControl1.Controls.Add(Me.tabLowVol)
        Me.TabControl1.Controls.Add(Me.tabHighVol)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(310, 337)

        Me.tabLowVol.Controls.Add(Me.lvLowVolatility)
        Me.tabLowVol.Location = New System.Drawing.Point(4, 22)
        Me.tabLowVol.Name = "tabLowVol"
        Me.tabLowVol.Size = New System.Drawing.Size(302, 311)
        Me.tabLowVol.Text = "Low volatility"

        Me.lvLowVolatility.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvLowVolatility.FullRowSelect = True
        Me.lvLowVolatility.HideSelection = False
        Me.lvLowVolatility.MultiSelect = False
        Me.lvLowVolatility.Name = "lvLowVolatility"
        Me.lvLowVolatility.UseCompatibleStateImageBehavior = False
        Me.lvLowVolatility.View = System.Windows.Forms.View.Details

        Me.tabHighVol.Controls.Add(Me.lvHighVolatility)
        Me.tabHighVol.Location = New System.Drawing.Point(4, 22)
        Me.tabHighVol.Name = "tabHighVol"
        Me.tabHighVol.Size = New System.Drawing.Size(302, 311)
        Me.tabHighVol.TabIndex = 1
        Me.tabHighVol.Text = "High volatility"

        Me.lvHighVolatility.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvHighVolatility.FullRowSelect = True
        Me.lvHighVolatility.HideSelection = False
        Me.lvHighVolatility.MultiSelect = False
        Me.lvHighVolatility.Name = "lvHighVolatility"
        Me.lvHighVolatility.UseCompatibleStateImageBehavior = False
        Me.lvHighVolatility.View = System.Windows.Forms.View.Details

        Me.fmRisk.Controls.Add(Me.lblLowVol)
        Me.fmRisk.Controls.Add(Me.lblHighVol)
        Me.fmRisk.Controls.Add(Me.optRisk0)
        Me.fmRisk.Controls.Add(Me.optRisk1)
        Me.fmRisk.Controls.Add(Me.optRisk2)
        Me.fmRisk.Controls.Add(Me.optRisk3)
        Me.fmRisk.Controls.Add(Me.cmdDeafult)
        Me.fmRisk.Location = New System.Drawing.Point(324, 8)
        Me.fmRisk.Name = "fmRisk"
        Me.fmRisk.Size = New System.Drawing.Size(141, 170)
        Me.fmRisk.TabIndex = 1
        Me.fmRisk.Text = "Entry risk"

        Me.lblLowVol.Controls.Add(Me.Label26)
        Me.lblLowVol.Location = New System.Drawing.Point(8, 18)
        Me.lblLowVol.Name = "lblLowVol"
        Me.lblLowVol.Size = New System.Drawing.Size(125, 20)

        Me.Label26.Location = New System.Drawing.Point(0, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(125, 17)
        Me.Label26.Text = "Low volatility"

        Me.lblHighVol.Controls.Add(Me.Label28)
        Me.lblHighVol.Location = New System.Drawing.Point(8, 18)
        Me.lblHighVol.Name = "lblHighVol"
        Me.lblHighVol.Size = New System.Drawing.Size(125, 20)
        Me.lblHighVol.TabIndex = 1
        Me.lblHighVol.Visible = False

        Me.Label28.Location = New System.Drawing.Point(0, 2)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(125, 17)
        Me.Label28.Text = "High volatility"

        Me.optRisk0.Location = New System.Drawing.Point(12, 44)
        Me.optRisk0.Name = "optRisk0"
        Me.optRisk0.Size = New System.Drawing.Size(120, 20)
        Me.optRisk0.TabIndex = 2
        Me.optRisk0.Text = "LOW"

        Me.optRisk1.Location = New System.Drawing.Point(12, 68)
        Me.optRisk1.Name = "optRisk1"
        Me.optRisk1.Size = New System.Drawing.Size(120, 20)
        Me.optRisk1.TabIndex = 3
        Me.optRisk1.Text = "MED"

        Me.optRisk2.Location = New System.Drawing.Point(12, 92)
        Me.optRisk2.Name = "optRisk2"
        Me.optRisk2.Size = New System.Drawing.Size(120, 20)
        Me.optRisk2.TabIndex = 4
        Me.optRisk2.Text = "HIGH"

        Me.optRisk3.Location = New System.Drawing.Point(12, 116)
        Me.optRisk3.Name = "optRisk3"
        Me.optRisk3.Size = New System.Drawing.Size(120, 20)
        Me.optRisk3.TabIndex = 5
        Me.optRisk3.Text = "NO TRADE"

        Me.cmdDeafult.Location = New System.Drawing.Point(12, 140)
        Me.cmdDeafult.Name = "cmdDeafult"
        Me.cmdDeafult.Size = New System.Drawing.Size(75, 25)
        Me.cmdDeafult.TabIndex = 6
        Me.cmdDeafult.Visible = False

        Me.cmdDefaultAll.Location = New System.Drawing.Point(324, 186)
        Me.cmdDefaultAll.Name = "cmdDefaultAll"
        Me.cmdDefaultAll.Size = New System.Drawing.Size(141, 25)
        Me.cmdDefaultAll.TabIndex = 2
        Me.cmdDefaultAll.Text = "&Defaults"

        Me.cmdExportRiskTable.Location = New System.Drawing.Point(324, 216)
        Me.cmdExportRiskTable.Name = "cmdExportRiskTable"
        Me.cmdExportRiskTable.Size = New System.Drawing.Size(141, 25)
        Me.cmdExportRiskTable.TabIndex = 3
        Me.cmdExportRiskTable.Text = "&Export"
        Me.cmdExportRiskTable.Visible = False
        '
        'pnNewRiskTables
        '
        Me.pnNewRiskTables.Controls.Add(Me.GroupBox5)
        Me.pnNewRiskTables.Location = New System.Drawing.Point(196, 25)
        Me.pnNewRiskTables.Name = "pnNewRiskTables"
        Me.pnNewRiskTables.Size = New System.Drawing.Size(473, 353)
        Me.pnNewRiskTables.TabIndex = 15
        Me.pnNewRiskTables.Visible = False

        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.cboRiskTables)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.txtRiskTableDescription)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(457, 250)
        Me.GroupBox5.Text = "Risk table"

        Me.Label32.Location = New System.Drawing.Point(12, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(84, 17)
        Me.Label32.Text = "Risk table"

        Me.cboRiskTables.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRiskTables.Location = New System.Drawing.Point(100, 21)
        Me.cboRiskTables.Name = "cboRiskTables"
        Me.cboRiskTables.Size = New System.Drawing.Size(250, 21)

        Me.Label23.Location = New System.Drawing.Point(12, 52)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 17)
        Me.Label23.Text = "Description"

        Me.txtRiskTableDescription.Location = New System.Drawing.Point(100, 52)
        Me.txtRiskTableDescription.Name = "txtRiskTableDescription"
        Me.txtRiskTableDescription.ReadOnly = True
        Me.txtRiskTableDescription.Size = New System.Drawing.Size(345, 186)
        Me.txtRiskTableDescription.TabIndex = 1

        Me.Label14.Location = New System.Drawing.Point(12, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 17)
        Me.Label14.Visible = False

        Me.Label24.Location = New System.Drawing.Point(12, 100)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 17)
        Me.Label24.Visible = False
    End Sub
#End Region
End Class
