<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPyramid
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtComments As System.Windows.Forms.TextBox
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents picArrowTotal As System.Windows.Forms.PictureBox
    Public WithEvents picFull As System.Windows.Forms.PictureBox
    Public WithEvents picAvail As System.Windows.Forms.PictureBox
    Public WithEvents picArrowBrokerage As System.Windows.Forms.PictureBox
    Public WithEvents txtPyrPerc As System.Windows.Forms.TextBox
    Public WithEvents cmbPyrCode As System.Windows.Forms.ComboBox
    Public WithEvents txtPrice As System.Windows.Forms.TextBox
    Public WithEvents txtQuantity As System.Windows.Forms.TextBox
    Public WithEvents txtBrokerage As System.Windows.Forms.TextBox
    Public WithEvents lblMVRPerc As System.Windows.Forms.Label
    Public WithEvents lblPercTrade As System.Windows.Forms.Label
    Public WithEvents lblCompletedTrade As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents lblTotalPos As System.Windows.Forms.Label
    Public WithEvents lblTPos As System.Windows.Forms.Label
    Public WithEvents lblMargin As System.Windows.Forms.Label
    Public WithEvents lblMarginValue As System.Windows.Forms.Label
    Public WithEvents lblMVR As System.Windows.Forms.Label
    Public WithEvents lblExp As System.Windows.Forms.Label
    Public WithEvents lblExposure As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents _Label8_0 As System.Windows.Forms.Label
    Public WithEvents lblTradeValue As System.Windows.Forms.Label
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents lblCurrentValue As System.Windows.Forms.Label
    Public WithEvents lblMV As System.Windows.Forms.Label
    Public WithEvents lblHistory As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents lblShareCode As System.Windows.Forms.Label
    Public WithEvents lblOriginalDate As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents picArrowAvailGreen As System.Windows.Forms.PictureBox
    Public WithEvents picArrowPS As System.Windows.Forms.PictureBox
    Public WithEvents picArrowMax As System.Windows.Forms.PictureBox
    Public WithEvents picArrowAvailRed As System.Windows.Forms.PictureBox
    Public WithEvents lblPPP As System.Windows.Forms.Label
    Public WithEvents lblPyrPercPlanned As System.Windows.Forms.Label
    Public WithEvents lblLev As System.Windows.Forms.Label
    Public WithEvents lblERisk As System.Windows.Forms.Label
    Public WithEvents lblEntryRisk As System.Windows.Forms.Label
    Public WithEvents lblPortfolioValue As System.Windows.Forms.Label
    Public WithEvents lblPortValue As System.Windows.Forms.Label
    Public WithEvents lblCARPerc As System.Windows.Forms.Label
    Public WithEvents lblcar As System.Windows.Forms.Label
    Public WithEvents lblCARPositionSize As System.Windows.Forms.Label
    Public WithEvents lblTValue As System.Windows.Forms.Label
    Public WithEvents lblAvailable As System.Windows.Forms.Label
    Public WithEvents lblMaxPosSize As System.Windows.Forms.Label
    Public WithEvents lblMax As System.Windows.Forms.Label
    Public WithEvents lblMarginAvail As System.Windows.Forms.Label
    Public WithEvents lblLeverage As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents picBackGround As System.Windows.Forms.Panel
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    Public WithEvents cmdCommit As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPyramid))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblPortfolioValue = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdPrintForm = New System.Windows.Forms.Button()
        Me.cmdCommit = New System.Windows.Forms.Button()
        Me.picBackGround = New System.Windows.Forms.Panel()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.DTPicker1 = New System.Windows.Forms.DateTimePicker()
        Me.picArrowTotal = New System.Windows.Forms.PictureBox()
        Me.picFull = New System.Windows.Forms.PictureBox()
        Me.picAvail = New System.Windows.Forms.PictureBox()
        Me.picArrowBrokerage = New System.Windows.Forms.PictureBox()
        Me.txtPyrPerc = New System.Windows.Forms.TextBox()
        Me.cmbPyrCode = New System.Windows.Forms.ComboBox()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.txtBrokerage = New System.Windows.Forms.TextBox()
        Me.lblMVRPerc = New System.Windows.Forms.Label()
        Me.lblPercTrade = New System.Windows.Forms.Label()
        Me.lblCompletedTrade = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblTotalPos = New System.Windows.Forms.Label()
        Me.lblTPos = New System.Windows.Forms.Label()
        Me.lblMargin = New System.Windows.Forms.Label()
        Me.lblMarginValue = New System.Windows.Forms.Label()
        Me.lblMVR = New System.Windows.Forms.Label()
        Me.lblExp = New System.Windows.Forms.Label()
        Me.lblExposure = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._Label8_0 = New System.Windows.Forms.Label()
        Me.lblTradeValue = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.lblCurrentValue = New System.Windows.Forms.Label()
        Me.lblMV = New System.Windows.Forms.Label()
        Me.lblHistory = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblShareCode = New System.Windows.Forms.Label()
        Me.lblOriginalDate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.picArrowAvailGreen = New System.Windows.Forms.PictureBox()
        Me.picArrowPS = New System.Windows.Forms.PictureBox()
        Me.picArrowMax = New System.Windows.Forms.PictureBox()
        Me.picArrowAvailRed = New System.Windows.Forms.PictureBox()
        Me.lblPyrPercPlanned = New System.Windows.Forms.Label()
        Me.lblLev = New System.Windows.Forms.Label()
        Me.lblEntryRisk = New System.Windows.Forms.Label()
        Me.lblPortValue = New System.Windows.Forms.Label()
        Me.lblCARPerc = New System.Windows.Forms.Label()
        Me.lblCARPositionSize = New System.Windows.Forms.Label()
        Me.lblTValue = New System.Windows.Forms.Label()
        Me.lblAvailable = New System.Windows.Forms.Label()
        Me.lblMaxPosSize = New System.Windows.Forms.Label()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.lblMarginAvail = New System.Windows.Forms.Label()
        Me.lblLeverage = New System.Windows.Forms.Label()
        Me.lbl_PctRisk = New System.Windows.Forms.Label()
        Me.lbl_DollarRisk = New System.Windows.Forms.Label()
        Me.lbl_StockRisk = New System.Windows.Forms.Label()
        Me.lblERisk = New System.Windows.Forms.Label()
        Me.lblcar = New System.Windows.Forms.Label()
        Me.lblPPP = New System.Windows.Forms.Label()
        Me.lbl_pct_risk_label = New System.Windows.Forms.Label()
        Me.lbl_dollarRisk_Label = New System.Windows.Forms.Label()
        Me.lbl_StockRisk_label = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.picBackGround.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame6.SuspendLayout()
        CType(Me.picArrowTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAvail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowBrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.picArrowAvailGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowAvailRed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPortfolioValue
        '
        Me.lblPortfolioValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblPortfolioValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortfolioValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPortfolioValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPortfolioValue.Location = New System.Drawing.Point(84, 24)
        Me.lblPortfolioValue.Name = "lblPortfolioValue"
        Me.lblPortfolioValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPortfolioValue.Size = New System.Drawing.Size(97, 20)
        Me.lblPortfolioValue.TabIndex = 42
        Me.lblPortfolioValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblPortfolioValue, "This is the Calculated Portfolio Value including the Available Cash Plus unrealis" & _
        "ed Profits and losses")
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(113, 513)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(75, 25)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save as potential pyramid trade")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdPrintForm
        '
        Me.cmdPrintForm.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintForm.Location = New System.Drawing.Point(16, 513)
        Me.cmdPrintForm.Name = "cmdPrintForm"
        Me.cmdPrintForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintForm.Size = New System.Drawing.Size(75, 25)
        Me.cmdPrintForm.TabIndex = 7
        Me.cmdPrintForm.Text = "&Print Form"
        Me.ToolTip1.SetToolTip(Me.cmdPrintForm, "Print This Form Now")
        Me.cmdPrintForm.UseVisualStyleBackColor = False
        '
        'cmdCommit
        '
        Me.cmdCommit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCommit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCommit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCommit.Location = New System.Drawing.Point(350, 513)
        Me.cmdCommit.Name = "cmdCommit"
        Me.cmdCommit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCommit.Size = New System.Drawing.Size(75, 25)
        Me.cmdCommit.TabIndex = 5
        Me.cmdCommit.Text = "Commi&t"
        Me.ToolTip1.SetToolTip(Me.cmdCommit, "Commit pyramid to portfolio")
        Me.cmdCommit.UseVisualStyleBackColor = False
        '
        'picBackGround
        '
        Me.picBackGround.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.picBackGround.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackGround.Controls.Add(Me.Frame7)
        Me.picBackGround.Controls.Add(Me.Frame6)
        Me.picBackGround.Controls.Add(Me.Frame1)
        Me.picBackGround.Controls.Add(Me.Frame2)
        Me.picBackGround.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBackGround.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picBackGround.Location = New System.Drawing.Point(16, 7)
        Me.picBackGround.Name = "picBackGround"
        Me.picBackGround.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBackGround.Size = New System.Drawing.Size(504, 485)
        Me.picBackGround.TabIndex = 9
        Me.picBackGround.TabStop = True
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame7.Controls.Add(Me.txtComments)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(16, 399)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(470, 72)
        Me.Frame7.TabIndex = 31
        Me.Frame7.TabStop = False
        Me.Frame7.Text = " Comments "
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComments.Location = New System.Drawing.Point(8, 16)
        Me.txtComments.MaxLength = 240
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.Size = New System.Drawing.Size(452, 49)
        Me.txtComments.TabIndex = 4
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Frame6.Controls.Add(Me.DTPicker1)
        Me.Frame6.Controls.Add(Me.picArrowTotal)
        Me.Frame6.Controls.Add(Me.picFull)
        Me.Frame6.Controls.Add(Me.picAvail)
        Me.Frame6.Controls.Add(Me.picArrowBrokerage)
        Me.Frame6.Controls.Add(Me.txtPyrPerc)
        Me.Frame6.Controls.Add(Me.cmbPyrCode)
        Me.Frame6.Controls.Add(Me.txtPrice)
        Me.Frame6.Controls.Add(Me.txtQuantity)
        Me.Frame6.Controls.Add(Me.txtBrokerage)
        Me.Frame6.Controls.Add(Me.lblMVRPerc)
        Me.Frame6.Controls.Add(Me.lblPercTrade)
        Me.Frame6.Controls.Add(Me.lblCompletedTrade)
        Me.Frame6.Controls.Add(Me.Label26)
        Me.Frame6.Controls.Add(Me.lblTotalPos)
        Me.Frame6.Controls.Add(Me.lblTPos)
        Me.Frame6.Controls.Add(Me.lblMargin)
        Me.Frame6.Controls.Add(Me.lblMarginValue)
        Me.Frame6.Controls.Add(Me.lblMVR)
        Me.Frame6.Controls.Add(Me.lblExp)
        Me.Frame6.Controls.Add(Me.lblExposure)
        Me.Frame6.Controls.Add(Me.Label14)
        Me.Frame6.Controls.Add(Me.Label12)
        Me.Frame6.Controls.Add(Me.Label10)
        Me.Frame6.Controls.Add(Me.Label13)
        Me.Frame6.Controls.Add(Me._Label8_0)
        Me.Frame6.Controls.Add(Me.lblTradeValue)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(16, 220)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(470, 170)
        Me.Frame6.TabIndex = 16
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Pyramid Transaction "
        '
        'DTPicker1
        '
        Me.DTPicker1.CustomFormat = "dd/mm/yyyy"
        Me.DTPicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPicker1.Location = New System.Drawing.Point(344, 22)
        Me.DTPicker1.Name = "DTPicker1"
        Me.DTPicker1.Size = New System.Drawing.Size(97, 20)
        Me.DTPicker1.TabIndex = 64
        Me.DTPicker1.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'picArrowTotal
        '
        Me.picArrowTotal.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowTotal.Image = CType(resources.GetObject("picArrowTotal.Image"), System.Drawing.Image)
        Me.picArrowTotal.Location = New System.Drawing.Point(448, 148)
        Me.picArrowTotal.Name = "picArrowTotal"
        Me.picArrowTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowTotal.Size = New System.Drawing.Size(14, 14)
        Me.picArrowTotal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowTotal.TabIndex = 64
        Me.picArrowTotal.TabStop = False
        Me.picArrowTotal.Visible = False
        '
        'picFull
        '
        Me.picFull.BackColor = System.Drawing.SystemColors.Window
        Me.picFull.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFull.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picFull.Image = CType(resources.GetObject("picFull.Image"), System.Drawing.Image)
        Me.picFull.Location = New System.Drawing.Point(176, 47)
        Me.picFull.Name = "picFull"
        Me.picFull.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFull.Size = New System.Drawing.Size(23, 21)
        Me.picFull.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFull.TabIndex = 57
        Me.picFull.TabStop = False
        '
        'picAvail
        '
        Me.picAvail.BackColor = System.Drawing.SystemColors.Window
        Me.picAvail.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAvail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAvail.Image = CType(resources.GetObject("picAvail.Image"), System.Drawing.Image)
        Me.picAvail.Location = New System.Drawing.Point(208, 47)
        Me.picAvail.Name = "picAvail"
        Me.picAvail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAvail.Size = New System.Drawing.Size(23, 21)
        Me.picAvail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAvail.TabIndex = 56
        Me.picAvail.TabStop = False
        Me.picAvail.Visible = False
        '
        'picArrowBrokerage
        '
        Me.picArrowBrokerage.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowBrokerage.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowBrokerage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowBrokerage.Image = CType(resources.GetObject("picArrowBrokerage.Image"), System.Drawing.Image)
        Me.picArrowBrokerage.Location = New System.Drawing.Point(448, 98)
        Me.picArrowBrokerage.Name = "picArrowBrokerage"
        Me.picArrowBrokerage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowBrokerage.Size = New System.Drawing.Size(14, 14)
        Me.picArrowBrokerage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowBrokerage.TabIndex = 55
        Me.picArrowBrokerage.TabStop = False
        Me.picArrowBrokerage.Visible = False
        '
        'txtPyrPerc
        '
        Me.txtPyrPerc.AcceptsReturn = True
        Me.txtPyrPerc.BackColor = System.Drawing.SystemColors.Window
        Me.txtPyrPerc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPyrPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPyrPerc.Location = New System.Drawing.Point(84, 47)
        Me.txtPyrPerc.MaxLength = 0
        Me.txtPyrPerc.Name = "txtPyrPerc"
        Me.txtPyrPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPyrPerc.Size = New System.Drawing.Size(71, 20)
        Me.txtPyrPerc.TabIndex = 48
        Me.txtPyrPerc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbPyrCode
        '
        Me.cmbPyrCode.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPyrCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPyrCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPyrCode.Location = New System.Drawing.Point(84, 24)
        Me.cmbPyrCode.Name = "cmbPyrCode"
        Me.cmbPyrCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPyrCode.Size = New System.Drawing.Size(148, 21)
        Me.cmbPyrCode.TabIndex = 45
        '
        'txtPrice
        '
        Me.txtPrice.AcceptsReturn = True
        Me.txtPrice.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrice.Location = New System.Drawing.Point(344, 47)
        Me.txtPrice.MaxLength = 0
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrice.Size = New System.Drawing.Size(97, 20)
        Me.txtPrice.TabIndex = 1
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtQuantity
        '
        Me.txtQuantity.AcceptsReturn = True
        Me.txtQuantity.BackColor = System.Drawing.SystemColors.Window
        Me.txtQuantity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQuantity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQuantity.Location = New System.Drawing.Point(344, 71)
        Me.txtQuantity.MaxLength = 11
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQuantity.Size = New System.Drawing.Size(97, 20)
        Me.txtQuantity.TabIndex = 2
        Me.txtQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBrokerage
        '
        Me.txtBrokerage.AcceptsReturn = True
        Me.txtBrokerage.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrokerage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBrokerage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBrokerage.Location = New System.Drawing.Point(344, 97)
        Me.txtBrokerage.MaxLength = 0
        Me.txtBrokerage.Name = "txtBrokerage"
        Me.txtBrokerage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBrokerage.Size = New System.Drawing.Size(97, 20)
        Me.txtBrokerage.TabIndex = 3
        Me.txtBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMVRPerc
        '
        Me.lblMVRPerc.BackColor = System.Drawing.SystemColors.Window
        Me.lblMVRPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMVRPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMVRPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMVRPerc.Location = New System.Drawing.Point(84, 98)
        Me.lblMVRPerc.Name = "lblMVRPerc"
        Me.lblMVRPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMVRPerc.Size = New System.Drawing.Size(71, 20)
        Me.lblMVRPerc.TabIndex = 59
        Me.lblMVRPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMVRPerc.Visible = False
        '
        'lblPercTrade
        '
        Me.lblPercTrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblPercTrade.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercTrade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercTrade.Location = New System.Drawing.Point(7, 51)
        Me.lblPercTrade.Name = "lblPercTrade"
        Me.lblPercTrade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercTrade.Size = New System.Drawing.Size(69, 15)
        Me.lblPercTrade.TabIndex = 49
        Me.lblPercTrade.Text = "Pyramid %"
        Me.lblPercTrade.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCompletedTrade
        '
        Me.lblCompletedTrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblCompletedTrade.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompletedTrade.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCompletedTrade.Location = New System.Drawing.Point(192, 80)
        Me.lblCompletedTrade.Name = "lblCompletedTrade"
        Me.lblCompletedTrade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompletedTrade.Size = New System.Drawing.Size(84, 32)
        Me.lblCompletedTrade.TabIndex = 17
        Me.lblCompletedTrade.Text = "Completed Trade"
        Me.lblCompletedTrade.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCompletedTrade.Visible = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 27)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(70, 15)
        Me.Label26.TabIndex = 46
        Me.Label26.Text = "Signal"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalPos
        '
        Me.lblTotalPos.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPos.Location = New System.Drawing.Point(344, 145)
        Me.lblTotalPos.Name = "lblTotalPos"
        Me.lblTotalPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPos.Size = New System.Drawing.Size(97, 20)
        Me.lblTotalPos.TabIndex = 30
        Me.lblTotalPos.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTPos
        '
        Me.lblTPos.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblTPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTPos.Location = New System.Drawing.Point(264, 146)
        Me.lblTPos.Name = "lblTPos"
        Me.lblTPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTPos.Size = New System.Drawing.Size(69, 15)
        Me.lblTPos.TabIndex = 29
        Me.lblTPos.Text = "Total Position"
        Me.lblTPos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMargin
        '
        Me.lblMargin.BackColor = System.Drawing.SystemColors.Window
        Me.lblMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMargin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMargin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMargin.Location = New System.Drawing.Point(84, 77)
        Me.lblMargin.Name = "lblMargin"
        Me.lblMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMargin.Size = New System.Drawing.Size(97, 20)
        Me.lblMargin.TabIndex = 28
        Me.lblMargin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMargin.Visible = False
        '
        'lblMarginValue
        '
        Me.lblMarginValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblMarginValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarginValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMarginValue.Location = New System.Drawing.Point(7, 78)
        Me.lblMarginValue.Name = "lblMarginValue"
        Me.lblMarginValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarginValue.Size = New System.Drawing.Size(69, 15)
        Me.lblMarginValue.TabIndex = 27
        Me.lblMarginValue.Text = "Margin Value"
        Me.lblMarginValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMarginValue.Visible = False
        '
        'lblMVR
        '
        Me.lblMVR.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblMVR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMVR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMVR.Location = New System.Drawing.Point(7, 99)
        Me.lblMVR.Name = "lblMVR"
        Me.lblMVR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMVR.Size = New System.Drawing.Size(69, 15)
        Me.lblMVR.TabIndex = 26
        Me.lblMVR.Text = "MVR %"
        Me.lblMVR.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMVR.Visible = False
        '
        'lblExp
        '
        Me.lblExp.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExp.Location = New System.Drawing.Point(8, 123)
        Me.lblExp.Name = "lblExp"
        Me.lblExp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExp.Size = New System.Drawing.Size(69, 15)
        Me.lblExp.TabIndex = 25
        Me.lblExp.Text = "Market Value"
        Me.lblExp.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblExp.Visible = False
        '
        'lblExposure
        '
        Me.lblExposure.BackColor = System.Drawing.SystemColors.Window
        Me.lblExposure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExposure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExposure.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblExposure.Location = New System.Drawing.Point(84, 122)
        Me.lblExposure.Name = "lblExposure"
        Me.lblExposure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExposure.Size = New System.Drawing.Size(97, 20)
        Me.lblExposure.TabIndex = 24
        Me.lblExposure.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblExposure.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(264, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(69, 15)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Date"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(264, 51)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(69, 15)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Price"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(264, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(69, 15)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Quantity"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(264, 98)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(69, 15)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Brokerage"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label8_0
        '
        Me._Label8_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me._Label8_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_0.Location = New System.Drawing.Point(264, 123)
        Me._Label8_0.Name = "_Label8_0"
        Me._Label8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_0.Size = New System.Drawing.Size(69, 15)
        Me._Label8_0.TabIndex = 19
        Me._Label8_0.Text = "Trade Value"
        Me._Label8_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTradeValue
        '
        Me.lblTradeValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblTradeValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTradeValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTradeValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTradeValue.Location = New System.Drawing.Point(344, 122)
        Me.lblTradeValue.Name = "lblTradeValue"
        Me.lblTradeValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTradeValue.Size = New System.Drawing.Size(97, 20)
        Me.lblTradeValue.TabIndex = 18
        Me.lblTradeValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame1.Controls.Add(Me.lblCurrentValue)
        Me.Frame1.Controls.Add(Me.lblMV)
        Me.Frame1.Controls.Add(Me.lblHistory)
        Me.Frame1.Controls.Add(Me.Label29)
        Me.Frame1.Controls.Add(Me.lblShareCode)
        Me.Frame1.Controls.Add(Me.lblOriginalDate)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 136)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(470, 78)
        Me.Frame1.TabIndex = 11
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Trade Details "
        '
        'lblCurrentValue
        '
        Me.lblCurrentValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblCurrentValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrentValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCurrentValue.Location = New System.Drawing.Point(344, 47)
        Me.lblCurrentValue.Name = "lblCurrentValue"
        Me.lblCurrentValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentValue.Size = New System.Drawing.Size(97, 20)
        Me.lblCurrentValue.TabIndex = 63
        Me.lblCurrentValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMV
        '
        Me.lblMV.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblMV.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMV.Location = New System.Drawing.Point(264, 47)
        Me.lblMV.Name = "lblMV"
        Me.lblMV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMV.Size = New System.Drawing.Size(72, 19)
        Me.lblMV.TabIndex = 62
        Me.lblMV.Text = "Market Value"
        Me.lblMV.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHistory
        '
        Me.lblHistory.BackColor = System.Drawing.SystemColors.Window
        Me.lblHistory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHistory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHistory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHistory.Location = New System.Drawing.Point(344, 24)
        Me.lblHistory.Name = "lblHistory"
        Me.lblHistory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHistory.Size = New System.Drawing.Size(97, 20)
        Me.lblHistory.TabIndex = 61
        Me.lblHistory.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(280, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(48, 19)
        Me.Label29.TabIndex = 60
        Me.Label29.Text = "History"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblShareCode
        '
        Me.lblShareCode.BackColor = System.Drawing.SystemColors.Window
        Me.lblShareCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShareCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShareCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblShareCode.Location = New System.Drawing.Point(84, 24)
        Me.lblShareCode.Name = "lblShareCode"
        Me.lblShareCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShareCode.Size = New System.Drawing.Size(71, 20)
        Me.lblShareCode.TabIndex = 15
        Me.lblShareCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblOriginalDate
        '
        Me.lblOriginalDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblOriginalDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOriginalDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOriginalDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblOriginalDate.Location = New System.Drawing.Point(84, 47)
        Me.lblOriginalDate.Name = "lblOriginalDate"
        Me.lblOriginalDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOriginalDate.Size = New System.Drawing.Size(71, 20)
        Me.lblOriginalDate.TabIndex = 14
        Me.lblOriginalDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(69, 19)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Date Opened"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(69, 19)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Code"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Frame2.Controls.Add(Me.picArrowAvailGreen)
        Me.Frame2.Controls.Add(Me.picArrowPS)
        Me.Frame2.Controls.Add(Me.picArrowMax)
        Me.Frame2.Controls.Add(Me.picArrowAvailRed)
        Me.Frame2.Controls.Add(Me.lblPyrPercPlanned)
        Me.Frame2.Controls.Add(Me.lblLev)
        Me.Frame2.Controls.Add(Me.lblEntryRisk)
        Me.Frame2.Controls.Add(Me.lblPortfolioValue)
        Me.Frame2.Controls.Add(Me.lblPortValue)
        Me.Frame2.Controls.Add(Me.lblCARPerc)
        Me.Frame2.Controls.Add(Me.lblCARPositionSize)
        Me.Frame2.Controls.Add(Me.lblTValue)
        Me.Frame2.Controls.Add(Me.lblAvailable)
        Me.Frame2.Controls.Add(Me.lblMaxPosSize)
        Me.Frame2.Controls.Add(Me.lblMax)
        Me.Frame2.Controls.Add(Me.lblMarginAvail)
        Me.Frame2.Controls.Add(Me.lblLeverage)
        Me.Frame2.Controls.Add(Me.lbl_PctRisk)
        Me.Frame2.Controls.Add(Me.lbl_DollarRisk)
        Me.Frame2.Controls.Add(Me.lbl_StockRisk)
        Me.Frame2.Controls.Add(Me.lblERisk)
        Me.Frame2.Controls.Add(Me.lblcar)
        Me.Frame2.Controls.Add(Me.lblPPP)
        Me.Frame2.Controls.Add(Me.lbl_pct_risk_label)
        Me.Frame2.Controls.Add(Me.lbl_dollarRisk_Label)
        Me.Frame2.Controls.Add(Me.lbl_StockRisk_label)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(16, 7)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(470, 123)
        Me.Frame2.TabIndex = 10
        Me.Frame2.TabStop = False
        Me.Frame2.Text = " Planned "
        '
        'picArrowAvailGreen
        '
        Me.picArrowAvailGreen.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowAvailGreen.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowAvailGreen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowAvailGreen.Image = CType(resources.GetObject("picArrowAvailGreen.Image"), System.Drawing.Image)
        Me.picArrowAvailGreen.Location = New System.Drawing.Point(448, 77)
        Me.picArrowAvailGreen.Name = "picArrowAvailGreen"
        Me.picArrowAvailGreen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowAvailGreen.Size = New System.Drawing.Size(14, 14)
        Me.picArrowAvailGreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowAvailGreen.TabIndex = 58
        Me.picArrowAvailGreen.TabStop = False
        Me.picArrowAvailGreen.Visible = False
        '
        'picArrowPS
        '
        Me.picArrowPS.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowPS.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowPS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowPS.Image = CType(resources.GetObject("picArrowPS.Image"), System.Drawing.Image)
        Me.picArrowPS.Location = New System.Drawing.Point(448, 27)
        Me.picArrowPS.Name = "picArrowPS"
        Me.picArrowPS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowPS.Size = New System.Drawing.Size(14, 14)
        Me.picArrowPS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowPS.TabIndex = 54
        Me.picArrowPS.TabStop = False
        Me.picArrowPS.Visible = False
        '
        'picArrowMax
        '
        Me.picArrowMax.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowMax.Image = CType(resources.GetObject("picArrowMax.Image"), System.Drawing.Image)
        Me.picArrowMax.Location = New System.Drawing.Point(448, 98)
        Me.picArrowMax.Name = "picArrowMax"
        Me.picArrowMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowMax.Size = New System.Drawing.Size(14, 14)
        Me.picArrowMax.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowMax.TabIndex = 53
        Me.picArrowMax.TabStop = False
        Me.picArrowMax.Visible = False
        '
        'picArrowAvailRed
        '
        Me.picArrowAvailRed.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowAvailRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowAvailRed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowAvailRed.Image = CType(resources.GetObject("picArrowAvailRed.Image"), System.Drawing.Image)
        Me.picArrowAvailRed.Location = New System.Drawing.Point(448, 77)
        Me.picArrowAvailRed.Name = "picArrowAvailRed"
        Me.picArrowAvailRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowAvailRed.Size = New System.Drawing.Size(14, 14)
        Me.picArrowAvailRed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowAvailRed.TabIndex = 52
        Me.picArrowAvailRed.TabStop = False
        Me.picArrowAvailRed.Visible = False
        '
        'lblPyrPercPlanned
        '
        Me.lblPyrPercPlanned.BackColor = System.Drawing.SystemColors.Window
        Me.lblPyrPercPlanned.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPyrPercPlanned.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPyrPercPlanned.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPyrPercPlanned.Location = New System.Drawing.Point(84, 97)
        Me.lblPyrPercPlanned.Name = "lblPyrPercPlanned"
        Me.lblPyrPercPlanned.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPyrPercPlanned.Size = New System.Drawing.Size(71, 20)
        Me.lblPyrPercPlanned.TabIndex = 50
        Me.lblPyrPercPlanned.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLev
        '
        Me.lblLev.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblLev.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLev.Location = New System.Drawing.Point(264, 47)
        Me.lblLev.Name = "lblLev"
        Me.lblLev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLev.Size = New System.Drawing.Size(72, 15)
        Me.lblLev.TabIndex = 47
        Me.lblLev.Text = "Leverage"
        Me.lblLev.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEntryRisk
        '
        Me.lblEntryRisk.BackColor = System.Drawing.SystemColors.Window
        Me.lblEntryRisk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEntryRisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEntryRisk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEntryRisk.Location = New System.Drawing.Point(84, 52)
        Me.lblEntryRisk.Name = "lblEntryRisk"
        Me.lblEntryRisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEntryRisk.Size = New System.Drawing.Size(71, 20)
        Me.lblEntryRisk.TabIndex = 43
        Me.lblEntryRisk.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPortValue
        '
        Me.lblPortValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblPortValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPortValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPortValue.Location = New System.Drawing.Point(7, 26)
        Me.lblPortValue.Name = "lblPortValue"
        Me.lblPortValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPortValue.Size = New System.Drawing.Size(69, 15)
        Me.lblPortValue.TabIndex = 41
        Me.lblPortValue.Text = "Portfolio"
        Me.lblPortValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCARPerc
        '
        Me.lblCARPerc.BackColor = System.Drawing.SystemColors.Window
        Me.lblCARPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCARPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCARPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCARPerc.Location = New System.Drawing.Point(84, 73)
        Me.lblCARPerc.Name = "lblCARPerc"
        Me.lblCARPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCARPerc.Size = New System.Drawing.Size(71, 20)
        Me.lblCARPerc.TabIndex = 40
        Me.lblCARPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCARPositionSize
        '
        Me.lblCARPositionSize.BackColor = System.Drawing.SystemColors.Window
        Me.lblCARPositionSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCARPositionSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCARPositionSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCARPositionSize.Location = New System.Drawing.Point(344, 24)
        Me.lblCARPositionSize.Name = "lblCARPositionSize"
        Me.lblCARPositionSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCARPositionSize.Size = New System.Drawing.Size(97, 20)
        Me.lblCARPositionSize.TabIndex = 38
        Me.lblCARPositionSize.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTValue
        '
        Me.lblTValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblTValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTValue.Location = New System.Drawing.Point(264, 26)
        Me.lblTValue.Name = "lblTValue"
        Me.lblTValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTValue.Size = New System.Drawing.Size(72, 15)
        Me.lblTValue.TabIndex = 37
        Me.lblTValue.Text = "Position Size"
        Me.lblTValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAvailable
        '
        Me.lblAvailable.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblAvailable.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAvailable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAvailable.Location = New System.Drawing.Point(264, 76)
        Me.lblAvailable.Name = "lblAvailable"
        Me.lblAvailable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAvailable.Size = New System.Drawing.Size(72, 15)
        Me.lblAvailable.TabIndex = 36
        Me.lblAvailable.Text = "Available"
        Me.lblAvailable.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMaxPosSize
        '
        Me.lblMaxPosSize.BackColor = System.Drawing.SystemColors.Window
        Me.lblMaxPosSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxPosSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxPosSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMaxPosSize.Location = New System.Drawing.Point(344, 97)
        Me.lblMaxPosSize.Name = "lblMaxPosSize"
        Me.lblMaxPosSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxPosSize.Size = New System.Drawing.Size(97, 20)
        Me.lblMaxPosSize.TabIndex = 35
        Me.lblMaxPosSize.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMax
        '
        Me.lblMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMax.Location = New System.Drawing.Point(264, 97)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMax.Size = New System.Drawing.Size(72, 15)
        Me.lblMax.TabIndex = 34
        Me.lblMax.Text = "Max Position"
        Me.lblMax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMarginAvail
        '
        Me.lblMarginAvail.BackColor = System.Drawing.SystemColors.Window
        Me.lblMarginAvail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMarginAvail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarginAvail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMarginAvail.Location = New System.Drawing.Point(344, 73)
        Me.lblMarginAvail.Name = "lblMarginAvail"
        Me.lblMarginAvail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarginAvail.Size = New System.Drawing.Size(97, 20)
        Me.lblMarginAvail.TabIndex = 33
        Me.lblMarginAvail.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLeverage
        '
        Me.lblLeverage.BackColor = System.Drawing.SystemColors.Window
        Me.lblLeverage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLeverage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLeverage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLeverage.Location = New System.Drawing.Point(344, 45)
        Me.lblLeverage.Name = "lblLeverage"
        Me.lblLeverage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLeverage.Size = New System.Drawing.Size(48, 20)
        Me.lblLeverage.TabIndex = 32
        Me.lblLeverage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_PctRisk
        '
        Me.lbl_PctRisk.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_PctRisk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PctRisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_PctRisk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_PctRisk.Location = New System.Drawing.Point(84, 53)
        Me.lbl_PctRisk.Name = "lbl_PctRisk"
        Me.lbl_PctRisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_PctRisk.Size = New System.Drawing.Size(71, 20)
        Me.lbl_PctRisk.TabIndex = 43
        Me.lbl_PctRisk.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl_PctRisk.Visible = False
        '
        'lbl_DollarRisk
        '
        Me.lbl_DollarRisk.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_DollarRisk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_DollarRisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_DollarRisk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_DollarRisk.Location = New System.Drawing.Point(84, 75)
        Me.lbl_DollarRisk.Name = "lbl_DollarRisk"
        Me.lbl_DollarRisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_DollarRisk.Size = New System.Drawing.Size(71, 20)
        Me.lbl_DollarRisk.TabIndex = 40
        Me.lbl_DollarRisk.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl_DollarRisk.Visible = False
        '
        'lbl_StockRisk
        '
        Me.lbl_StockRisk.BackColor = System.Drawing.SystemColors.Window
        Me.lbl_StockRisk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_StockRisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_StockRisk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_StockRisk.Location = New System.Drawing.Point(83, 96)
        Me.lbl_StockRisk.Name = "lbl_StockRisk"
        Me.lbl_StockRisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_StockRisk.Size = New System.Drawing.Size(71, 20)
        Me.lbl_StockRisk.TabIndex = 50
        Me.lbl_StockRisk.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl_StockRisk.Visible = False
        '
        'lblERisk
        '
        Me.lblERisk.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblERisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblERisk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblERisk.Location = New System.Drawing.Point(7, 54)
        Me.lblERisk.Name = "lblERisk"
        Me.lblERisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblERisk.Size = New System.Drawing.Size(69, 15)
        Me.lblERisk.TabIndex = 44
        Me.lblERisk.Text = "Entry Risk"
        Me.lblERisk.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblcar
        '
        Me.lblcar.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblcar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblcar.Location = New System.Drawing.Point(7, 76)
        Me.lblcar.Name = "lblcar"
        Me.lblcar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblcar.Size = New System.Drawing.Size(69, 15)
        Me.lblcar.TabIndex = 39
        Me.lblcar.Text = "CAR %"
        Me.lblcar.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPPP
        '
        Me.lblPPP.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblPPP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPPP.Location = New System.Drawing.Point(8, 97)
        Me.lblPPP.Name = "lblPPP"
        Me.lblPPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPPP.Size = New System.Drawing.Size(69, 15)
        Me.lblPPP.TabIndex = 51
        Me.lblPPP.Text = "Pyramid %"
        Me.lblPPP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_pct_risk_label
        '
        Me.lbl_pct_risk_label.AutoSize = True
        Me.lbl_pct_risk_label.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lbl_pct_risk_label.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_pct_risk_label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_pct_risk_label.Location = New System.Drawing.Point(9, 54)
        Me.lbl_pct_risk_label.Name = "lbl_pct_risk_label"
        Me.lbl_pct_risk_label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pct_risk_label.Size = New System.Drawing.Size(80, 13)
        Me.lbl_pct_risk_label.TabIndex = 44
        Me.lbl_pct_risk_label.Text = "Portfolio Risk %"
        Me.lbl_pct_risk_label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_dollarRisk_Label
        '
        Me.lbl_dollarRisk_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lbl_dollarRisk_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_dollarRisk_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_dollarRisk_Label.Location = New System.Drawing.Point(9, 76)
        Me.lbl_dollarRisk_Label.Name = "lbl_dollarRisk_Label"
        Me.lbl_dollarRisk_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_dollarRisk_Label.Size = New System.Drawing.Size(69, 15)
        Me.lbl_dollarRisk_Label.TabIndex = 39
        Me.lbl_dollarRisk_Label.Text = "$ Risk"
        Me.lbl_dollarRisk_Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_dollarRisk_Label.Visible = False
        '
        'lbl_StockRisk_label
        '
        Me.lbl_StockRisk_label.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lbl_StockRisk_label.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_StockRisk_label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_StockRisk_label.Location = New System.Drawing.Point(9, 97)
        Me.lbl_StockRisk_label.Name = "lbl_StockRisk_label"
        Me.lbl_StockRisk_label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_StockRisk_label.Size = New System.Drawing.Size(69, 15)
        Me.lbl_StockRisk_label.TabIndex = 51
        Me.lbl_StockRisk_label.Text = "Stock Risk"
        Me.lbl_StockRisk_label.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_StockRisk_label.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(445, 513)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'frmPyramid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(534, 543)
        Me.Controls.Add(Me.picBackGround)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdPrintForm)
        Me.Controls.Add(Me.cmdCommit)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPyramid"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pyramid Form"
        Me.picBackGround.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        CType(Me.picArrowTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAvail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowBrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.picArrowAvailGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowAvailRed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DTPicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents lbl_StockRisk As System.Windows.Forms.Label
    Public WithEvents lbl_PctRisk As System.Windows.Forms.Label
    Public WithEvents lbl_DollarRisk As System.Windows.Forms.Label
    Public WithEvents lbl_StockRisk_label As System.Windows.Forms.Label
    Public WithEvents lbl_pct_risk_label As System.Windows.Forms.Label
    Public WithEvents lbl_dollarRisk_Label As System.Windows.Forms.Label
End Class
