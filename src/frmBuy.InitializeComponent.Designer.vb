Partial Class frmBuy
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picBackGround = New System.Windows.Forms.Panel()
        Me.cmdCommit = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdPrintForm = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.lblPortValue = New System.Windows.Forms.Label()
        Me.lblPortfolioValue = New System.Windows.Forms.Label()
        Me.lblERisk = New System.Windows.Forms.Label()
        Me.lblEntryRisk = New System.Windows.Forms.Label()
        Me.lbl_pct_risk_label = New System.Windows.Forms.Label()
        Me.lbl_PctRisk = New System.Windows.Forms.Label()
        Me.lblcar = New System.Windows.Forms.Label()
        Me.lblCARPerc = New System.Windows.Forms.Label()
        Me.lbl_dollarRisk_Label = New System.Windows.Forms.Label()
        Me.lbl_DollarRisk = New System.Windows.Forms.Label()
        Me.lbl_StockRisk_label = New System.Windows.Forms.Label()
        Me.lbl_StockRisk = New System.Windows.Forms.Label()
        Me.lblMS = New System.Windows.Forms.Label()
        Me.lblMRSRPerc = New System.Windows.Forms.Label()
        Me.lblTValue = New System.Windows.Forms.Label()
        Me.lblCARPositionSize = New System.Windows.Forms.Label()
        Me.picArrowPS = New System.Windows.Forms.PictureBox()
        Me.lblLev = New System.Windows.Forms.Label()
        Me.lblLeverage = New System.Windows.Forms.Label()
        Me.lblAvailable = New System.Windows.Forms.Label()
        Me.lblMarginAvail = New System.Windows.Forms.Label()
        Me.picArrowAvailRed = New System.Windows.Forms.PictureBox()
        Me.picArrowAvailGreen = New System.Windows.Forms.PictureBox()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.lblMaxPosSize = New System.Windows.Forms.Label()
        Me.picArrowMax = New System.Windows.Forms.PictureBox()
        Me.fmEntry = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbShareCode = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblShareName = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSectorName = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbEntryCode = New System.Windows.Forms.ComboBox()
        Me.lblUserEntryRisk = New System.Windows.Forms.Label()
        Me.cboUserEntryRisk = New System.Windows.Forms.ComboBox()
        Me.lblATRVE = New System.Windows.Forms.Label()
        Me.txtATRVE = New System.Windows.Forms.TextBox()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.fmCategory = New System.Windows.Forms.GroupBox()
        Me.lblMarketRisk = New System.Windows.Forms.Label()
        Me.fmMarketRisk = New System.Windows.Forms.GroupBox()
        Me.lblSectorRisk = New System.Windows.Forms.Label()
        Me.fmSectorRisk = New System.Windows.Forms.GroupBox()
        Me.optCat1 = New System.Windows.Forms.RadioButton()
        Me.optCat2 = New System.Windows.Forms.RadioButton()
        Me.optCat3 = New System.Windows.Forms.RadioButton()
        Me.optMarketHigh = New System.Windows.Forms.RadioButton()
        Me.optMarketLow = New System.Windows.Forms.RadioButton()
        Me.optSectorHigh = New System.Windows.Forms.RadioButton()
        Me.optSectorLow = New System.Windows.Forms.RadioButton()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DTPicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtBrokerage = New System.Windows.Forms.TextBox()
        Me.picArrowBrokerage = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTradeValue = New System.Windows.Forms.Label()
        Me.lblMVR = New System.Windows.Forms.Label()
        Me.txtMVRPerc = New System.Windows.Forms.TextBox()
        Me.picFull = New System.Windows.Forms.PictureBox()
        Me.picAvail = New System.Windows.Forms.PictureBox()
        Me.lblMarginValue = New System.Windows.Forms.Label()
        Me.lblMargin = New System.Windows.Forms.Label()
        Me.lblExp = New System.Windows.Forms.Label()
        Me.lblExposure = New System.Windows.Forms.Label()
        Me.lblCompletedTrade = New System.Windows.Forms.Label()
        Me.fmComments = New System.Windows.Forms.GroupBox()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.picBackGround.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.fmEntry.SuspendLayout()
        Me.fmCategory.SuspendLayout()
        Me.fmMarketRisk.SuspendLayout()
        Me.fmSectorRisk.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.fmComments.SuspendLayout()
        CType(Me.picArrowPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowAvailRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowAvailGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowBrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAvail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'picBackGround
        Me.picBackGround.Controls.Add(Me.Frame2)
        Me.picBackGround.Controls.Add(Me.fmEntry)
        Me.picBackGround.Controls.Add(Me.Frame6)
        Me.picBackGround.Controls.Add(Me.fmComments)
        Me.picBackGround.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackGround.Location = New System.Drawing.Point(16, 7)
        Me.picBackGround.Name = "picBackGround"
        Me.picBackGround.Size = New System.Drawing.Size(504, 510)
        Me.picBackGround.TabIndex = 0
        'cmdCommit
        Me.cmdCommit.Location = New System.Drawing.Point(350, 529)
        Me.cmdCommit.Name = "cmdCommit"
        Me.cmdCommit.Size = New System.Drawing.Size(75, 25)
        Me.cmdCommit.TabIndex = 1
        Me.cmdCommit.Text = "Commi&t"
        Me.cmdCommit.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdCommit, "Commit buy to portfolio")
        'cmdSave
        Me.cmdSave.Location = New System.Drawing.Point(113, 529)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 25)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save as potential trade")
        'cmdPrintForm
        Me.cmdPrintForm.Location = New System.Drawing.Point(16, 529)
        Me.cmdPrintForm.Name = "cmdPrintForm"
        Me.cmdPrintForm.Size = New System.Drawing.Size(75, 25)
        Me.cmdPrintForm.TabIndex = 3
        Me.cmdPrintForm.Text = "&Print Form"
        Me.cmdPrintForm.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdPrintForm, "Print This Form Now")
        'cmdCancel
        Me.cmdCancel.Location = New System.Drawing.Point(445, 529)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        'Frame2
        Me.Frame2.Controls.Add(Me.lblPortValue)
        Me.Frame2.Controls.Add(Me.lblPortfolioValue)
        Me.Frame2.Controls.Add(Me.lblERisk)
        Me.Frame2.Controls.Add(Me.lblEntryRisk)
        Me.Frame2.Controls.Add(Me.lbl_pct_risk_label)
        Me.Frame2.Controls.Add(Me.lbl_PctRisk)
        Me.Frame2.Controls.Add(Me.lblcar)
        Me.Frame2.Controls.Add(Me.lblCARPerc)
        Me.Frame2.Controls.Add(Me.lbl_dollarRisk_Label)
        Me.Frame2.Controls.Add(Me.lbl_DollarRisk)
        Me.Frame2.Controls.Add(Me.lbl_StockRisk_label)
        Me.Frame2.Controls.Add(Me.lbl_StockRisk)
        Me.Frame2.Controls.Add(Me.lblMS)
        Me.Frame2.Controls.Add(Me.lblMRSRPerc)
        Me.Frame2.Controls.Add(Me.lblTValue)
        Me.Frame2.Controls.Add(Me.lblCARPositionSize)
        Me.Frame2.Controls.Add(Me.picArrowPS)
        Me.Frame2.Controls.Add(Me.lblLev)
        Me.Frame2.Controls.Add(Me.lblLeverage)
        Me.Frame2.Controls.Add(Me.lblAvailable)
        Me.Frame2.Controls.Add(Me.lblMarginAvail)
        Me.Frame2.Controls.Add(Me.picArrowAvailRed)
        Me.Frame2.Controls.Add(Me.picArrowAvailGreen)
        Me.Frame2.Controls.Add(Me.lblMax)
        Me.Frame2.Controls.Add(Me.lblMaxPosSize)
        Me.Frame2.Controls.Add(Me.picArrowMax)
        Me.Frame2.Location = New System.Drawing.Point(16, 7)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(470, 114)
        Me.Frame2.TabIndex = 0
        Me.Frame2.Text = " Planned "
        'lblPortValue
        Me.lblPortValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPortValue.Location = New System.Drawing.Point(4, 18)
        Me.lblPortValue.Name = "lblPortValue"
        Me.lblPortValue.Size = New System.Drawing.Size(76, 15)
        Me.lblPortValue.Text = "Portfolio"
        'lblPortfolioValue
        Me.lblPortfolioValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblPortfolioValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortfolioValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPortfolioValue.Location = New System.Drawing.Point(84, 16)
        Me.lblPortfolioValue.Name = "lblPortfolioValue"
        Me.lblPortfolioValue.Size = New System.Drawing.Size(97, 20)
        Me.ToolTip1.SetToolTip(Me.lblPortfolioValue, "This is the Calculated Portfolio Value including the Available Cash Plus unrealised Profits and losses")
        'lblERisk
        Me.lblERisk.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblERisk.Location = New System.Drawing.Point(4, 42)
        Me.lblERisk.Name = "lblERisk"
        Me.lblERisk.Size = New System.Drawing.Size(76, 15)
        Me.lblERisk.Text = "Entry Risk"
        'lblEntryRisk
        Me.lblEntryRisk.BackColor = System.Drawing.SystemColors.Window
        Me.lblEntryRisk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEntryRisk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEntryRisk.Location = New System.Drawing.Point(84, 40)
        Me.lblEntryRisk.Name = "lblEntryRisk"
        Me.lblEntryRisk.Size = New System.Drawing.Size(71, 20)
        'lbl_pct_risk_label
        Me.lbl_pct_risk_label.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_pct_risk_label.Location = New System.Drawing.Point(4, 42)
        Me.lbl_pct_risk_label.Name = "lbl_pct_risk_label"
        Me.lbl_pct_risk_label.Size = New System.Drawing.Size(76, 15)
        Me.lbl_pct_risk_label.Text = "Portfolio Risk %"
        Me.lbl_pct_risk_label.Visible = False
        'lbl_PctRisk
        Me.lbl_PctRisk.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_PctRisk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PctRisk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_PctRisk.Location = New System.Drawing.Point(84, 40)
        Me.lbl_PctRisk.Name = "lbl_PctRisk"
        Me.lbl_PctRisk.Size = New System.Drawing.Size(71, 20)
        Me.lbl_PctRisk.Visible = False
        'lblcar
        Me.lblcar.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblcar.Location = New System.Drawing.Point(4, 66)
        Me.lblcar.Name = "lblcar"
        Me.lblcar.Size = New System.Drawing.Size(76, 15)
        Me.lblcar.Text = "CAR %"
        'lblCARPerc
        Me.lblCARPerc.BackColor = System.Drawing.SystemColors.Window
        Me.lblCARPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCARPerc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCARPerc.Location = New System.Drawing.Point(84, 64)
        Me.lblCARPerc.Name = "lblCARPerc"
        Me.lblCARPerc.Size = New System.Drawing.Size(71, 20)
        'lbl_dollarRisk_Label
        Me.lbl_dollarRisk_Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_dollarRisk_Label.Location = New System.Drawing.Point(4, 66)
        Me.lbl_dollarRisk_Label.Name = "lbl_dollarRisk_Label"
        Me.lbl_dollarRisk_Label.Size = New System.Drawing.Size(76, 15)
        Me.lbl_dollarRisk_Label.Text = "$ Risk"
        Me.lbl_dollarRisk_Label.Visible = False
        'lbl_DollarRisk
        Me.lbl_DollarRisk.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_DollarRisk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_DollarRisk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_DollarRisk.Location = New System.Drawing.Point(84, 64)
        Me.lbl_DollarRisk.Name = "lbl_DollarRisk"
        Me.lbl_DollarRisk.Size = New System.Drawing.Size(71, 20)
        Me.lbl_DollarRisk.Visible = False
        'lbl_StockRisk_label
        Me.lbl_StockRisk_label.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_StockRisk_label.Location = New System.Drawing.Point(4, 90)
        Me.lbl_StockRisk_label.Name = "lbl_StockRisk_label"
        Me.lbl_StockRisk_label.Size = New System.Drawing.Size(76, 15)
        Me.lbl_StockRisk_label.Text = "Stock Risk"
        Me.lbl_StockRisk_label.Visible = False
        'lbl_StockRisk
        Me.lbl_StockRisk.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_StockRisk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_StockRisk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_StockRisk.Location = New System.Drawing.Point(84, 88)
        Me.lbl_StockRisk.Name = "lbl_StockRisk"
        Me.lbl_StockRisk.Size = New System.Drawing.Size(71, 20)
        Me.lbl_StockRisk.Visible = False
        'lblMS
        Me.lblMS.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMS.Location = New System.Drawing.Point(158, 66)
        Me.lblMS.Name = "lblMS"
        Me.lblMS.Size = New System.Drawing.Size(40, 15)
        Me.lblMS.Text = "MS %"
        'lblMRSRPerc
        Me.lblMRSRPerc.BackColor = System.Drawing.SystemColors.Window
        Me.lblMRSRPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMRSRPerc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMRSRPerc.Location = New System.Drawing.Point(200, 64)
        Me.lblMRSRPerc.Name = "lblMRSRPerc"
        Me.lblMRSRPerc.Size = New System.Drawing.Size(48, 20)
        'lblTValue
        Me.lblTValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblTValue.Location = New System.Drawing.Point(264, 18)
        Me.lblTValue.Name = "lblTValue"
        Me.lblTValue.Size = New System.Drawing.Size(72, 15)
        Me.lblTValue.Text = "Position Size"
        'lblCARPositionSize
        Me.lblCARPositionSize.BackColor = System.Drawing.SystemColors.Window
        Me.lblCARPositionSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCARPositionSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCARPositionSize.Location = New System.Drawing.Point(344, 16)
        Me.lblCARPositionSize.Name = "lblCARPositionSize"
        Me.lblCARPositionSize.Size = New System.Drawing.Size(97, 20)
        'picArrowPS
        Me.picArrowPS.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowPS.Location = New System.Drawing.Point(448, 19)
        Me.picArrowPS.Name = "picArrowPS"
        Me.picArrowPS.Size = New System.Drawing.Size(14, 14)
        Me.picArrowPS.Visible = False
        'lblLev
        Me.lblLev.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblLev.Location = New System.Drawing.Point(264, 42)
        Me.lblLev.Name = "lblLev"
        Me.lblLev.Size = New System.Drawing.Size(72, 15)
        Me.lblLev.Text = "Leverage"
        'lblLeverage
        Me.lblLeverage.BackColor = System.Drawing.SystemColors.Window
        Me.lblLeverage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLeverage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLeverage.Location = New System.Drawing.Point(344, 40)
        Me.lblLeverage.Name = "lblLeverage"
        Me.lblLeverage.Size = New System.Drawing.Size(48, 20)
        'lblAvailable
        Me.lblAvailable.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblAvailable.Location = New System.Drawing.Point(264, 66)
        Me.lblAvailable.Name = "lblAvailable"
        Me.lblAvailable.Size = New System.Drawing.Size(72, 15)
        Me.lblAvailable.Text = "Available"
        'lblMarginAvail
        Me.lblMarginAvail.BackColor = System.Drawing.SystemColors.Window
        Me.lblMarginAvail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMarginAvail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMarginAvail.Location = New System.Drawing.Point(344, 64)
        Me.lblMarginAvail.Name = "lblMarginAvail"
        Me.lblMarginAvail.Size = New System.Drawing.Size(97, 20)
        'picArrowAvailRed
        Me.picArrowAvailRed.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowAvailRed.Location = New System.Drawing.Point(448, 67)
        Me.picArrowAvailRed.Name = "picArrowAvailRed"
        Me.picArrowAvailRed.Size = New System.Drawing.Size(14, 14)
        Me.picArrowAvailRed.Visible = False
        'picArrowAvailGreen
        Me.picArrowAvailGreen.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowAvailGreen.Location = New System.Drawing.Point(448, 67)
        Me.picArrowAvailGreen.Name = "picArrowAvailGreen"
        Me.picArrowAvailGreen.Size = New System.Drawing.Size(14, 14)
        Me.picArrowAvailGreen.Visible = False
        'lblMax
        Me.lblMax.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMax.Location = New System.Drawing.Point(264, 90)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(72, 15)
        Me.lblMax.Text = "Max Position"
        'lblMaxPosSize
        Me.lblMaxPosSize.BackColor = System.Drawing.SystemColors.Window
        Me.lblMaxPosSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxPosSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMaxPosSize.Location = New System.Drawing.Point(344, 88)
        Me.lblMaxPosSize.Name = "lblMaxPosSize"
        Me.lblMaxPosSize.Size = New System.Drawing.Size(97, 20)
        'picArrowMax
        Me.picArrowMax.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowMax.Location = New System.Drawing.Point(448, 91)
        Me.picArrowMax.Name = "picArrowMax"
        Me.picArrowMax.Size = New System.Drawing.Size(14, 14)
        Me.picArrowMax.Visible = False
        'fmEntry
        Me.fmEntry.Controls.Add(Me.Label4)
        Me.fmEntry.Controls.Add(Me.cmbShareCode)
        Me.fmEntry.Controls.Add(Me.Label5)
        Me.fmEntry.Controls.Add(Me.lblShareName)
        Me.fmEntry.Controls.Add(Me.Label6)
        Me.fmEntry.Controls.Add(Me.lblSectorName)
        Me.fmEntry.Controls.Add(Me.Label7)
        Me.fmEntry.Controls.Add(Me.cmbEntryCode)
        Me.fmEntry.Controls.Add(Me.lblUserEntryRisk)
        Me.fmEntry.Controls.Add(Me.cboUserEntryRisk)
        Me.fmEntry.Controls.Add(Me.lblATRVE)
        Me.fmEntry.Controls.Add(Me.txtATRVE)
        Me.fmEntry.Controls.Add(Me.lblCategory)
        Me.fmEntry.Controls.Add(Me.fmCategory)
        Me.fmEntry.Controls.Add(Me.lblMarketRisk)
        Me.fmEntry.Controls.Add(Me.fmMarketRisk)
        Me.fmEntry.Controls.Add(Me.lblSectorRisk)
        Me.fmEntry.Controls.Add(Me.fmSectorRisk)
        Me.fmEntry.Location = New System.Drawing.Point(16, 127)
        Me.fmEntry.Name = "fmEntry"
        Me.fmEntry.Size = New System.Drawing.Size(470, 140)
        Me.fmEntry.TabIndex = 1
        Me.fmEntry.Text = " Trade Entry "
        'Label4
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label4.Location = New System.Drawing.Point(8, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.Text = "Code"
        'cmbShareCode
        Me.cmbShareCode.Location = New System.Drawing.Point(84, 20)
        Me.cmbShareCode.Name = "cmbShareCode"
        Me.cmbShareCode.Size = New System.Drawing.Size(148, 21)
        Me.cmbShareCode.TabIndex = 0
        'Label5
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label5.Location = New System.Drawing.Point(8, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 15)
        Me.Label5.Text = "Name"
        'lblShareName
        Me.lblShareName.BackColor = System.Drawing.SystemColors.Window
        Me.lblShareName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShareName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblShareName.Location = New System.Drawing.Point(84, 46)
        Me.lblShareName.Name = "lblShareName"
        Me.lblShareName.Size = New System.Drawing.Size(170, 20)
        'Label6
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label6.Location = New System.Drawing.Point(8, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 15)
        Me.Label6.Text = "Sector"
        'lblSectorName
        Me.lblSectorName.BackColor = System.Drawing.SystemColors.Window
        Me.lblSectorName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSectorName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSectorName.Location = New System.Drawing.Point(84, 72)
        Me.lblSectorName.Name = "lblSectorName"
        Me.lblSectorName.Size = New System.Drawing.Size(170, 20)
        'Label7
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label7.Location = New System.Drawing.Point(8, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 15)
        Me.Label7.Text = "Signal"
        'cmbEntryCode
        Me.cmbEntryCode.Location = New System.Drawing.Point(84, 98)
        Me.cmbEntryCode.Name = "cmbEntryCode"
        Me.cmbEntryCode.Size = New System.Drawing.Size(148, 21)
        Me.cmbEntryCode.TabIndex = 1
        'lblUserEntryRisk
        Me.lblUserEntryRisk.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblUserEntryRisk.Location = New System.Drawing.Point(264, 23)
        Me.lblUserEntryRisk.Name = "lblUserEntryRisk"
        Me.lblUserEntryRisk.Size = New System.Drawing.Size(72, 15)
        Me.lblUserEntryRisk.Text = "Entry Risk"
        Me.lblUserEntryRisk.Visible = False
        'cboUserEntryRisk
        Me.cboUserEntryRisk.Location = New System.Drawing.Point(344, 20)
        Me.cboUserEntryRisk.Name = "cboUserEntryRisk"
        Me.cboUserEntryRisk.Size = New System.Drawing.Size(97, 21)
        Me.cboUserEntryRisk.TabIndex = 2
        Me.cboUserEntryRisk.Visible = False
        'lblATRVE
        Me.lblATRVE.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblATRVE.Location = New System.Drawing.Point(264, 23)
        Me.lblATRVE.Name = "lblATRVE"
        Me.lblATRVE.Size = New System.Drawing.Size(72, 15)
        Me.lblATRVE.Text = "ATRVE"
        'txtATRVE
        Me.txtATRVE.Location = New System.Drawing.Point(344, 20)
        Me.txtATRVE.Name = "txtATRVE"
        Me.txtATRVE.Size = New System.Drawing.Size(97, 20)
        Me.txtATRVE.TabIndex = 3
        Me.txtATRVE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblCategory
        Me.lblCategory.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCategory.Location = New System.Drawing.Point(264, 50)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(72, 15)
        Me.lblCategory.Text = "Category"
        'fmCategory
        Me.fmCategory.Controls.Add(Me.optCat1)
        Me.fmCategory.Controls.Add(Me.optCat2)
        Me.fmCategory.Controls.Add(Me.optCat3)
        Me.fmCategory.Location = New System.Drawing.Point(344, 38)
        Me.fmCategory.Name = "fmCategory"
        Me.fmCategory.Size = New System.Drawing.Size(118, 30)
        Me.fmCategory.TabIndex = 4
        Me.fmCategory.Text = ""
        'lblMarketRisk
        Me.lblMarketRisk.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMarketRisk.Location = New System.Drawing.Point(264, 82)
        Me.lblMarketRisk.Name = "lblMarketRisk"
        Me.lblMarketRisk.Size = New System.Drawing.Size(72, 15)
        Me.lblMarketRisk.Text = "Market Risk"
        'fmMarketRisk
        Me.fmMarketRisk.Controls.Add(Me.optMarketHigh)
        Me.fmMarketRisk.Controls.Add(Me.optMarketLow)
        Me.fmMarketRisk.Location = New System.Drawing.Point(344, 70)
        Me.fmMarketRisk.Name = "fmMarketRisk"
        Me.fmMarketRisk.Size = New System.Drawing.Size(118, 30)
        Me.fmMarketRisk.TabIndex = 5
        Me.fmMarketRisk.Text = ""
        'lblSectorRisk
        Me.lblSectorRisk.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSectorRisk.Location = New System.Drawing.Point(264, 114)
        Me.lblSectorRisk.Name = "lblSectorRisk"
        Me.lblSectorRisk.Size = New System.Drawing.Size(72, 15)
        Me.lblSectorRisk.Text = "Sector Risk"
        'fmSectorRisk
        Me.fmSectorRisk.Controls.Add(Me.optSectorHigh)
        Me.fmSectorRisk.Controls.Add(Me.optSectorLow)
        Me.fmSectorRisk.Location = New System.Drawing.Point(344, 102)
        Me.fmSectorRisk.Name = "fmSectorRisk"
        Me.fmSectorRisk.Size = New System.Drawing.Size(118, 30)
        Me.fmSectorRisk.TabIndex = 6
        Me.fmSectorRisk.Text = ""
        'optCat1
        Me.optCat1.Checked = True
        Me.optCat1.Location = New System.Drawing.Point(6, 10)
        Me.optCat1.Name = "optCat1"
        Me.optCat1.Size = New System.Drawing.Size(34, 16)
        Me.optCat1.TabIndex = 0
        Me.optCat1.Text = "1"
        'optCat2
        Me.optCat2.Location = New System.Drawing.Point(42, 10)
        Me.optCat2.Name = "optCat2"
        Me.optCat2.Size = New System.Drawing.Size(34, 16)
        Me.optCat2.TabIndex = 1
        Me.optCat2.Text = "2"
        'optCat3
        Me.optCat3.Location = New System.Drawing.Point(78, 10)
        Me.optCat3.Name = "optCat3"
        Me.optCat3.Size = New System.Drawing.Size(34, 16)
        Me.optCat3.TabIndex = 2
        Me.optCat3.Text = "3"
        'optMarketHigh
        Me.optMarketHigh.Location = New System.Drawing.Point(6, 10)
        Me.optMarketHigh.Name = "optMarketHigh"
        Me.optMarketHigh.Size = New System.Drawing.Size(50, 16)
        Me.optMarketHigh.TabIndex = 0
        Me.optMarketHigh.Text = "High"
        'optMarketLow
        Me.optMarketLow.Checked = True
        Me.optMarketLow.Location = New System.Drawing.Point(60, 10)
        Me.optMarketLow.Name = "optMarketLow"
        Me.optMarketLow.Size = New System.Drawing.Size(50, 16)
        Me.optMarketLow.TabIndex = 1
        Me.optMarketLow.Text = "Low"
        'optSectorHigh
        Me.optSectorHigh.Location = New System.Drawing.Point(6, 10)
        Me.optSectorHigh.Name = "optSectorHigh"
        Me.optSectorHigh.Size = New System.Drawing.Size(50, 16)
        Me.optSectorHigh.TabIndex = 0
        Me.optSectorHigh.Text = "High"
        'optSectorLow
        Me.optSectorLow.Checked = True
        Me.optSectorLow.Location = New System.Drawing.Point(60, 10)
        Me.optSectorLow.Name = "optSectorLow"
        Me.optSectorLow.Size = New System.Drawing.Size(50, 16)
        Me.optSectorLow.TabIndex = 1
        Me.optSectorLow.Text = "Low"
        'Frame6
        Me.Frame6.Controls.Add(Me.Label3)
        Me.Frame6.Controls.Add(Me.DTPicker1)
        Me.Frame6.Controls.Add(Me.Label12)
        Me.Frame6.Controls.Add(Me.txtPrice)
        Me.Frame6.Controls.Add(Me.Label2)
        Me.Frame6.Controls.Add(Me.txtQuantity)
        Me.Frame6.Controls.Add(Me.Label13)
        Me.Frame6.Controls.Add(Me.txtBrokerage)
        Me.Frame6.Controls.Add(Me.picArrowBrokerage)
        Me.Frame6.Controls.Add(Me.Label1)
        Me.Frame6.Controls.Add(Me.lblTradeValue)
        Me.Frame6.Controls.Add(Me.lblMVR)
        Me.Frame6.Controls.Add(Me.txtMVRPerc)
        Me.Frame6.Controls.Add(Me.picFull)
        Me.Frame6.Controls.Add(Me.picAvail)
        Me.Frame6.Controls.Add(Me.lblMarginValue)
        Me.Frame6.Controls.Add(Me.lblMargin)
        Me.Frame6.Controls.Add(Me.lblExp)
        Me.Frame6.Controls.Add(Me.lblExposure)
        Me.Frame6.Controls.Add(Me.lblCompletedTrade)
        Me.Frame6.Location = New System.Drawing.Point(16, 273)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(470, 150)
        Me.Frame6.TabIndex = 2
        Me.Frame6.Text = " Buy Transaction "
        'Label3
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label3.Location = New System.Drawing.Point(264, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 15)
        Me.Label3.Text = "Date"
        'DTPicker1
        Me.DTPicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPicker1.Location = New System.Drawing.Point(344, 22)
        Me.DTPicker1.Name = "DTPicker1"
        Me.DTPicker1.Size = New System.Drawing.Size(97, 20)
        Me.DTPicker1.TabIndex = 0
        'Label12
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label12.Location = New System.Drawing.Point(264, 51)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 15)
        Me.Label12.Text = "Price"
        'txtPrice
        Me.txtPrice.Location = New System.Drawing.Point(344, 47)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(97, 20)
        Me.txtPrice.TabIndex = 1
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label2
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label2.Location = New System.Drawing.Point(264, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.Text = "Quantity"
        'txtQuantity
        Me.txtQuantity.MaxLength = 11
        Me.txtQuantity.Location = New System.Drawing.Point(344, 71)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(97, 20)
        Me.txtQuantity.TabIndex = 2
        Me.txtQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label13
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label13.Location = New System.Drawing.Point(264, 98)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 15)
        Me.Label13.Text = "Brokerage"
        'txtBrokerage
        Me.txtBrokerage.Location = New System.Drawing.Point(344, 97)
        Me.txtBrokerage.Name = "txtBrokerage"
        Me.txtBrokerage.Size = New System.Drawing.Size(97, 20)
        Me.txtBrokerage.TabIndex = 3
        Me.txtBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'picArrowBrokerage
        Me.picArrowBrokerage.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowBrokerage.Location = New System.Drawing.Point(448, 100)
        Me.picArrowBrokerage.Name = "picArrowBrokerage"
        Me.picArrowBrokerage.Size = New System.Drawing.Size(14, 14)
        Me.picArrowBrokerage.Visible = False
        'Label1
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Location = New System.Drawing.Point(264, 125)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 15)
        Me.Label1.Text = "Trade Value"
        'lblTradeValue
        Me.lblTradeValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblTradeValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTradeValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTradeValue.Location = New System.Drawing.Point(344, 122)
        Me.lblTradeValue.Name = "lblTradeValue"
        Me.lblTradeValue.Size = New System.Drawing.Size(97, 20)
        'lblMVR
        Me.lblMVR.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMVR.Location = New System.Drawing.Point(7, 27)
        Me.lblMVR.Name = "lblMVR"
        Me.lblMVR.Size = New System.Drawing.Size(69, 15)
        Me.lblMVR.Text = "MVR %"
        Me.lblMVR.Visible = False
        'txtMVRPerc
        Me.txtMVRPerc.Enabled = False
        Me.txtMVRPerc.Location = New System.Drawing.Point(84, 24)
        Me.txtMVRPerc.Name = "txtMVRPerc"
        Me.txtMVRPerc.Size = New System.Drawing.Size(71, 20)
        Me.txtMVRPerc.TabIndex = 4
        Me.txtMVRPerc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMVRPerc.Visible = False
        'picFull
        Me.picFull.BackColor = System.Drawing.SystemColors.Window
        Me.picFull.Location = New System.Drawing.Point(176, 23)
        Me.picFull.Name = "picFull"
        Me.picFull.Size = New System.Drawing.Size(23, 21)
        'picAvail
        Me.picAvail.BackColor = System.Drawing.SystemColors.Window
        Me.picAvail.Location = New System.Drawing.Point(208, 23)
        Me.picAvail.Name = "picAvail"
        Me.picAvail.Size = New System.Drawing.Size(23, 21)
        Me.picAvail.Visible = False
        'lblMarginValue
        Me.lblMarginValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMarginValue.Location = New System.Drawing.Point(7, 51)
        Me.lblMarginValue.Name = "lblMarginValue"
        Me.lblMarginValue.Size = New System.Drawing.Size(69, 15)
        Me.lblMarginValue.Text = "Margin Value"
        Me.lblMarginValue.Visible = False
        'lblMargin
        Me.lblMargin.BackColor = System.Drawing.SystemColors.Window
        Me.lblMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMargin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMargin.Location = New System.Drawing.Point(84, 47)
        Me.lblMargin.Name = "lblMargin"
        Me.lblMargin.Size = New System.Drawing.Size(97, 20)
        Me.lblMargin.Visible = False
        'lblExp
        Me.lblExp.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblExp.Location = New System.Drawing.Point(7, 74)
        Me.lblExp.Name = "lblExp"
        Me.lblExp.Size = New System.Drawing.Size(69, 15)
        Me.lblExp.Text = "Market Value"
        Me.lblExp.Visible = False
        'lblExposure
        Me.lblExposure.BackColor = System.Drawing.SystemColors.Window
        Me.lblExposure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExposure.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblExposure.Location = New System.Drawing.Point(84, 71)
        Me.lblExposure.Name = "lblExposure"
        Me.lblExposure.Size = New System.Drawing.Size(97, 20)
        Me.lblExposure.Visible = False
        'lblCompletedTrade
        Me.lblCompletedTrade.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCompletedTrade.Location = New System.Drawing.Point(176, 97)
        Me.lblCompletedTrade.Name = "lblCompletedTrade"
        Me.lblCompletedTrade.Size = New System.Drawing.Size(84, 32)
        Me.lblCompletedTrade.Text = "Completed Trade"
        Me.lblCompletedTrade.Visible = False
        'fmComments
        Me.fmComments.Controls.Add(Me.txtComments)
        Me.fmComments.Location = New System.Drawing.Point(16, 429)
        Me.fmComments.Name = "fmComments"
        Me.fmComments.Size = New System.Drawing.Size(470, 72)
        Me.fmComments.TabIndex = 3
        Me.fmComments.Text = " Comments "
        'txtComments
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.MaxLength = 240
        Me.txtComments.Multiline = True
        Me.txtComments.Location = New System.Drawing.Point(8, 16)
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(452, 49)
        Me.txtComments.TabIndex = 0
        'frmBuy
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 562)
        Me.Controls.Add(Me.picBackGround)
        Me.Controls.Add(Me.cmdCommit)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdPrintForm)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBuy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buy Form"
        CType(Me.picArrowPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowAvailRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowAvailGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowBrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAvail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmComments.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.fmSectorRisk.ResumeLayout(False)
        Me.fmMarketRisk.ResumeLayout(False)
        Me.fmCategory.ResumeLayout(False)
        Me.fmEntry.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.picBackGround.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
