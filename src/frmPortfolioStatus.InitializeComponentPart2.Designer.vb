Partial Class frmPortfolioStatus
    Inherits System.Windows.Forms.Form
    
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.lblPLAvail_All.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPLAvail_All.Visible = False
        
        Me.lblPLAvail_High.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPLAvail_High.BackColor = System.Drawing.SystemColors.Window
        Me.lblPLAvail_High.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPLAvail_High.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPLAvail_High.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPLAvail_High.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPLAvail_High.Location = New System.Drawing.Point(411, 162)
        Me.lblPLAvail_High.Name = "lblPLAvail_High"
        Me.lblPLAvail_High.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPLAvail_High.Size = New System.Drawing.Size(106, 18)
        Me.lblPLAvail_High.TabIndex = 158
        Me.lblPLAvail_High.Text = "Label2"
        Me.lblPLAvail_High.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPLAvail_High.Visible = False
        
        Me.lblPLAvail_Med.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPLAvail_Med.BackColor = System.Drawing.SystemColors.Window
        Me.lblPLAvail_Med.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPLAvail_Med.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPLAvail_Med.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPLAvail_Med.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPLAvail_Med.Location = New System.Drawing.Point(299, 162)
        Me.lblPLAvail_Med.Name = "lblPLAvail_Med"
        Me.lblPLAvail_Med.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPLAvail_Med.Size = New System.Drawing.Size(106, 18)
        Me.lblPLAvail_Med.TabIndex = 157
        Me.lblPLAvail_Med.Text = "Label2"
        Me.lblPLAvail_Med.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPLAvail_Med.Visible = False
        
        Me.lblPLAvail_Low.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPLAvail_Low.BackColor = System.Drawing.SystemColors.Window
        Me.lblPLAvail_Low.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPLAvail_Low.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPLAvail_Low.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPLAvail_Low.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPLAvail_Low.Location = New System.Drawing.Point(190, 162)
        Me.lblPLAvail_Low.Name = "lblPLAvail_Low"
        Me.lblPLAvail_Low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPLAvail_Low.Size = New System.Drawing.Size(106, 18)
        Me.lblPLAvail_Low.TabIndex = 156
        Me.lblPLAvail_Low.Text = "Label2"
        Me.lblPLAvail_Low.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPLAvail_Low.Visible = False
        
        Me.txtMarginAvail_Low.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtMarginAvail_Low.BackColor = System.Drawing.SystemColors.Window
        Me.txtMarginAvail_Low.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMarginAvail_Low.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtMarginAvail_Low.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarginAvail_Low.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMarginAvail_Low.Location = New System.Drawing.Point(190, 119)
        Me.txtMarginAvail_Low.Name = "txtMarginAvail_Low"
        Me.txtMarginAvail_Low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMarginAvail_Low.Size = New System.Drawing.Size(106, 18)
        Me.txtMarginAvail_Low.TabIndex = 155
        Me.txtMarginAvail_Low.Text = "Label2"
        Me.txtMarginAvail_Low.TextAlign = System.Drawing.ContentAlignment.TopCenter
        
        Me.txtMarginAvail_Med.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtMarginAvail_Med.BackColor = System.Drawing.SystemColors.Window
        Me.txtMarginAvail_Med.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMarginAvail_Med.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtMarginAvail_Med.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarginAvail_Med.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMarginAvail_Med.Location = New System.Drawing.Point(300, 119)
        Me.txtMarginAvail_Med.Name = "txtMarginAvail_Med"
        Me.txtMarginAvail_Med.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMarginAvail_Med.Size = New System.Drawing.Size(106, 18)
        Me.txtMarginAvail_Med.TabIndex = 154
        Me.txtMarginAvail_Med.Text = "Label2"
        Me.txtMarginAvail_Med.TextAlign = System.Drawing.ContentAlignment.TopCenter
        
        Me.txtMarginAvail_High.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtMarginAvail_High.BackColor = System.Drawing.SystemColors.Window
        Me.txtMarginAvail_High.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMarginAvail_High.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtMarginAvail_High.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarginAvail_High.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMarginAvail_High.Location = New System.Drawing.Point(411, 119)
        Me.txtMarginAvail_High.Name = "txtMarginAvail_High"
        Me.txtMarginAvail_High.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMarginAvail_High.Size = New System.Drawing.Size(106, 18)
        Me.txtMarginAvail_High.TabIndex = 153
        Me.txtMarginAvail_High.Text = "Label2"
        Me.txtMarginAvail_High.TextAlign = System.Drawing.ContentAlignment.TopCenter
        
        Me.lblMarginAvail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblMarginAvail.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblMarginAvail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarginAvail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarginAvail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMarginAvail.Location = New System.Drawing.Point(75, 120)
        Me.lblMarginAvail.Name = "lblMarginAvail"
        Me.lblMarginAvail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarginAvail.Size = New System.Drawing.Size(97, 19)
        Me.lblMarginAvail.TabIndex = 151
        Me.lblMarginAvail.Text = "Available"
        Me.lblMarginAvail.TextAlign = System.Drawing.ContentAlignment.TopRight
        
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label20.Location = New System.Drawing.Point(75, 184)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(97, 19)
        Me.Label20.TabIndex = 62
        Me.Label20.Text = "Current MVR"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label20.Visible = False
        'lblTotalMVR
        Me.lblTotalMVR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblTotalMVR.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalMVR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalMVR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalMVR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalMVR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalMVR.Location = New System.Drawing.Point(547, 183)
        Me.lblTotalMVR.Name = "lblTotalMVR"
        Me.lblTotalMVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalMVR.Size = New System.Drawing.Size(106, 18)
        Me.lblTotalMVR.TabIndex = 61
        Me.lblTotalMVR.Text = "R 9,000,000.000"
        Me.lblTotalMVR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTotalMVR.Visible = False
        'lblHighMVR
        Me.lblHighMVR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblHighMVR.BackColor = System.Drawing.SystemColors.Window
        Me.lblHighMVR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHighMVR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHighMVR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHighMVR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHighMVR.Location = New System.Drawing.Point(411, 183)
        Me.lblHighMVR.Name = "lblHighMVR"
        Me.lblHighMVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHighMVR.Size = New System.Drawing.Size(106, 18)
        Me.lblHighMVR.TabIndex = 60
        Me.lblHighMVR.Text = "Label2"
        Me.lblHighMVR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblHighMVR.Visible = False
        'lblMedMVR
        Me.lblMedMVR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblMedMVR.BackColor = System.Drawing.SystemColors.Window
        Me.lblMedMVR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMedMVR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedMVR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedMVR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMedMVR.Location = New System.Drawing.Point(299, 183)
        Me.lblMedMVR.Name = "lblMedMVR"
        Me.lblMedMVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedMVR.Size = New System.Drawing.Size(106, 18)
        Me.lblMedMVR.TabIndex = 59
        Me.lblMedMVR.Text = "Label2"
        Me.lblMedMVR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMedMVR.Visible = False
        'lblLowMVR
        Me.lblLowMVR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblLowMVR.BackColor = System.Drawing.SystemColors.Window
        Me.lblLowMVR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLowMVR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLowMVR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowMVR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLowMVR.Location = New System.Drawing.Point(190, 183)
        Me.lblLowMVR.Name = "lblLowMVR"
        Me.lblLowMVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLowMVR.Size = New System.Drawing.Size(106, 18)
        Me.lblLowMVR.TabIndex = 58
        Me.lblLowMVR.Text = "Label2"
        Me.lblLowMVR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblLowMVR.Visible = False
        'Label14
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(75, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(97, 19)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "Market Value"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lblHighMV
        Me.lblHighMV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblHighMV.BackColor = System.Drawing.SystemColors.Window
        Me.lblHighMV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHighMV.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHighMV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHighMV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHighMV.Location = New System.Drawing.Point(411, 55)
        Me.lblHighMV.Name = "lblHighMV"
        Me.lblHighMV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHighMV.Size = New System.Drawing.Size(106, 18)
        Me.lblHighMV.TabIndex = 55
        Me.lblHighMV.Text = "Label2"
        Me.lblHighMV.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'lblMedMV
        Me.lblMedMV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblMedMV.BackColor = System.Drawing.SystemColors.Window
        Me.lblMedMV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMedMV.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedMV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedMV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMedMV.Location = New System.Drawing.Point(300, 55)
        Me.lblMedMV.Name = "lblMedMV"
        Me.lblMedMV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedMV.Size = New System.Drawing.Size(106, 18)
        Me.lblMedMV.TabIndex = 54
        Me.lblMedMV.Text = "Label2"
        Me.lblMedMV.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'lblLowMV
        Me.lblLowMV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblLowMV.BackColor = System.Drawing.SystemColors.Window
        Me.lblLowMV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLowMV.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLowMV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowMV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLowMV.Location = New System.Drawing.Point(190, 55)
        Me.lblLowMV.Name = "lblLowMV"
        Me.lblLowMV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLowMV.Size = New System.Drawing.Size(106, 18)
        Me.lblLowMV.TabIndex = 53
        Me.lblLowMV.Text = "Label2"
        Me.lblLowMV.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label8
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(474, 207)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(64, 19)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Invested:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lblPercInvested
        Me.lblPercInvested.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblPercInvested.BackColor = System.Drawing.SystemColors.Window
        Me.lblPercInvested.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPercInvested.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercInvested.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercInvested.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPercInvested.Location = New System.Drawing.Point(546, 205)
        Me.lblPercInvested.Name = "lblPercInvested"
        Me.lblPercInvested.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercInvested.Size = New System.Drawing.Size(106, 18)
        Me.lblPercInvested.TabIndex = 51
        Me.lblPercInvested.Text = "Label2"
        Me.lblPercInvested.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtCashAvail_Low
        Me.txtCashAvail_Low.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtCashAvail_Low.BackColor = System.Drawing.SystemColors.Window
        Me.txtCashAvail_Low.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCashAvail_Low.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCashAvail_Low.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashAvail_Low.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCashAvail_Low.Location = New System.Drawing.Point(190, 140)
        Me.txtCashAvail_Low.Name = "txtCashAvail_Low"
        Me.txtCashAvail_Low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCashAvail_Low.Size = New System.Drawing.Size(106, 18)
        Me.txtCashAvail_Low.TabIndex = 50
        Me.txtCashAvail_Low.Text = "Label2"
        Me.txtCashAvail_Low.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.txtCashAvail_Low.Visible = False
        'txtCashAvail_Med
        Me.txtCashAvail_Med.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtCashAvail_Med.BackColor = System.Drawing.SystemColors.Window
        Me.txtCashAvail_Med.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCashAvail_Med.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCashAvail_Med.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashAvail_Med.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCashAvail_Med.Location = New System.Drawing.Point(300, 140)
        Me.txtCashAvail_Med.Name = "txtCashAvail_Med"
        Me.txtCashAvail_Med.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCashAvail_Med.Size = New System.Drawing.Size(106, 18)
        Me.txtCashAvail_Med.TabIndex = 49
        Me.txtCashAvail_Med.Text = "Label2"
        Me.txtCashAvail_Med.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.txtCashAvail_Med.Visible = False
        'txtCashAvail_High
        Me.txtCashAvail_High.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtCashAvail_High.BackColor = System.Drawing.SystemColors.Window
        Me.txtCashAvail_High.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCashAvail_High.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCashAvail_High.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashAvail_High.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCashAvail_High.Location = New System.Drawing.Point(411, 140)
        Me.txtCashAvail_High.Name = "txtCashAvail_High"
        Me.txtCashAvail_High.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCashAvail_High.Size = New System.Drawing.Size(106, 18)
        Me.txtCashAvail_High.TabIndex = 48
        Me.txtCashAvail_High.Text = "Label2"
        Me.txtCashAvail_High.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.txtCashAvail_High.Visible = False
        'txtCashAvail_All
        Me.txtCashAvail_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtCashAvail_All.BackColor = System.Drawing.SystemColors.Window
        Me.txtCashAvail_All.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCashAvail_All.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCashAvail_All.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashAvail_All.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCashAvail_All.Location = New System.Drawing.Point(547, 140)
        Me.txtCashAvail_All.Name = "txtCashAvail_All"
        Me.txtCashAvail_All.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCashAvail_All.Size = New System.Drawing.Size(106, 18)
        Me.txtCashAvail_All.TabIndex = 47
        Me.txtCashAvail_All.Text = "R 9,000,000.000"
        Me.txtCashAvail_All.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.txtCashAvail_All.Visible = False
        'lblCashAvail
        Me.lblCashAvail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblCashAvail.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblCashAvail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCashAvail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCashAvail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCashAvail.Location = New System.Drawing.Point(75, 141)
        Me.lblCashAvail.Name = "lblCashAvail"
        Me.lblCashAvail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCashAvail.Size = New System.Drawing.Size(97, 19)
        Me.lblCashAvail.TabIndex = 46
        Me.lblCashAvail.Text = "Collateral Available"
        Me.lblCashAvail.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCashAvail.Visible = False
        'txtActTradesLow
        Me.txtActTradesLow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtActTradesLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtActTradesLow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActTradesLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtActTradesLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActTradesLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtActTradesLow.Location = New System.Drawing.Point(190, 33)
        Me.txtActTradesLow.Name = "txtActTradesLow"
        Me.txtActTradesLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtActTradesLow.Size = New System.Drawing.Size(106, 18)
        Me.txtActTradesLow.TabIndex = 45
        Me.txtActTradesLow.Text = "Label2"
        Me.txtActTradesLow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtActTradesMed
        Me.txtActTradesMed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtActTradesMed.BackColor = System.Drawing.SystemColors.Window
        Me.txtActTradesMed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActTradesMed.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtActTradesMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActTradesMed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtActTradesMed.Location = New System.Drawing.Point(300, 33)
        Me.txtActTradesMed.Name = "txtActTradesMed"
        Me.txtActTradesMed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtActTradesMed.Size = New System.Drawing.Size(106, 18)
        Me.txtActTradesMed.TabIndex = 44
        Me.txtActTradesMed.Text = "Label2"
        Me.txtActTradesMed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtActTradesHigh
        Me.txtActTradesHigh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtActTradesHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtActTradesHigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActTradesHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtActTradesHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActTradesHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtActTradesHigh.Location = New System.Drawing.Point(411, 33)
        Me.txtActTradesHigh.Name = "txtActTradesHigh"
        Me.txtActTradesHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtActTradesHigh.Size = New System.Drawing.Size(106, 18)
        Me.txtActTradesHigh.TabIndex = 43
        Me.txtActTradesHigh.Text = "Label2"
        Me.txtActTradesHigh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtActTradesTotal
        Me.txtActTradesTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtActTradesTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtActTradesTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActTradesTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtActTradesTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActTradesTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtActTradesTotal.Location = New System.Drawing.Point(548, 33)
        Me.txtActTradesTotal.Name = "txtActTradesTotal"
        Me.txtActTradesTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtActTradesTotal.Size = New System.Drawing.Size(106, 18)
        Me.txtActTradesTotal.TabIndex = 42
        Me.txtActTradesTotal.Text = "Label2"
        Me.txtActTradesTotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'lblMarginAllLow
        Me.lblMarginAllLow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblMarginAllLow.BackColor = System.Drawing.SystemColors.Window
        Me.lblMarginAllLow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMarginAllLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarginAllLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarginAllLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMarginAllLow.Location = New System.Drawing.Point(190, 97)
        Me.lblMarginAllLow.Name = "lblMarginAllLow"
        Me.lblMarginAllLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarginAllLow.Size = New System.Drawing.Size(106, 18)
        Me.lblMarginAllLow.TabIndex = 41
        Me.lblMarginAllLow.Text = "Label2"
        Me.lblMarginAllLow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'lblMarginAllMed
        Me.lblMarginAllMed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblMarginAllMed.BackColor = System.Drawing.SystemColors.Window
        Me.lblMarginAllMed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMarginAllMed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarginAllMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarginAllMed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMarginAllMed.Location = New System.Drawing.Point(300, 97)
        Me.lblMarginAllMed.Name = "lblMarginAllMed"
        Me.lblMarginAllMed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarginAllMed.Size = New System.Drawing.Size(106, 18)
        Me.lblMarginAllMed.TabIndex = 40
        Me.lblMarginAllMed.Text = "Label2"
        Me.lblMarginAllMed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'lblMarginAllHigh
        Me.lblMarginAllHigh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblMarginAllHigh.BackColor = System.Drawing.SystemColors.Window
        Me.lblMarginAllHigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMarginAllHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarginAllHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarginAllHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMarginAllHigh.Location = New System.Drawing.Point(411, 97)
        Me.lblMarginAllHigh.Name = "lblMarginAllHigh"
        Me.lblMarginAllHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarginAllHigh.Size = New System.Drawing.Size(106, 18)
        Me.lblMarginAllHigh.TabIndex = 39
        Me.lblMarginAllHigh.Text = "Label2"
        Me.lblMarginAllHigh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label37
        Me.Label37.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label37.Location = New System.Drawing.Point(187, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(106, 19)
        Me.Label37.TabIndex = 37
        Me.Label37.Text = "Low"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label36
        Me.Label36.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label36.Location = New System.Drawing.Point(299, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(106, 19)
        Me.Label36.TabIndex = 36
        Me.Label36.Text = "Medium"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label35
        Me.Label35.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label35.Location = New System.Drawing.Point(411, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(106, 19)
        Me.Label35.TabIndex = 35
        Me.Label35.Text = "High"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label34
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label34.Location = New System.Drawing.Point(547, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(106, 19)
        Me.Label34.TabIndex = 34
        Me.Label34.Text = "All"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label33
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label33.Location = New System.Drawing.Point(75, 34)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(97, 19)
        Me.Label33.TabIndex = 33
        Me.Label33.Text = "Open Trades"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lblMarginAll
        Me.lblMarginAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblMarginAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblMarginAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarginAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarginAll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMarginAll.Location = New System.Drawing.Point(75, 98)
        Me.lblMarginAll.Name = "lblMarginAll"
        Me.lblMarginAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarginAll.Size = New System.Drawing.Size(97, 19)
        Me.lblMarginAll.TabIndex = 32
        Me.lblMarginAll.Text = "Allocated"
        Me.lblMarginAll.TextAlign = System.Drawing.ContentAlignment.TopRight
        'gbPlanned
        Me.gbPlanned.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPlanned.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.gbPlanned.Controls.Add(Me.optHighMR)
        Me.gbPlanned.Controls.Add(Me.optLowMR)
        Me.gbPlanned.Controls.Add(Me.txtPlTradesLow)
        Me.gbPlanned.Controls.Add(Me.txtPlTradesMed)
        Me.gbPlanned.Controls.Add(Me.txtPlTradesHigh)
        Me.gbPlanned.Controls.Add(Me.txtPlTradesTotal)
        Me.gbPlanned.Controls.Add(Me.txtPlPercLow)
        Me.gbPlanned.Controls.Add(Me.txtPlPercMed)
        Me.gbPlanned.Controls.Add(Me.txtPlPercHigh)
        Me.gbPlanned.Controls.Add(Me.txtPlPercAllLow)
        Me.gbPlanned.Controls.Add(Me.txtPlPercAllMed)
        Me.gbPlanned.Controls.Add(Me.txtPlPercAllHigh)
        Me.gbPlanned.Controls.Add(Me.txtPlAmtLow)
        Me.gbPlanned.Controls.Add(Me.txtPlAmtMed)
        Me.gbPlanned.Controls.Add(Me.txtPlAmtHigh)
        Me.gbPlanned.Controls.Add(Me.txtPlTotalLow)
        Me.gbPlanned.Controls.Add(Me.txtPlTotalMed)
        Me.gbPlanned.Controls.Add(Me.txtPlTotalHigh)
        Me.gbPlanned.Controls.Add(Me.Label27)
        Me.gbPlanned.Controls.Add(Me.Label22)
        Me.gbPlanned.Controls.Add(Me.Label17)
        Me.gbPlanned.Controls.Add(Me.Label12)
        Me.gbPlanned.Controls.Add(Me.Label7)
        Me.gbPlanned.Controls.Add(Me.Label6)
        Me.gbPlanned.Controls.Add(Me.Label5)
        Me.gbPlanned.Controls.Add(Me.Label4)
        Me.gbPlanned.Controls.Add(Me.Label3)
        Me.gbPlanned.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPlanned.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbPlanned.Location = New System.Drawing.Point(48, 67)
        Me.gbPlanned.Name = "gbPlanned"
        Me.gbPlanned.Padding = New System.Windows.Forms.Padding(0)
        Me.gbPlanned.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbPlanned.Size = New System.Drawing.Size(812, 162)
        Me.gbPlanned.TabIndex = 5
        Me.gbPlanned.TabStop = False
        Me.gbPlanned.Text = " Planned "
        'optHighMR
        Me.optHighMR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.optHighMR.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optHighMR.Cursor = System.Windows.Forms.Cursors.Default
        Me.optHighMR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optHighMR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optHighMR.Location = New System.Drawing.Point(543, 129)
        Me.optHighMR.Name = "optHighMR"
        Me.optHighMR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optHighMR.Size = New System.Drawing.Size(113, 18)
        Me.optHighMR.TabIndex = 179
        Me.optHighMR.TabStop = True
        Me.optHighMR.Text = "High Market Risk"
        Me.optHighMR.UseVisualStyleBackColor = False
        Me.optHighMR.Visible = False
        'optLowMR
        Me.optLowMR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.optLowMR.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optLowMR.Checked = True
        Me.optLowMR.Cursor = System.Windows.Forms.Cursors.Default
        Me.optLowMR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLowMR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLowMR.Location = New System.Drawing.Point(543, 104)
        Me.optLowMR.Name = "optLowMR"
        Me.optLowMR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optLowMR.Size = New System.Drawing.Size(113, 18)
        Me.optLowMR.TabIndex = 178
        Me.optLowMR.TabStop = True
        Me.optLowMR.Text = "Low Market Risk"
        Me.optLowMR.UseVisualStyleBackColor = False
        Me.optLowMR.Visible = False
        'txtPlTradesLow
        Me.txtPlTradesLow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlTradesLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlTradesLow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlTradesLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlTradesLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlTradesLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlTradesLow.Location = New System.Drawing.Point(190, 34)
        Me.txtPlTradesLow.Name = "txtPlTradesLow"
        Me.txtPlTradesLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlTradesLow.Size = New System.Drawing.Size(106, 18)
        Me.txtPlTradesLow.TabIndex = 30
        Me.txtPlTradesLow.Text = "Label2"
        Me.txtPlTradesLow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlTradesMed
        Me.txtPlTradesMed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlTradesMed.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlTradesMed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlTradesMed.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlTradesMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlTradesMed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlTradesMed.Location = New System.Drawing.Point(302, 34)
        Me.txtPlTradesMed.Name = "txtPlTradesMed"
        Me.txtPlTradesMed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlTradesMed.Size = New System.Drawing.Size(106, 18)
        Me.txtPlTradesMed.TabIndex = 29
        Me.txtPlTradesMed.Text = "Label2"
        Me.txtPlTradesMed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlTradesHigh
        Me.txtPlTradesHigh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlTradesHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlTradesHigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlTradesHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlTradesHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlTradesHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlTradesHigh.Location = New System.Drawing.Point(413, 34)
        Me.txtPlTradesHigh.Name = "txtPlTradesHigh"
        Me.txtPlTradesHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlTradesHigh.Size = New System.Drawing.Size(106, 18)
        Me.txtPlTradesHigh.TabIndex = 28
        Me.txtPlTradesHigh.Text = "Label2"
        Me.txtPlTradesHigh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlTradesTotal
        Me.txtPlTradesTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlTradesTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlTradesTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlTradesTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlTradesTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlTradesTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlTradesTotal.Location = New System.Drawing.Point(550, 34)
        Me.txtPlTradesTotal.Name = "txtPlTradesTotal"
        Me.txtPlTradesTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlTradesTotal.Size = New System.Drawing.Size(106, 18)
        Me.txtPlTradesTotal.TabIndex = 27
        Me.txtPlTradesTotal.Text = "Label2"
        Me.txtPlTradesTotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlPercLow
        Me.txtPlPercLow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlPercLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlPercLow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlPercLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlPercLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlPercLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlPercLow.Location = New System.Drawing.Point(190, 82)
        Me.txtPlPercLow.Name = "txtPlPercLow"
        Me.txtPlPercLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlPercLow.Size = New System.Drawing.Size(106, 18)
        Me.txtPlPercLow.TabIndex = 26
        Me.txtPlPercLow.Text = "Label2"
        Me.txtPlPercLow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlPercMed
        Me.txtPlPercMed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlPercMed.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlPercMed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlPercMed.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlPercMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlPercMed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlPercMed.Location = New System.Drawing.Point(302, 82)
        Me.txtPlPercMed.Name = "txtPlPercMed"
        Me.txtPlPercMed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlPercMed.Size = New System.Drawing.Size(106, 18)
        Me.txtPlPercMed.TabIndex = 25
        Me.txtPlPercMed.Text = "Label2"
        Me.txtPlPercMed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlPercHigh
        Me.txtPlPercHigh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlPercHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlPercHigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlPercHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlPercHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlPercHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlPercHigh.Location = New System.Drawing.Point(413, 82)
        Me.txtPlPercHigh.Name = "txtPlPercHigh"
        Me.txtPlPercHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlPercHigh.Size = New System.Drawing.Size(106, 18)
        Me.txtPlPercHigh.TabIndex = 24
        Me.txtPlPercHigh.Text = "Label2"
        Me.txtPlPercHigh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlPercAllLow
        Me.txtPlPercAllLow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlPercAllLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlPercAllLow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlPercAllLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlPercAllLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlPercAllLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlPercAllLow.Location = New System.Drawing.Point(190, 58)
        Me.txtPlPercAllLow.Name = "txtPlPercAllLow"
        Me.txtPlPercAllLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlPercAllLow.Size = New System.Drawing.Size(106, 20)
        Me.txtPlPercAllLow.TabIndex = 23
        Me.txtPlPercAllLow.Text = "Label2"
        Me.txtPlPercAllLow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlPercAllMed
        Me.txtPlPercAllMed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlPercAllMed.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlPercAllMed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlPercAllMed.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlPercAllMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlPercAllMed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlPercAllMed.Location = New System.Drawing.Point(302, 58)
        Me.txtPlPercAllMed.Name = "txtPlPercAllMed"
        Me.txtPlPercAllMed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlPercAllMed.Size = New System.Drawing.Size(106, 20)
        Me.txtPlPercAllMed.TabIndex = 22
        Me.txtPlPercAllMed.Text = "Label2"
        Me.txtPlPercAllMed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlPercAllHigh
        Me.txtPlPercAllHigh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlPercAllHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlPercAllHigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlPercAllHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlPercAllHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlPercAllHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlPercAllHigh.Location = New System.Drawing.Point(413, 58)
        Me.txtPlPercAllHigh.Name = "txtPlPercAllHigh"
        Me.txtPlPercAllHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlPercAllHigh.Size = New System.Drawing.Size(106, 20)
        Me.txtPlPercAllHigh.TabIndex = 21
        Me.txtPlPercAllHigh.Text = "Label2"
        Me.txtPlPercAllHigh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlAmtLow
        Me.txtPlAmtLow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlAmtLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlAmtLow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlAmtLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlAmtLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlAmtLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlAmtLow.Location = New System.Drawing.Point(190, 131)
        Me.txtPlAmtLow.Name = "txtPlAmtLow"
        Me.txtPlAmtLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlAmtLow.Size = New System.Drawing.Size(106, 18)
        Me.txtPlAmtLow.TabIndex = 20
        Me.txtPlAmtLow.Text = "Label2"
        Me.txtPlAmtLow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlAmtMed
        Me.txtPlAmtMed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlAmtMed.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlAmtMed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlAmtMed.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlAmtMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlAmtMed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlAmtMed.Location = New System.Drawing.Point(302, 131)
        Me.txtPlAmtMed.Name = "txtPlAmtMed"
        Me.txtPlAmtMed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlAmtMed.Size = New System.Drawing.Size(106, 18)
        Me.txtPlAmtMed.TabIndex = 19
        Me.txtPlAmtMed.Text = "Label2"
        Me.txtPlAmtMed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlAmtHigh
        Me.txtPlAmtHigh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlAmtHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlAmtHigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlAmtHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlAmtHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlAmtHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlAmtHigh.Location = New System.Drawing.Point(413, 131)
        Me.txtPlAmtHigh.Name = "txtPlAmtHigh"
        Me.txtPlAmtHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlAmtHigh.Size = New System.Drawing.Size(106, 18)
        Me.txtPlAmtHigh.TabIndex = 18
        Me.txtPlAmtHigh.Text = "Label2"
        Me.txtPlAmtHigh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlTotalLow
        Me.txtPlTotalLow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlTotalLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlTotalLow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlTotalLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlTotalLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlTotalLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlTotalLow.Location = New System.Drawing.Point(190, 106)
        Me.txtPlTotalLow.Name = "txtPlTotalLow"
        Me.txtPlTotalLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlTotalLow.Size = New System.Drawing.Size(106, 18)
        Me.txtPlTotalLow.TabIndex = 17
        Me.txtPlTotalLow.Text = "Label2"
        Me.txtPlTotalLow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlTotalMed
        Me.txtPlTotalMed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlTotalMed.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlTotalMed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlTotalMed.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlTotalMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlTotalMed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlTotalMed.Location = New System.Drawing.Point(302, 106)
        Me.txtPlTotalMed.Name = "txtPlTotalMed"
        Me.txtPlTotalMed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlTotalMed.Size = New System.Drawing.Size(106, 18)
        Me.txtPlTotalMed.TabIndex = 16
        Me.txtPlTotalMed.Text = "Label2"
        Me.txtPlTotalMed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'txtPlTotalHigh
        Me.txtPlTotalHigh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPlTotalHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlTotalHigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlTotalHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPlTotalHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlTotalHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlTotalHigh.Location = New System.Drawing.Point(413, 106)
        Me.txtPlTotalHigh.Name = "txtPlTotalHigh"
        Me.txtPlTotalHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlTotalHigh.Size = New System.Drawing.Size(106, 18)
        Me.txtPlTotalHigh.TabIndex = 15
        Me.txtPlTotalHigh.Text = "Label2"
        Me.txtPlTotalHigh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label27
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label27.Location = New System.Drawing.Point(77, 106)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(97, 19)
        Me.Label27.TabIndex = 14
        Me.Label27.Text = "Risk Allocation"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label22
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label22.Location = New System.Drawing.Point(77, 131)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(97, 19)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Full Position Size"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label17
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(77, 58)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(97, 19)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Portfolio %"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
    End Sub
End Class
