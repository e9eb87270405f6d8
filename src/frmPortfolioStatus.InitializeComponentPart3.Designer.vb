Partial Class frmPortfolioStatus
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.Location = New System.Drawing.Point(77, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(97, 19)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "CAR %"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(77, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(97, 19)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Open Trades"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(547, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(106, 19)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "All"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(411, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(106, 19)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "High"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(299, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(106, 19)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Medium"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(187, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(106, 19)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Low"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label23_0
        '
        Me._Label23_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._Label23_0.AutoSize = True
        Me._Label23_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label23_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label23_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_0.Location = New System.Drawing.Point(463, 31)
        Me._Label23_0.Name = "_Label23_0"
        Me._Label23_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_0.Size = New System.Drawing.Size(130, 13)
        Me._Label23_0.TabIndex = 174
        Me._Label23_0.Text = "Commencement Date:"
        Me._Label23_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStartDate
        '
        Me.lblStartDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartDate.Location = New System.Drawing.Point(595, 31)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartDate.Size = New System.Drawing.Size(32, 13)
        Me.lblStartDate.TabIndex = 173
        Me.lblStartDate.Text = "date"
        Me.lblStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(499, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(94, 13)
        Me.Label9.TabIndex = 141
        Me.Label9.Text = "Portfolio Value:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPortAmt
        '
        Me.txtPortAmt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPortAmt.AutoSize = True
        Me.txtPortAmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.txtPortAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPortAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortAmt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPortAmt.Location = New System.Drawing.Point(595, 11)
        Me.txtPortAmt.Name = "txtPortAmt"
        Me.txtPortAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPortAmt.Size = New System.Drawing.Size(104, 13)
        Me.txtPortAmt.TabIndex = 140
        Me.txtPortAmt.Text = "Portfolio Amount:"
        Me.txtPortAmt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(145, 11)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label71.Size = New System.Drawing.Size(94, 13)
        Me.Label71.TabIndex = 139
        Me.Label71.Text = "Portfolio Name:"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPortName
        '
        Me.lblPortName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPortName.AutoSize = True
        Me.lblPortName.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblPortName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPortName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPortName.Location = New System.Drawing.Point(240, 11)
        Me.lblPortName.Name = "lblPortName"
        Me.lblPortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPortName.Size = New System.Drawing.Size(37, 13)
        Me.lblPortName.TabIndex = 138
        Me.lblPortName.Text = "name"
        Me.lblPortName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPricesAt
        '
        Me.lblPricesAt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPricesAt.AutoSize = True
        Me.lblPricesAt.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblPricesAt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPricesAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPricesAt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPricesAt.Location = New System.Drawing.Point(240, 31)
        Me.lblPricesAt.Name = "lblPricesAt"
        Me.lblPricesAt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPricesAt.Size = New System.Drawing.Size(32, 13)
        Me.lblPricesAt.TabIndex = 137
        Me.lblPricesAt.Text = "date"
        Me.lblPricesAt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label74
        '
        Me.Label74.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(161, 31)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label74.Size = New System.Drawing.Size(78, 13)
        Me.Label74.TabIndex = 136
        Me.Label74.Text = "Prices as of:"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tabSummary
        '
        Me.tabSummary.Controls.Add(Me.pnSummary)
        Me.tabSummary.Location = New System.Drawing.Point(4, 22)
        Me.tabSummary.Margin = New System.Windows.Forms.Padding(0)
        Me.tabSummary.Name = "tabSummary"
        Me.tabSummary.Size = New System.Drawing.Size(896, 495)
        Me.tabSummary.TabIndex = 1
        Me.tabSummary.Text = "Summary  "
        Me.tabSummary.UseVisualStyleBackColor = True
        '
        'pnSummary
        '
        Me.pnSummary.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnSummary.Controls.Add(Me.lblFees)
        Me.pnSummary.Controls.Add(Me.lblFeesQty)
        Me.pnSummary.Controls.Add(Me.Label2)
        Me.pnSummary.Controls.Add(Me.lblHedgeOpenRisked)
        Me.pnSummary.Controls.Add(Me.Label54)
        Me.pnSummary.Controls.Add(Me.lblHedgeOpenQty)
        Me.pnSummary.Controls.Add(Me.lblHedgeOpenPL)
        Me.pnSummary.Controls.Add(Me.lblHedgeOPenPLPerc)
        Me.pnSummary.Controls.Add(Me.lblHedgeOpenMargin)
        Me.pnSummary.Controls.Add(Me.lblHedgeOpenRec)
        Me.pnSummary.Controls.Add(Me.lblHedgeOpenCosts)
        Me.pnSummary.Controls.Add(Me.lblHedgeClosedRisked)
        Me.pnSummary.Controls.Add(Me.Label40)
        Me.pnSummary.Controls.Add(Me.lblHedgeClosedQty)
        Me.pnSummary.Controls.Add(Me.lblHedgeClosedPL)
        Me.pnSummary.Controls.Add(Me.lblHedgeClosedPLPerc)
        Me.pnSummary.Controls.Add(Me.lblHedgeClosedMargin)
        Me.pnSummary.Controls.Add(Me.lblHedgeClosedRec)
        Me.pnSummary.Controls.Add(Me.lblHedgeClosedCosts)
        Me.pnSummary.Controls.Add(Me.lblStartDate1)
        Me.pnSummary.Controls.Add(Me._Label23_1)
        Me.pnSummary.Controls.Add(Me.Label1)
        Me.pnSummary.Controls.Add(Me.lblAdjustTotal)
        Me.pnSummary.Controls.Add(Me.Label21)
        Me.pnSummary.Controls.Add(Me.Label65)
        Me.pnSummary.Controls.Add(Me.Label38)
        Me.pnSummary.Controls.Add(Me.Label72)
        Me.pnSummary.Controls.Add(Me.Label70)
        Me.pnSummary.Controls.Add(Me.Label69)
        Me.pnSummary.Controls.Add(Me.Label68)
        Me.pnSummary.Controls.Add(Me.Label67)
        Me.pnSummary.Controls.Add(Me.Label66)
        Me.pnSummary.Controls.Add(Me.Label60)
        Me.pnSummary.Controls.Add(Me.Label59)
        Me.pnSummary.Controls.Add(Me.Label58)
        Me.pnSummary.Controls.Add(Me.lblMargAllSum)
        Me.pnSummary.Controls.Add(Me.Label52)
        Me.pnSummary.Controls.Add(Me.Label51)
        Me.pnSummary.Controls.Add(Me.Label46)
        Me.pnSummary.Controls.Add(Me.lblCTradesQty)
        Me.pnSummary.Controls.Add(Me.lblCTradesPL)
        Me.pnSummary.Controls.Add(Me.lblCTradesPLPerc)
        Me.pnSummary.Controls.Add(Me.lblPSellsQty)
        Me.pnSummary.Controls.Add(Me.lblPSellsPL)
        Me.pnSummary.Controls.Add(Me.lblPSellsPLPerc)
        Me.pnSummary.Controls.Add(Me.lblCHoldQty)
        Me.pnSummary.Controls.Add(Me.lblCHoldPL)
        Me.pnSummary.Controls.Add(Me.lblCHoldPLPerc)
        Me.pnSummary.Controls.Add(Me.lblDRecQty)
        Me.pnSummary.Controls.Add(Me.lblDRecPL)
        Me.pnSummary.Controls.Add(Me.Label45)
        Me.pnSummary.Controls.Add(Me.lblICapQty)
        Me.pnSummary.Controls.Add(Me.lblCAddQty)
        Me.pnSummary.Controls.Add(Me.lblCWithdrnQty)
        Me.pnSummary.Controls.Add(Me.Label63)
        Me.pnSummary.Controls.Add(Me.lblTotalPL)
        Me.pnSummary.Controls.Add(Me.Label44)
        Me.pnSummary.Controls.Add(Me.lblCTradesMargin)
        Me.pnSummary.Controls.Add(Me.lblCTradesRec)
        Me.pnSummary.Controls.Add(Me.lblClosedCosts)
        Me.pnSummary.Controls.Add(Me.lblPSellsExp)
        Me.pnSummary.Controls.Add(Me.lblPSellsRec)
        Me.pnSummary.Controls.Add(Me.lblPartialCosts)
        Me.pnSummary.Controls.Add(Me.lblCHoldExp)
        Me.pnSummary.Controls.Add(Me.lblCHoldRec)
        Me.pnSummary.Controls.Add(Me.lblOpenCosts)
        Me.pnSummary.Controls.Add(Me.lblDRecInv)
        Me.pnSummary.Controls.Add(Me.lblDRecRec)
        Me.pnSummary.Controls.Add(Me.Label41)
        Me.pnSummary.Controls.Add(Me.lblICapInv)
        Me.pnSummary.Controls.Add(Me.lblCAddInv)
        Me.pnSummary.Controls.Add(Me.lblCWithdrnInv)
        Me.pnSummary.Controls.Add(Me.lblTotalMargin)
        Me.pnSummary.Controls.Add(Me.lblTotalRec)
        Me.pnSummary.Controls.Add(Me.lblTotalCVal)
        Me.pnSummary.Controls.Add(Me.lblPricesOf1)
        Me.pnSummary.Controls.Add(Me.Label75)
        Me.pnSummary.Controls.Add(Me.lblPortValue1)
        Me.pnSummary.Controls.Add(Me.Label73)
        Me.pnSummary.Controls.Add(Me.lblPortName1)
        Me.pnSummary.Controls.Add(Me.Label31)
        Me.pnSummary.Controls.Add(Me.lblTotalPLPerc)
        Me.pnSummary.Controls.Add(Me.lblInterestCosts)
        Me.pnSummary.Controls.Add(Me.lblIRecRec)
        Me.pnSummary.Controls.Add(Me.lblIRecInv)
        Me.pnSummary.Controls.Add(Me.Label29)
        Me.pnSummary.Controls.Add(Me.lblIRecPL)
        Me.pnSummary.Controls.Add(Me.lblIRecQty)
        Me.pnSummary.Controls.Add(Me.Label24)
        Me.pnSummary.Controls.Add(Me.lblCompAnnReturn)
        Me.pnSummary.Controls.Add(Me.lblROC)
        Me.pnSummary.Controls.Add(Me.Label18)
        Me.pnSummary.Controls.Add(Me.Label16)
        Me.pnSummary.Controls.Add(Me.lblTotalRisked)
        Me.pnSummary.Controls.Add(Me.Label28)
        Me.pnSummary.Controls.Add(Me.lblCHoldMargin)
        Me.pnSummary.Controls.Add(Me.lblPSellsMargin)
        Me.pnSummary.Controls.Add(Me.lblCTradesRisked)
        Me.pnSummary.Controls.Add(Me.Label15)
        Me.pnSummary.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnSummary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnSummary.Location = New System.Drawing.Point(0, 0)
        Me.pnSummary.Name = "pnSummary"
        Me.pnSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnSummary.Size = New System.Drawing.Size(896, 495)
        Me.pnSummary.TabIndex = 5
        '
        'lblFees
        '
        Me.lblFees.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFees.BackColor = System.Drawing.Color.White
        Me.lblFees.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFees.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFees.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFees.Location = New System.Drawing.Point(229, 433)
        Me.lblFees.Name = "lblFees"
        Me.lblFees.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFees.Size = New System.Drawing.Size(115, 18)
        Me.lblFees.TabIndex = 198
        Me.lblFees.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFeesQty
        '
        Me.lblFeesQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFeesQty.BackColor = System.Drawing.Color.White
        Me.lblFeesQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFeesQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFeesQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFeesQty.Location = New System.Drawing.Point(179, 433)
        Me.lblFeesQty.Name = "lblFeesQty"
        Me.lblFeesQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFeesQty.Size = New System.Drawing.Size(46, 18)
        Me.lblFeesQty.TabIndex = 197
        Me.lblFeesQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(59, 433)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(115, 19)
        Me.Label2.TabIndex = 196
        Me.Label2.Text = "Fees"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHedgeOpenRisked
        '
        Me.lblHedgeOpenRisked.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeOpenRisked.BackColor = System.Drawing.Color.White
        Me.lblHedgeOpenRisked.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeOpenRisked.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeOpenRisked.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeOpenRisked.Location = New System.Drawing.Point(341, 246)
        Me.lblHedgeOpenRisked.Name = "lblHedgeOpenRisked"
        Me.lblHedgeOpenRisked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeOpenRisked.Size = New System.Drawing.Size(115, 18)
        Me.lblHedgeOpenRisked.TabIndex = 195
        Me.lblHedgeOpenRisked.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label54
        '
        Me.Label54.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label54.Location = New System.Drawing.Point(50, 246)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(115, 19)
        Me.Label54.TabIndex = 194
        Me.Label54.Text = "Open Hedge Trades"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHedgeOpenQty
        '
        Me.lblHedgeOpenQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeOpenQty.BackColor = System.Drawing.Color.White
        Me.lblHedgeOpenQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeOpenQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeOpenQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeOpenQty.Location = New System.Drawing.Point(170, 246)
        Me.lblHedgeOpenQty.Name = "lblHedgeOpenQty"
        Me.lblHedgeOpenQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeOpenQty.Size = New System.Drawing.Size(46, 18)
        Me.lblHedgeOpenQty.TabIndex = 193
        Me.lblHedgeOpenQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeOpenPL
        '
        Me.lblHedgeOpenPL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeOpenPL.BackColor = System.Drawing.Color.White
        Me.lblHedgeOpenPL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeOpenPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeOpenPL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeOpenPL.Location = New System.Drawing.Point(689, 247)
        Me.lblHedgeOpenPL.Name = "lblHedgeOpenPL"
        Me.lblHedgeOpenPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeOpenPL.Size = New System.Drawing.Size(115, 18)
        Me.lblHedgeOpenPL.TabIndex = 192
        Me.lblHedgeOpenPL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeOPenPLPerc
        '
        Me.lblHedgeOPenPLPerc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeOPenPLPerc.BackColor = System.Drawing.Color.White
        Me.lblHedgeOPenPLPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeOPenPLPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeOPenPLPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeOPenPLPerc.Location = New System.Drawing.Point(810, 246)
        Me.lblHedgeOPenPLPerc.Name = "lblHedgeOPenPLPerc"
        Me.lblHedgeOPenPLPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeOPenPLPerc.Size = New System.Drawing.Size(62, 18)
        Me.lblHedgeOPenPLPerc.TabIndex = 191
        Me.lblHedgeOPenPLPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeOpenMargin
        '
        Me.lblHedgeOpenMargin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeOpenMargin.BackColor = System.Drawing.Color.White
        Me.lblHedgeOpenMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeOpenMargin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeOpenMargin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeOpenMargin.Location = New System.Drawing.Point(220, 246)
        Me.lblHedgeOpenMargin.Name = "lblHedgeOpenMargin"
        Me.lblHedgeOpenMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeOpenMargin.Size = New System.Drawing.Size(115, 18)
        Me.lblHedgeOpenMargin.TabIndex = 190
        Me.lblHedgeOpenMargin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeOpenRec
        '
        Me.lblHedgeOpenRec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeOpenRec.BackColor = System.Drawing.Color.White
        Me.lblHedgeOpenRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeOpenRec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeOpenRec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeOpenRec.Location = New System.Drawing.Point(462, 246)
        Me.lblHedgeOpenRec.Name = "lblHedgeOpenRec"
        Me.lblHedgeOpenRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeOpenRec.Size = New System.Drawing.Size(115, 18)
        Me.lblHedgeOpenRec.TabIndex = 189
        Me.lblHedgeOpenRec.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeOpenCosts
        '
        Me.lblHedgeOpenCosts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeOpenCosts.BackColor = System.Drawing.Color.White
        Me.lblHedgeOpenCosts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeOpenCosts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeOpenCosts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeOpenCosts.Location = New System.Drawing.Point(583, 247)
        Me.lblHedgeOpenCosts.Name = "lblHedgeOpenCosts"
        Me.lblHedgeOpenCosts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeOpenCosts.Size = New System.Drawing.Size(100, 18)
        Me.lblHedgeOpenCosts.TabIndex = 188
        Me.lblHedgeOpenCosts.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeClosedRisked
        '
        Me.lblHedgeClosedRisked.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeClosedRisked.BackColor = System.Drawing.Color.White
        Me.lblHedgeClosedRisked.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeClosedRisked.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeClosedRisked.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeClosedRisked.Location = New System.Drawing.Point(341, 223)
        Me.lblHedgeClosedRisked.Name = "lblHedgeClosedRisked"
        Me.lblHedgeClosedRisked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeClosedRisked.Size = New System.Drawing.Size(115, 18)
        Me.lblHedgeClosedRisked.TabIndex = 187
        Me.lblHedgeClosedRisked.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label40
        '
        Me.Label40.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label40.Location = New System.Drawing.Point(50, 223)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(115, 19)
        Me.Label40.TabIndex = 186
        Me.Label40.Text = "Closed Hedge Trades"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHedgeClosedQty
        '
        Me.lblHedgeClosedQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeClosedQty.BackColor = System.Drawing.Color.White
        Me.lblHedgeClosedQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeClosedQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeClosedQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeClosedQty.Location = New System.Drawing.Point(170, 223)
        Me.lblHedgeClosedQty.Name = "lblHedgeClosedQty"
        Me.lblHedgeClosedQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeClosedQty.Size = New System.Drawing.Size(46, 18)
        Me.lblHedgeClosedQty.TabIndex = 185
        Me.lblHedgeClosedQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeClosedPL
        '
        Me.lblHedgeClosedPL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeClosedPL.BackColor = System.Drawing.Color.White
        Me.lblHedgeClosedPL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeClosedPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeClosedPL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeClosedPL.Location = New System.Drawing.Point(689, 224)
        Me.lblHedgeClosedPL.Name = "lblHedgeClosedPL"
        Me.lblHedgeClosedPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeClosedPL.Size = New System.Drawing.Size(115, 18)
        Me.lblHedgeClosedPL.TabIndex = 184
        Me.lblHedgeClosedPL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeClosedPLPerc
        '
        Me.lblHedgeClosedPLPerc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeClosedPLPerc.BackColor = System.Drawing.Color.White
        Me.lblHedgeClosedPLPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeClosedPLPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeClosedPLPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeClosedPLPerc.Location = New System.Drawing.Point(810, 223)
        Me.lblHedgeClosedPLPerc.Name = "lblHedgeClosedPLPerc"
        Me.lblHedgeClosedPLPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeClosedPLPerc.Size = New System.Drawing.Size(62, 18)
        Me.lblHedgeClosedPLPerc.TabIndex = 183
        Me.lblHedgeClosedPLPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeClosedMargin
        '
        Me.lblHedgeClosedMargin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeClosedMargin.BackColor = System.Drawing.Color.White
        Me.lblHedgeClosedMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeClosedMargin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeClosedMargin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeClosedMargin.Location = New System.Drawing.Point(220, 223)
        Me.lblHedgeClosedMargin.Name = "lblHedgeClosedMargin"
        Me.lblHedgeClosedMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeClosedMargin.Size = New System.Drawing.Size(115, 18)
        Me.lblHedgeClosedMargin.TabIndex = 182
        Me.lblHedgeClosedMargin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeClosedRec
        '
        Me.lblHedgeClosedRec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeClosedRec.BackColor = System.Drawing.Color.White
        Me.lblHedgeClosedRec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeClosedRec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeClosedRec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeClosedRec.Location = New System.Drawing.Point(462, 223)
        Me.lblHedgeClosedRec.Name = "lblHedgeClosedRec"
        Me.lblHedgeClosedRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeClosedRec.Size = New System.Drawing.Size(115, 18)
        Me.lblHedgeClosedRec.TabIndex = 181
        Me.lblHedgeClosedRec.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHedgeClosedCosts
        '
        Me.lblHedgeClosedCosts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHedgeClosedCosts.BackColor = System.Drawing.Color.White
        Me.lblHedgeClosedCosts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeClosedCosts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHedgeClosedCosts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHedgeClosedCosts.Location = New System.Drawing.Point(583, 224)
        Me.lblHedgeClosedCosts.Name = "lblHedgeClosedCosts"
        Me.lblHedgeClosedCosts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHedgeClosedCosts.Size = New System.Drawing.Size(100, 18)
        Me.lblHedgeClosedCosts.TabIndex = 180
        Me.lblHedgeClosedCosts.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStartDate1
        '
        Me.lblStartDate1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblStartDate1.AutoSize = True
        Me.lblStartDate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblStartDate1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDate1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartDate1.Location = New System.Drawing.Point(595, 31)
        Me.lblStartDate1.Name = "lblStartDate1"
        Me.lblStartDate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartDate1.Size = New System.Drawing.Size(32, 13)
        Me.lblStartDate1.TabIndex = 176
        Me.lblStartDate1.Text = "date"
        '
        '_Label23_1
        '
        Me._Label23_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._Label23_1.AutoSize = True
        Me._Label23_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label23_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label23_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_1.Location = New System.Drawing.Point(463, 31)
        Me._Label23_1.Name = "_Label23_1"
        Me._Label23_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_1.Size = New System.Drawing.Size(130, 13)
        Me._Label23_1.TabIndex = 175
        Me._Label23_1.Text = "Commencement Date:"
        Me._Label23_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(697, 442)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(174, 19)
        Me.Label1.TabIndex = 150
        Me.Label1.Text = "* Current Value of Open Trades."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAdjustTotal
        '
        Me.lblAdjustTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdjustTotal.BackColor = System.Drawing.Color.White
        Me.lblAdjustTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdjustTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdjustTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdjustTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAdjustTotal.Location = New System.Drawing.Point(229, 456)
        Me.lblAdjustTotal.Name = "lblAdjustTotal"
        Me.lblAdjustTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAdjustTotal.Size = New System.Drawing.Size(115, 18)
        Me.lblAdjustTotal.TabIndex = 145
        Me.lblAdjustTotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(179, 456)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(46, 19)
        Me.Label21.TabIndex = 144
        Me.Label21.Text = "Total :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label65
        '
        Me.Label65.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label65.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label65.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label65.Location = New System.Drawing.Point(232, 333)
        Me.Label65.Name = "Label65"
        Me.Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label65.Size = New System.Drawing.Size(103, 19)
        Me.Label65.TabIndex = 143
        Me.Label65.Text = "Invested"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label38
        '
        Me.Label38.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label38.Location = New System.Drawing.Point(180, 333)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(46, 19)
        Me.Label38.TabIndex = 142
        Me.Label38.Text = "Qty"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label72
        '
        Me.Label72.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label72.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label72.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label72.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label72.Location = New System.Drawing.Point(50, 101)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label72.Size = New System.Drawing.Size(115, 19)
        Me.Label72.TabIndex = 135
        Me.Label72.Text = "Closed Trades"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label70
        '
        Me.Label70.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label70.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label70.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label70.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label70.Location = New System.Drawing.Point(49, 125)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label70.Size = New System.Drawing.Size(115, 19)
        Me.Label70.TabIndex = 134
        Me.Label70.Text = "Lightens"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label69
        '
        Me.Label69.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label69.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label69.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label69.Location = New System.Drawing.Point(50, 151)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label69.Size = New System.Drawing.Size(115, 19)
        Me.Label69.TabIndex = 133
        Me.Label69.Text = "Open Trades"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label68
        '
        Me.Label68.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label68.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label68.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label68.Location = New System.Drawing.Point(50, 175)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label68.Size = New System.Drawing.Size(115, 19)
        Me.Label68.TabIndex = 132
        Me.Label68.Text = "Dividends"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label67
        '
        Me.Label67.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label67.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label67.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label67.Location = New System.Drawing.Point(59, 359)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label67.Size = New System.Drawing.Size(115, 19)
        Me.Label67.TabIndex = 131
        Me.Label67.Text = "Initial Capital"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label66
        '
        Me.Label66.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label66.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label66.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label66.Location = New System.Drawing.Point(59, 384)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(115, 19)
        Me.Label66.TabIndex = 130
        Me.Label66.Text = "Capital Added"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label60
        '
        Me.Label60.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label60.Location = New System.Drawing.Point(59, 409)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(115, 19)
        Me.Label60.TabIndex = 129
        Me.Label60.Text = "Capital Withdrawn"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label59
        '
        Me.Label59.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label59.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label59.Location = New System.Drawing.Point(170, 273)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(46, 19)
        Me.Label59.TabIndex = 128
        Me.Label59.Text = "Totals :"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label58
        '
        Me.Label58.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label58.Location = New System.Drawing.Point(170, 75)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(46, 19)
        Me.Label58.TabIndex = 127
        Me.Label58.Text = "Qty"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMargAllSum
        '
        Me.lblMargAllSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMargAllSum.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblMargAllSum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMargAllSum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMargAllSum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMargAllSum.Location = New System.Drawing.Point(220, 75)
        Me.lblMargAllSum.Name = "lblMargAllSum"
        Me.lblMargAllSum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMargAllSum.Size = New System.Drawing.Size(115, 18)
        Me.lblMargAllSum.TabIndex = 126
        Me.lblMargAllSum.Text = "Margin Allocated"
        Me.lblMargAllSum.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label52
        '
        Me.Label52.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label52.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label52.Location = New System.Drawing.Point(462, 75)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(115, 18)
        Me.Label52.TabIndex = 125
        Me.Label52.Text = "Received"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label51
        '
        Me.Label51.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label51.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label51.Location = New System.Drawing.Point(689, 76)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(115, 18)
        Me.Label51.TabIndex = 124
        Me.Label51.Text = "Net Profit $"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label46
        '
        Me.Label46.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label46.Location = New System.Drawing.Point(810, 75)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(62, 19)
        Me.Label46.TabIndex = 123
        Me.Label46.Text = "Profit %"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCTradesQty
        '
        Me.lblCTradesQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCTradesQty.BackColor = System.Drawing.Color.White
        Me.lblCTradesQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCTradesQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCTradesQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCTradesQty.Location = New System.Drawing.Point(169, 101)
        Me.lblCTradesQty.Name = "lblCTradesQty"
        Me.lblCTradesQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCTradesQty.Size = New System.Drawing.Size(46, 18)
        Me.lblCTradesQty.TabIndex = 122
        Me.lblCTradesQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCTradesPL
        '
        Me.lblCTradesPL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCTradesPL.BackColor = System.Drawing.Color.White
        Me.lblCTradesPL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCTradesPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCTradesPL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCTradesPL.Location = New System.Drawing.Point(689, 102)
        Me.lblCTradesPL.Name = "lblCTradesPL"
        Me.lblCTradesPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCTradesPL.Size = New System.Drawing.Size(115, 18)
        Me.lblCTradesPL.TabIndex = 121
        Me.lblCTradesPL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCTradesPLPerc
        '
        Me.lblCTradesPLPerc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCTradesPLPerc.BackColor = System.Drawing.Color.White
        Me.lblCTradesPLPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCTradesPLPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCTradesPLPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCTradesPLPerc.Location = New System.Drawing.Point(810, 100)
        Me.lblCTradesPLPerc.Name = "lblCTradesPLPerc"
        Me.lblCTradesPLPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCTradesPLPerc.Size = New System.Drawing.Size(62, 18)
        Me.lblCTradesPLPerc.TabIndex = 120
        Me.lblCTradesPLPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPSellsQty
        '
        Me.lblPSellsQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPSellsQty.BackColor = System.Drawing.Color.White
        Me.lblPSellsQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPSellsQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPSellsQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPSellsQty.Location = New System.Drawing.Point(170, 126)
        Me.lblPSellsQty.Name = "lblPSellsQty"
        Me.lblPSellsQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPSellsQty.Size = New System.Drawing.Size(46, 18)
        Me.lblPSellsQty.TabIndex = 119
        Me.lblPSellsQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPSellsPL
        '
        Me.lblPSellsPL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPSellsPL.BackColor = System.Drawing.Color.White
        Me.lblPSellsPL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPSellsPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPSellsPL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPSellsPL.Location = New System.Drawing.Point(689, 126)
        Me.lblPSellsPL.Name = "lblPSellsPL"
        Me.lblPSellsPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPSellsPL.Size = New System.Drawing.Size(115, 18)
        Me.lblPSellsPL.TabIndex = 118
        Me.lblPSellsPL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPSellsPLPerc
        '
        Me.lblPSellsPLPerc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPSellsPLPerc.BackColor = System.Drawing.Color.White
        Me.lblPSellsPLPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPSellsPLPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPSellsPLPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPSellsPLPerc.Location = New System.Drawing.Point(810, 126)
        Me.lblPSellsPLPerc.Name = "lblPSellsPLPerc"
        Me.lblPSellsPLPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPSellsPLPerc.Size = New System.Drawing.Size(62, 18)
        Me.lblPSellsPLPerc.TabIndex = 117
        Me.lblPSellsPLPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCHoldQty
        '
        Me.lblCHoldQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCHoldQty.BackColor = System.Drawing.Color.White
        Me.lblCHoldQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCHoldQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCHoldQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCHoldQty.Location = New System.Drawing.Point(170, 150)
        Me.lblCHoldQty.Name = "lblCHoldQty"
        Me.lblCHoldQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCHoldQty.Size = New System.Drawing.Size(46, 18)
        Me.lblCHoldQty.TabIndex = 116
        Me.lblCHoldQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCHoldPL
        '
        Me.lblCHoldPL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCHoldPL.BackColor = System.Drawing.Color.White
        Me.lblCHoldPL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCHoldPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCHoldPL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCHoldPL.Location = New System.Drawing.Point(689, 152)
        Me.lblCHoldPL.Name = "lblCHoldPL"
        Me.lblCHoldPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCHoldPL.Size = New System.Drawing.Size(115, 18)
        Me.lblCHoldPL.TabIndex = 115
        Me.lblCHoldPL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCHoldPLPerc
        '
        Me.lblCHoldPLPerc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCHoldPLPerc.BackColor = System.Drawing.Color.White
        Me.lblCHoldPLPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCHoldPLPerc.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
