<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSell
#Region "Windows Form Designer generated code "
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
	Public WithEvents picArrowAvailGreen As System.Windows.Forms.PictureBox
	Public WithEvents Picture5 As System.Windows.Forms.PictureBox
	Public WithEvents picArrowMax As System.Windows.Forms.PictureBox
	Public WithEvents picArrowTotal As System.Windows.Forms.PictureBox
	Public WithEvents Picture4 As System.Windows.Forms.PictureBox
	Public WithEvents picAvail As System.Windows.Forms.PictureBox
	Public WithEvents Picture3 As System.Windows.Forms.PictureBox
	Public WithEvents picArrowAvailRed As System.Windows.Forms.PictureBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents btnCancel As System.Windows.Forms.Button
	Public WithEvents btnPrintForm As System.Windows.Forms.Button
	Public WithEvents cmdCommit As System.Windows.Forms.Button
	Public WithEvents picArrowPS As System.Windows.Forms.PictureBox
	Public WithEvents lblEntryRisk As System.Windows.Forms.Label
	Public WithEvents lblERisk As System.Windows.Forms.Label
	Public WithEvents lblSellPercPlanned As System.Windows.Forms.Label
	Public WithEvents lblSPP As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents txtComments As System.Windows.Forms.TextBox
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents picArrowBrokerage As System.Windows.Forms.PictureBox
	Public WithEvents picFull As System.Windows.Forms.PictureBox
	Public WithEvents txtInterest As System.Windows.Forms.TextBox
	Public WithEvents cmbExitSignal As System.Windows.Forms.ComboBox
	Public WithEvents txtSellPerc As System.Windows.Forms.TextBox
	Public WithEvents txtBrokerage As System.Windows.Forms.TextBox
	Public WithEvents txtQuantity As System.Windows.Forms.TextBox
	Public WithEvents txtPrice As System.Windows.Forms.TextBox
	Public WithEvents lblCompletedTrade As System.Windows.Forms.Label
	Public WithEvents lblMarginValue As System.Windows.Forms.Label
	Public WithEvents lblMV As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents lblPercTrade As System.Windows.Forms.Label
	Public WithEvents lblTradeValue As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents lblProfitLoss As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblProfitLossPerc As System.Windows.Forms.Label
	Public WithEvents fmSell As System.Windows.Forms.GroupBox
	Public WithEvents picMaxQty As System.Windows.Forms.PictureBox
	Public WithEvents picCurrQty As System.Windows.Forms.PictureBox
	Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents lblHistory As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents lblCurrentQty As System.Windows.Forms.Label
	Public WithEvents lblMaxQty As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblOriginalDate As System.Windows.Forms.Label
	Public WithEvents lblShareCode As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Public CD1Print As System.Windows.Forms.PrintDialog
	Friend WithEvents DTPicker1 As System.Windows.Forms.DateTimePicker
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents lblTotalPaid As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents lblAvePrice As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSell))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSave = New System.Windows.Forms.Button
        Me.btnPrintForm = New System.Windows.Forms.Button
        Me.cmdCommit = New System.Windows.Forms.Button
        Me.picArrowAvailGreen = New System.Windows.Forms.PictureBox
        Me.Picture5 = New System.Windows.Forms.PictureBox
        Me.picArrowMax = New System.Windows.Forms.PictureBox
        Me.picArrowTotal = New System.Windows.Forms.PictureBox
        Me.Picture4 = New System.Windows.Forms.PictureBox
        Me.picAvail = New System.Windows.Forms.PictureBox
        Me.Picture3 = New System.Windows.Forms.PictureBox
        Me.picArrowAvailRed = New System.Windows.Forms.PictureBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Picture2 = New System.Windows.Forms.Panel
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.lblNoTrade = New System.Windows.Forms.Label
        Me.lblValidTrade = New System.Windows.Forms.Label
        Me.picArrowPS = New System.Windows.Forms.PictureBox
        Me.lblEntryRisk = New System.Windows.Forms.Label
        Me.lblERisk = New System.Windows.Forms.Label
        Me.lblSellPercPlanned = New System.Windows.Forms.Label
        Me.lblSPP = New System.Windows.Forms.Label
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.fmSell = New System.Windows.Forms.GroupBox
        Me.DTPicker1 = New System.Windows.Forms.DateTimePicker
        Me.picArrowBrokerage = New System.Windows.Forms.PictureBox
        Me.picFull = New System.Windows.Forms.PictureBox
        Me.txtInterest = New System.Windows.Forms.TextBox
        Me.cmbExitSignal = New System.Windows.Forms.ComboBox
        Me.txtSellPerc = New System.Windows.Forms.TextBox
        Me.txtBrokerage = New System.Windows.Forms.TextBox
        Me.txtQuantity = New System.Windows.Forms.TextBox
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.lblCompletedTrade = New System.Windows.Forms.Label
        Me.lblMarginValue = New System.Windows.Forms.Label
        Me.lblMV = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblPercTrade = New System.Windows.Forms.Label
        Me.lblTradeValue = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblProfitLoss = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblProfitLossPerc = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.picMaxQty = New System.Windows.Forms.PictureBox
        Me.picCurrQty = New System.Windows.Forms.PictureBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblHistory = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblCurrentQty = New System.Windows.Forms.Label
        Me.lblMaxQty = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblOriginalDate = New System.Windows.Forms.Label
        Me.lblShareCode = New System.Windows.Forms.Label
        Me.CD1Print = New System.Windows.Forms.PrintDialog
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblTotalPaid = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblAvePrice = New System.Windows.Forms.Label
        CType(Me.picArrowAvailGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAvail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowAvailRed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture2.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.picArrowPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame7.SuspendLayout()
        Me.fmSell.SuspendLayout()
        CType(Me.picArrowBrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFull, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.picMaxQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCurrQty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(109, 487)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(75, 25)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save as potential sell trade")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'btnPrintForm
        '
        Me.btnPrintForm.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrintForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPrintForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrintForm.Location = New System.Drawing.Point(16, 487)
        Me.btnPrintForm.Name = "btnPrintForm"
        Me.btnPrintForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrintForm.Size = New System.Drawing.Size(75, 25)
        Me.btnPrintForm.TabIndex = 10
        Me.btnPrintForm.Text = "&Print Form"
        Me.ToolTip1.SetToolTip(Me.btnPrintForm, "Print This Form Now")
        Me.btnPrintForm.UseVisualStyleBackColor = False
        '
        'cmdCommit
        '
        Me.cmdCommit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCommit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCommit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCommit.Location = New System.Drawing.Point(355, 487)
        Me.cmdCommit.Name = "cmdCommit"
        Me.cmdCommit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCommit.Size = New System.Drawing.Size(75, 25)
        Me.cmdCommit.TabIndex = 8
        Me.cmdCommit.Text = "&Commit"
        Me.ToolTip1.SetToolTip(Me.cmdCommit, "Commit sell to portfolio")
        Me.cmdCommit.UseVisualStyleBackColor = False
        '
        'picArrowAvailGreen
        '
        Me.picArrowAvailGreen.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowAvailGreen.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowAvailGreen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowAvailGreen.Image = CType(resources.GetObject("picArrowAvailGreen.Image"), System.Drawing.Image)
        Me.picArrowAvailGreen.Location = New System.Drawing.Point(216, 567)
        Me.picArrowAvailGreen.Name = "picArrowAvailGreen"
        Me.picArrowAvailGreen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowAvailGreen.Size = New System.Drawing.Size(14, 14)
        Me.picArrowAvailGreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowAvailGreen.TabIndex = 60
        Me.picArrowAvailGreen.TabStop = False
        Me.picArrowAvailGreen.Visible = False
        '
        'Picture5
        '
        Me.Picture5.BackColor = System.Drawing.SystemColors.Window
        Me.Picture5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture5.Image = CType(resources.GetObject("Picture5.Image"), System.Drawing.Image)
        Me.Picture5.Location = New System.Drawing.Point(216, 544)
        Me.Picture5.Name = "Picture5"
        Me.Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture5.Size = New System.Drawing.Size(14, 14)
        Me.Picture5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture5.TabIndex = 59
        Me.Picture5.TabStop = False
        Me.Picture5.Visible = False
        '
        'picArrowMax
        '
        Me.picArrowMax.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowMax.Image = CType(resources.GetObject("picArrowMax.Image"), System.Drawing.Image)
        Me.picArrowMax.Location = New System.Drawing.Point(240, 544)
        Me.picArrowMax.Name = "picArrowMax"
        Me.picArrowMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowMax.Size = New System.Drawing.Size(14, 14)
        Me.picArrowMax.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowMax.TabIndex = 58
        Me.picArrowMax.TabStop = False
        Me.picArrowMax.Visible = False
        '
        'picArrowTotal
        '
        Me.picArrowTotal.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowTotal.Image = CType(resources.GetObject("picArrowTotal.Image"), System.Drawing.Image)
        Me.picArrowTotal.Location = New System.Drawing.Point(296, 567)
        Me.picArrowTotal.Name = "picArrowTotal"
        Me.picArrowTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowTotal.Size = New System.Drawing.Size(14, 14)
        Me.picArrowTotal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowTotal.TabIndex = 57
        Me.picArrowTotal.TabStop = False
        Me.picArrowTotal.Visible = False
        '
        'Picture4
        '
        Me.Picture4.BackColor = System.Drawing.SystemColors.Window
        Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture4.Image = CType(resources.GetObject("Picture4.Image"), System.Drawing.Image)
        Me.Picture4.Location = New System.Drawing.Point(256, 567)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture4.Size = New System.Drawing.Size(23, 21)
        Me.Picture4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture4.TabIndex = 56
        Me.Picture4.TabStop = False
        Me.Picture4.Visible = False
        '
        'picAvail
        '
        Me.picAvail.BackColor = System.Drawing.SystemColors.Window
        Me.picAvail.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAvail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAvail.Image = CType(resources.GetObject("picAvail.Image"), System.Drawing.Image)
        Me.picAvail.Location = New System.Drawing.Point(264, 536)
        Me.picAvail.Name = "picAvail"
        Me.picAvail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAvail.Size = New System.Drawing.Size(23, 21)
        Me.picAvail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAvail.TabIndex = 55
        Me.picAvail.TabStop = False
        Me.picAvail.Visible = False
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.SystemColors.Window
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture3.Image = CType(resources.GetObject("Picture3.Image"), System.Drawing.Image)
        Me.Picture3.Location = New System.Drawing.Point(304, 536)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(14, 14)
        Me.Picture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture3.TabIndex = 54
        Me.Picture3.TabStop = False
        Me.Picture3.Visible = False
        '
        'picArrowAvailRed
        '
        Me.picArrowAvailRed.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowAvailRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowAvailRed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowAvailRed.Image = CType(resources.GetObject("picArrowAvailRed.Image"), System.Drawing.Image)
        Me.picArrowAvailRed.Location = New System.Drawing.Point(320, 552)
        Me.picArrowAvailRed.Name = "picArrowAvailRed"
        Me.picArrowAvailRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowAvailRed.Size = New System.Drawing.Size(14, 14)
        Me.picArrowAvailRed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowAvailRed.TabIndex = 53
        Me.picArrowAvailRed.TabStop = False
        Me.picArrowAvailRed.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(445, 487)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture2.Controls.Add(Me.Frame2)
        Me.Picture2.Controls.Add(Me.Frame7)
        Me.Picture2.Controls.Add(Me.fmSell)
        Me.Picture2.Controls.Add(Me.Frame1)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Location = New System.Drawing.Point(16, 7)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(504, 462)
        Me.Picture2.TabIndex = 12
        Me.Picture2.TabStop = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Frame2.Controls.Add(Me.lblNoTrade)
        Me.Frame2.Controls.Add(Me.lblValidTrade)
        Me.Frame2.Controls.Add(Me.picArrowPS)
        Me.Frame2.Controls.Add(Me.lblEntryRisk)
        Me.Frame2.Controls.Add(Me.lblERisk)
        Me.Frame2.Controls.Add(Me.lblSellPercPlanned)
        Me.Frame2.Controls.Add(Me.lblSPP)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(16, 7)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(473, 72)
        Me.Frame2.TabIndex = 47
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Planned "
        '
        'lblNoTrade
        '
        Me.lblNoTrade.BackColor = System.Drawing.SystemColors.Window
        Me.lblNoTrade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNoTrade.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNoTrade.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNoTrade.Location = New System.Drawing.Point(370, 24)
        Me.lblNoTrade.Name = "lblNoTrade"
        Me.lblNoTrade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNoTrade.Size = New System.Drawing.Size(71, 20)
        Me.lblNoTrade.TabIndex = 64
        Me.lblNoTrade.Text = "OK"
        Me.lblNoTrade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNoTrade.Visible = False
        '
        'lblValidTrade
        '
        Me.lblValidTrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblValidTrade.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValidTrade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValidTrade.Location = New System.Drawing.Point(302, 28)
        Me.lblValidTrade.Name = "lblValidTrade"
        Me.lblValidTrade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValidTrade.Size = New System.Drawing.Size(62, 20)
        Me.lblValidTrade.TabIndex = 63
        Me.lblValidTrade.Text = "Valid Trade"
        Me.lblValidTrade.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblValidTrade.Visible = False
        '
        'picArrowPS
        '
        Me.picArrowPS.BackColor = System.Drawing.SystemColors.Window
        Me.picArrowPS.Cursor = System.Windows.Forms.Cursors.Default
        Me.picArrowPS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picArrowPS.Image = CType(resources.GetObject("picArrowPS.Image"), System.Drawing.Image)
        Me.picArrowPS.Location = New System.Drawing.Point(160, 47)
        Me.picArrowPS.Name = "picArrowPS"
        Me.picArrowPS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picArrowPS.Size = New System.Drawing.Size(14, 14)
        Me.picArrowPS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArrowPS.TabIndex = 62
        Me.picArrowPS.TabStop = False
        '
        'lblEntryRisk
        '
        Me.lblEntryRisk.BackColor = System.Drawing.SystemColors.Window
        Me.lblEntryRisk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEntryRisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEntryRisk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEntryRisk.Location = New System.Drawing.Point(80, 24)
        Me.lblEntryRisk.Name = "lblEntryRisk"
        Me.lblEntryRisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEntryRisk.Size = New System.Drawing.Size(71, 20)
        Me.lblEntryRisk.TabIndex = 51
        Me.lblEntryRisk.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERisk
        '
        Me.lblERisk.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblERisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblERisk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblERisk.Location = New System.Drawing.Point(8, 26)
        Me.lblERisk.Name = "lblERisk"
        Me.lblERisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblERisk.Size = New System.Drawing.Size(64, 15)
        Me.lblERisk.TabIndex = 50
        Me.lblERisk.Text = "Entry Risk"
        Me.lblERisk.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSellPercPlanned
        '
        Me.lblSellPercPlanned.BackColor = System.Drawing.SystemColors.Window
        Me.lblSellPercPlanned.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSellPercPlanned.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSellPercPlanned.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSellPercPlanned.Location = New System.Drawing.Point(80, 45)
        Me.lblSellPercPlanned.Name = "lblSellPercPlanned"
        Me.lblSellPercPlanned.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSellPercPlanned.Size = New System.Drawing.Size(71, 20)
        Me.lblSellPercPlanned.TabIndex = 49
        Me.lblSellPercPlanned.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSPP
        '
        Me.lblSPP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblSPP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPP.Location = New System.Drawing.Point(8, 50)
        Me.lblSPP.Name = "lblSPP"
        Me.lblSPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPP.Size = New System.Drawing.Size(64, 15)
        Me.lblSPP.TabIndex = 48
        Me.lblSPP.Text = "Sell %"
        Me.lblSPP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame7.Controls.Add(Me.txtComments)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(16, 369)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(470, 81)
        Me.Frame7.TabIndex = 33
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
        Me.txtComments.Size = New System.Drawing.Size(452, 57)
        Me.txtComments.TabIndex = 7
        '
        'fmSell
        '
        Me.fmSell.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.fmSell.Controls.Add(Me.DTPicker1)
        Me.fmSell.Controls.Add(Me.picArrowBrokerage)
        Me.fmSell.Controls.Add(Me.picFull)
        Me.fmSell.Controls.Add(Me.txtInterest)
        Me.fmSell.Controls.Add(Me.cmbExitSignal)
        Me.fmSell.Controls.Add(Me.txtSellPerc)
        Me.fmSell.Controls.Add(Me.txtBrokerage)
        Me.fmSell.Controls.Add(Me.txtQuantity)
        Me.fmSell.Controls.Add(Me.txtPrice)
        Me.fmSell.Controls.Add(Me.lblCompletedTrade)
        Me.fmSell.Controls.Add(Me.lblMarginValue)
        Me.fmSell.Controls.Add(Me.lblMV)
        Me.fmSell.Controls.Add(Me.Label29)
        Me.fmSell.Controls.Add(Me.Label26)
        Me.fmSell.Controls.Add(Me.lblPercTrade)
        Me.fmSell.Controls.Add(Me.lblTradeValue)
        Me.fmSell.Controls.Add(Me.Label8)
        Me.fmSell.Controls.Add(Me.Label13)
        Me.fmSell.Controls.Add(Me.Label10)
        Me.fmSell.Controls.Add(Me.Label12)
        Me.fmSell.Controls.Add(Me.Label14)
        Me.fmSell.Controls.Add(Me.lblProfitLoss)
        Me.fmSell.Controls.Add(Me.Label15)
        Me.fmSell.Controls.Add(Me.Label2)
        Me.fmSell.Controls.Add(Me.lblProfitLossPerc)
        Me.fmSell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmSell.Location = New System.Drawing.Point(16, 191)
        Me.fmSell.Name = "fmSell"
        Me.fmSell.Padding = New System.Windows.Forms.Padding(0)
        Me.fmSell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmSell.Size = New System.Drawing.Size(470, 169)
        Me.fmSell.TabIndex = 18
        Me.fmSell.TabStop = False
        Me.fmSell.Text = " Sell / Lighten Transaction "
        '
        'DTPicker1
        '
        Me.DTPicker1.CustomFormat = "dd/mm/yyyy"
        Me.DTPicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPicker1.Location = New System.Drawing.Point(344, 22)
        Me.DTPicker1.Name = "DTPicker1"
        Me.DTPicker1.Size = New System.Drawing.Size(97, 20)
        Me.DTPicker1.TabIndex = 71
        Me.DTPicker1.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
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
        Me.picArrowBrokerage.TabIndex = 52
        Me.picArrowBrokerage.TabStop = False
        Me.picArrowBrokerage.Visible = False
        '
        'picFull
        '
        Me.picFull.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.picFull.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFull.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picFull.Image = CType(resources.GetObject("picFull.Image"), System.Drawing.Image)
        Me.picFull.Location = New System.Drawing.Point(176, 47)
        Me.picFull.Name = "picFull"
        Me.picFull.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFull.Size = New System.Drawing.Size(23, 21)
        Me.picFull.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFull.TabIndex = 46
        Me.picFull.TabStop = False
        '
        'txtInterest
        '
        Me.txtInterest.AcceptsReturn = True
        Me.txtInterest.BackColor = System.Drawing.SystemColors.Window
        Me.txtInterest.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInterest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInterest.Location = New System.Drawing.Point(344, 120)
        Me.txtInterest.MaxLength = 0
        Me.txtInterest.Name = "txtInterest"
        Me.txtInterest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInterest.Size = New System.Drawing.Size(97, 20)
        Me.txtInterest.TabIndex = 6
        Me.txtInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbExitSignal
        '
        Me.cmbExitSignal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbExitSignal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbExitSignal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbExitSignal.Location = New System.Drawing.Point(80, 24)
        Me.cmbExitSignal.Name = "cmbExitSignal"
        Me.cmbExitSignal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbExitSignal.Size = New System.Drawing.Size(153, 21)
        Me.cmbExitSignal.TabIndex = 0
        '
        'txtSellPerc
        '
        Me.txtSellPerc.AcceptsReturn = True
        Me.txtSellPerc.BackColor = System.Drawing.SystemColors.Window
        Me.txtSellPerc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSellPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSellPerc.Location = New System.Drawing.Point(80, 47)
        Me.txtSellPerc.MaxLength = 0
        Me.txtSellPerc.Name = "txtSellPerc"
        Me.txtSellPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSellPerc.Size = New System.Drawing.Size(71, 20)
        Me.txtSellPerc.TabIndex = 1
        Me.txtSellPerc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.txtBrokerage.TabIndex = 5
        Me.txtBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.txtQuantity.TabIndex = 4
        Me.txtQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.txtPrice.TabIndex = 3
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCompletedTrade
        '
        Me.lblCompletedTrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblCompletedTrade.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompletedTrade.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCompletedTrade.Location = New System.Drawing.Point(200, 71)
        Me.lblCompletedTrade.Name = "lblCompletedTrade"
        Me.lblCompletedTrade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompletedTrade.Size = New System.Drawing.Size(84, 32)
        Me.lblCompletedTrade.TabIndex = 19
        Me.lblCompletedTrade.Text = "Completed Trade"
        Me.lblCompletedTrade.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCompletedTrade.Visible = False
        '
        'lblMarginValue
        '
        Me.lblMarginValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblMarginValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMarginValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarginValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMarginValue.Location = New System.Drawing.Point(80, 76)
        Me.lblMarginValue.Name = "lblMarginValue"
        Me.lblMarginValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarginValue.Size = New System.Drawing.Size(97, 20)
        Me.lblMarginValue.TabIndex = 35
        Me.lblMarginValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMarginValue.Visible = False
        '
        'lblMV
        '
        Me.lblMV.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblMV.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMV.Location = New System.Drawing.Point(8, 78)
        Me.lblMV.Name = "lblMV"
        Me.lblMV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMV.Size = New System.Drawing.Size(64, 15)
        Me.lblMV.TabIndex = 34
        Me.lblMV.Text = "Margin Value"
        Me.lblMV.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMV.Visible = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(264, 123)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(72, 15)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "Interest"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 27)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(64, 15)
        Me.Label26.TabIndex = 31
        Me.Label26.Text = "Signal"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPercTrade
        '
        Me.lblPercTrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblPercTrade.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercTrade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercTrade.Location = New System.Drawing.Point(8, 51)
        Me.lblPercTrade.Name = "lblPercTrade"
        Me.lblPercTrade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercTrade.Size = New System.Drawing.Size(64, 15)
        Me.lblPercTrade.TabIndex = 30
        Me.lblPercTrade.Text = "Sell %"
        Me.lblPercTrade.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTradeValue
        '
        Me.lblTradeValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblTradeValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTradeValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTradeValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTradeValue.Location = New System.Drawing.Point(344, 144)
        Me.lblTradeValue.Name = "lblTradeValue"
        Me.lblTradeValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTradeValue.Size = New System.Drawing.Size(97, 20)
        Me.lblTradeValue.TabIndex = 29
        Me.lblTradeValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(264, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(72, 15)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Trade Value"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(264, 98)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(72, 15)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Brokerage"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(264, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(72, 15)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Quantity"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(264, 51)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(72, 15)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Price"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(264, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(72, 15)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Date"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProfitLoss
        '
        Me.lblProfitLoss.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfitLoss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfitLoss.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitLoss.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfitLoss.Location = New System.Drawing.Point(80, 120)
        Me.lblProfitLoss.Name = "lblProfitLoss"
        Me.lblProfitLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitLoss.Size = New System.Drawing.Size(97, 20)
        Me.lblProfitLoss.TabIndex = 23
        Me.lblProfitLoss.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 123)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(64, 15)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Profit $"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(64, 15)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Profit %"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProfitLossPerc
        '
        Me.lblProfitLossPerc.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfitLossPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfitLossPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitLossPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfitLossPerc.Location = New System.Drawing.Point(80, 97)
        Me.lblProfitLossPerc.Name = "lblProfitLossPerc"
        Me.lblProfitLossPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitLossPerc.Size = New System.Drawing.Size(97, 20)
        Me.lblProfitLossPerc.TabIndex = 20
        Me.lblProfitLossPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame1.Controls.Add(Me.picMaxQty)
        Me.Frame1.Controls.Add(Me.picCurrQty)
        Me.Frame1.Controls.Add(Me.Label33)
        Me.Frame1.Controls.Add(Me.lblHistory)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.Controls.Add(Me.lblCurrentQty)
        Me.Frame1.Controls.Add(Me.lblMaxQty)
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.lblOriginalDate)
        Me.Frame1.Controls.Add(Me.lblShareCode)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 84)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(470, 102)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Trade Details "
        '
        'picMaxQty
        '
        Me.picMaxQty.BackColor = System.Drawing.SystemColors.Window
        Me.picMaxQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMaxQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picMaxQty.Image = CType(resources.GetObject("picMaxQty.Image"), System.Drawing.Image)
        Me.picMaxQty.Location = New System.Drawing.Point(448, 51)
        Me.picMaxQty.Name = "picMaxQty"
        Me.picMaxQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMaxQty.Size = New System.Drawing.Size(14, 14)
        Me.picMaxQty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMaxQty.TabIndex = 63
        Me.picMaxQty.TabStop = False
        Me.picMaxQty.Visible = False
        '
        'picCurrQty
        '
        Me.picCurrQty.BackColor = System.Drawing.SystemColors.Window
        Me.picCurrQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCurrQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picCurrQty.Image = CType(resources.GetObject("picCurrQty.Image"), System.Drawing.Image)
        Me.picCurrQty.Location = New System.Drawing.Point(448, 74)
        Me.picCurrQty.Name = "picCurrQty"
        Me.picCurrQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picCurrQty.Size = New System.Drawing.Size(14, 14)
        Me.picCurrQty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCurrQty.TabIndex = 61
        Me.picCurrQty.TabStop = False
        Me.picCurrQty.Visible = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(264, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(72, 15)
        Me.Label33.TabIndex = 41
        Me.Label33.Text = "History"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.lblHistory.TabIndex = 40
        Me.lblHistory.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(264, 71)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(72, 15)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "Current Qty"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCurrentQty
        '
        Me.lblCurrentQty.BackColor = System.Drawing.SystemColors.Window
        Me.lblCurrentQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrentQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCurrentQty.Location = New System.Drawing.Point(344, 71)
        Me.lblCurrentQty.Name = "lblCurrentQty"
        Me.lblCurrentQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentQty.Size = New System.Drawing.Size(71, 20)
        Me.lblCurrentQty.TabIndex = 38
        Me.lblCurrentQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMaxQty
        '
        Me.lblMaxQty.BackColor = System.Drawing.SystemColors.Window
        Me.lblMaxQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMaxQty.Location = New System.Drawing.Point(344, 47)
        Me.lblMaxQty.Name = "lblMaxQty"
        Me.lblMaxQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxQty.Size = New System.Drawing.Size(71, 20)
        Me.lblMaxQty.TabIndex = 37
        Me.lblMaxQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(232, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(104, 15)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "Recent Maximum Qty"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(64, 15)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Code"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(64, 15)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Entry Date"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOriginalDate
        '
        Me.lblOriginalDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblOriginalDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOriginalDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOriginalDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblOriginalDate.Location = New System.Drawing.Point(80, 47)
        Me.lblOriginalDate.Name = "lblOriginalDate"
        Me.lblOriginalDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOriginalDate.Size = New System.Drawing.Size(71, 21)
        Me.lblOriginalDate.TabIndex = 15
        Me.lblOriginalDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblShareCode
        '
        Me.lblShareCode.BackColor = System.Drawing.SystemColors.Window
        Me.lblShareCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShareCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShareCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblShareCode.Location = New System.Drawing.Point(80, 24)
        Me.lblShareCode.Name = "lblShareCode"
        Me.lblShareCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShareCode.Size = New System.Drawing.Size(71, 21)
        Me.lblShareCode.TabIndex = 14
        Me.lblShareCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CD1Print
        '
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(720, 162)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(69, 15)
        Me.Label30.TabIndex = 45
        Me.Label30.Text = "Total Paid :"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalPaid
        '
        Me.lblTotalPaid.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalPaid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPaid.Location = New System.Drawing.Point(800, 161)
        Me.lblTotalPaid.Name = "lblTotalPaid"
        Me.lblTotalPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPaid.Size = New System.Drawing.Size(97, 20)
        Me.lblTotalPaid.TabIndex = 44
        Me.lblTotalPaid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(720, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(69, 15)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Avg Price :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAvePrice
        '
        Me.lblAvePrice.BackColor = System.Drawing.SystemColors.Window
        Me.lblAvePrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAvePrice.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAvePrice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAvePrice.Location = New System.Drawing.Point(800, 136)
        Me.lblAvePrice.Name = "lblAvePrice"
        Me.lblAvePrice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAvePrice.Size = New System.Drawing.Size(71, 20)
        Me.lblAvePrice.TabIndex = 42
        Me.lblAvePrice.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmSell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(534, 526)
        Me.Controls.Add(Me.picArrowAvailGreen)
        Me.Controls.Add(Me.Picture5)
        Me.Controls.Add(Me.picArrowMax)
        Me.Controls.Add(Me.picArrowTotal)
        Me.Controls.Add(Me.btnPrintForm)
        Me.Controls.Add(Me.Picture4)
        Me.Controls.Add(Me.picAvail)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.picArrowAvailRed)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cmdCommit)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.lblTotalPaid)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblAvePrice)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSell"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form Sell"
        CType(Me.picArrowAvailGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAvail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowAvailRed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture2.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.picArrowPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.fmSell.ResumeLayout(False)
        Me.fmSell.PerformLayout()
        CType(Me.picArrowBrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFull, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.picMaxQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCurrQty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
    Public WithEvents lblNoTrade As System.Windows.Forms.Label
    Public WithEvents lblValidTrade As System.Windows.Forms.Label
#End Region
End Class
