<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHedgeSell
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
	Public WithEvents btnCancel As System.Windows.Forms.Button
	Public WithEvents btnPrintForm As System.Windows.Forms.Button
	Public WithEvents cmdCommit As System.Windows.Forms.Button
	Public WithEvents txtComments As System.Windows.Forms.TextBox
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents txtInterest As System.Windows.Forms.TextBox
	Public WithEvents cmbExitSignal As System.Windows.Forms.ComboBox
	Public WithEvents txtQuantity As System.Windows.Forms.TextBox
	Public WithEvents txtPrice As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblHoldPeriod As System.Windows.Forms.Label
	Public WithEvents lblCompletedTrade As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents lblTradeValue As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents lblProfitLoss As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblProfitLossPerc As System.Windows.Forms.Label
	Public WithEvents fmSell As System.Windows.Forms.GroupBox
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents lblTotalPaid As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents lblAvePrice As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHedgeSell))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnPrintForm = New System.Windows.Forms.Button
        Me.cmdCommit = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Picture2 = New System.Windows.Forms.Panel
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.fmSell = New System.Windows.Forms.GroupBox
        Me.txtBrokerage = New System.Windows.Forms.TextBox
        Me.lblBrokerage = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblInstrumentType = New System.Windows.Forms.Label
        Me.DTPicker1 = New System.Windows.Forms.DateTimePicker
        Me.txtInterest = New System.Windows.Forms.TextBox
        Me.cmbExitSignal = New System.Windows.Forms.ComboBox
        Me.txtQuantity = New System.Windows.Forms.TextBox
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblHoldPeriod = New System.Windows.Forms.Label
        Me.lblCompletedTrade = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblTradeValue = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblProfitLoss = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblProfitLossPerc = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblTotalPaid = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblAvePrice = New System.Windows.Forms.Label
        Me.Picture2.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.fmSell.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrintForm
        '
        Me.btnPrintForm.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrintForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPrintForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrintForm.Location = New System.Drawing.Point(16, 304)
        Me.btnPrintForm.Name = "btnPrintForm"
        Me.btnPrintForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrintForm.Size = New System.Drawing.Size(75, 25)
        Me.btnPrintForm.TabIndex = 7
        Me.btnPrintForm.Text = "&Print Form"
        Me.ToolTip1.SetToolTip(Me.btnPrintForm, "Print This Form Now")
        Me.btnPrintForm.UseVisualStyleBackColor = False
        '
        'cmdCommit
        '
        Me.cmdCommit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCommit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCommit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCommit.Location = New System.Drawing.Point(355, 304)
        Me.cmdCommit.Name = "cmdCommit"
        Me.cmdCommit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCommit.Size = New System.Drawing.Size(75, 25)
        Me.cmdCommit.TabIndex = 6
        Me.cmdCommit.Text = "&Commit"
        Me.ToolTip1.SetToolTip(Me.cmdCommit, "Commit sell to portfolio")
        Me.cmdCommit.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(445, 304)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture2.Controls.Add(Me.Frame7)
        Me.Picture2.Controls.Add(Me.fmSell)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Location = New System.Drawing.Point(16, 7)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(504, 282)
        Me.Picture2.TabIndex = 9
        Me.Picture2.TabStop = True
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame7.Controls.Add(Me.txtComments)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(16, 188)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(470, 81)
        Me.Frame7.TabIndex = 23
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
        Me.txtComments.TabIndex = 5
        '
        'fmSell
        '
        Me.fmSell.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.fmSell.Controls.Add(Me.txtBrokerage)
        Me.fmSell.Controls.Add(Me.lblBrokerage)
        Me.fmSell.Controls.Add(Me.Label4)
        Me.fmSell.Controls.Add(Me.lblInstrumentType)
        Me.fmSell.Controls.Add(Me.DTPicker1)
        Me.fmSell.Controls.Add(Me.txtInterest)
        Me.fmSell.Controls.Add(Me.cmbExitSignal)
        Me.fmSell.Controls.Add(Me.txtQuantity)
        Me.fmSell.Controls.Add(Me.txtPrice)
        Me.fmSell.Controls.Add(Me.Label3)
        Me.fmSell.Controls.Add(Me.lblHoldPeriod)
        Me.fmSell.Controls.Add(Me.lblCompletedTrade)
        Me.fmSell.Controls.Add(Me.Label29)
        Me.fmSell.Controls.Add(Me.Label26)
        Me.fmSell.Controls.Add(Me.lblTradeValue)
        Me.fmSell.Controls.Add(Me.Label8)
        Me.fmSell.Controls.Add(Me.Label10)
        Me.fmSell.Controls.Add(Me.Label12)
        Me.fmSell.Controls.Add(Me.Label14)
        Me.fmSell.Controls.Add(Me.lblProfitLoss)
        Me.fmSell.Controls.Add(Me.Label15)
        Me.fmSell.Controls.Add(Me.Label2)
        Me.fmSell.Controls.Add(Me.lblProfitLossPerc)
        Me.fmSell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmSell.Location = New System.Drawing.Point(16, 7)
        Me.fmSell.Name = "fmSell"
        Me.fmSell.Padding = New System.Windows.Forms.Padding(0)
        Me.fmSell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmSell.Size = New System.Drawing.Size(470, 175)
        Me.fmSell.TabIndex = 10
        Me.fmSell.TabStop = False
        Me.fmSell.Text = " Exit Transaction "
        '
        'txtBrokerage
        '
        Me.txtBrokerage.AcceptsReturn = True
        Me.txtBrokerage.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrokerage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBrokerage.Enabled = False
        Me.txtBrokerage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBrokerage.Location = New System.Drawing.Point(344, 71)
        Me.txtBrokerage.MaxLength = 11
        Me.txtBrokerage.Name = "txtBrokerage"
        Me.txtBrokerage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBrokerage.Size = New System.Drawing.Size(97, 20)
        Me.txtBrokerage.TabIndex = 78
        Me.txtBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBrokerage
        '
        Me.lblBrokerage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblBrokerage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBrokerage.Enabled = False
        Me.lblBrokerage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBrokerage.Location = New System.Drawing.Point(264, 74)
        Me.lblBrokerage.Name = "lblBrokerage"
        Me.lblBrokerage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBrokerage.Size = New System.Drawing.Size(72, 15)
        Me.lblBrokerage.TabIndex = 79
        Me.lblBrokerage.Text = "Brokerage"
        Me.lblBrokerage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(64, 15)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "Instrument"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInstrumentType
        '
        Me.lblInstrumentType.BackColor = System.Drawing.SystemColors.Window
        Me.lblInstrumentType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInstrumentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInstrumentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblInstrumentType.Location = New System.Drawing.Point(81, 22)
        Me.lblInstrumentType.Name = "lblInstrumentType"
        Me.lblInstrumentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstrumentType.Size = New System.Drawing.Size(97, 20)
        Me.lblInstrumentType.TabIndex = 76
        Me.lblInstrumentType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DTPicker1
        '
        Me.DTPicker1.CustomFormat = "dd/mm/yyyy"
        Me.DTPicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPicker1.Location = New System.Drawing.Point(344, 22)
        Me.DTPicker1.Name = "DTPicker1"
        Me.DTPicker1.Size = New System.Drawing.Size(97, 20)
        Me.DTPicker1.TabIndex = 73
        Me.DTPicker1.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'txtInterest
        '
        Me.txtInterest.AcceptsReturn = True
        Me.txtInterest.BackColor = System.Drawing.SystemColors.Window
        Me.txtInterest.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInterest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInterest.Location = New System.Drawing.Point(344, 121)
        Me.txtInterest.MaxLength = 0
        Me.txtInterest.Name = "txtInterest"
        Me.txtInterest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInterest.Size = New System.Drawing.Size(97, 20)
        Me.txtInterest.TabIndex = 4
        Me.txtInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbExitSignal
        '
        Me.cmbExitSignal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbExitSignal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbExitSignal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExitSignal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbExitSignal.Location = New System.Drawing.Point(81, 48)
        Me.cmbExitSignal.Name = "cmbExitSignal"
        Me.cmbExitSignal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbExitSignal.Size = New System.Drawing.Size(153, 21)
        Me.cmbExitSignal.TabIndex = 0
        '
        'txtQuantity
        '
        Me.txtQuantity.AcceptsReturn = True
        Me.txtQuantity.BackColor = System.Drawing.SystemColors.Window
        Me.txtQuantity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQuantity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQuantity.Location = New System.Drawing.Point(344, 95)
        Me.txtQuantity.MaxLength = 11
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.ReadOnly = True
        Me.txtQuantity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQuantity.Size = New System.Drawing.Size(97, 20)
        Me.txtQuantity.TabIndex = 3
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
        Me.txtPrice.TabIndex = 2
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(64, 15)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Hold Period"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHoldPeriod
        '
        Me.lblHoldPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.lblHoldPeriod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHoldPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHoldPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHoldPeriod.Location = New System.Drawing.Point(81, 121)
        Me.lblHoldPeriod.Name = "lblHoldPeriod"
        Me.lblHoldPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHoldPeriod.Size = New System.Drawing.Size(97, 20)
        Me.lblHoldPeriod.TabIndex = 36
        Me.lblHoldPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCompletedTrade
        '
        Me.lblCompletedTrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblCompletedTrade.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompletedTrade.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCompletedTrade.Location = New System.Drawing.Point(194, 90)
        Me.lblCompletedTrade.Name = "lblCompletedTrade"
        Me.lblCompletedTrade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompletedTrade.Size = New System.Drawing.Size(84, 32)
        Me.lblCompletedTrade.TabIndex = 11
        Me.lblCompletedTrade.Text = "Completed Trade"
        Me.lblCompletedTrade.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCompletedTrade.Visible = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(264, 122)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(72, 15)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "Interest"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(9, 51)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(64, 15)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "Exit Signal"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.lblTradeValue.TabIndex = 20
        Me.lblTradeValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(264, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(72, 15)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Trade Value"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(264, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(72, 15)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Contracts"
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
        Me.Label12.TabIndex = 17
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
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Date"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProfitLoss
        '
        Me.lblProfitLoss.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfitLoss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfitLoss.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitLoss.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfitLoss.Location = New System.Drawing.Point(81, 95)
        Me.lblProfitLoss.Name = "lblProfitLoss"
        Me.lblProfitLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitLoss.Size = New System.Drawing.Size(97, 20)
        Me.lblProfitLoss.TabIndex = 15
        Me.lblProfitLoss.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(9, 97)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(64, 15)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Profit $"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(64, 15)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Profit %"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProfitLossPerc
        '
        Me.lblProfitLossPerc.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfitLossPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfitLossPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitLossPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfitLossPerc.Location = New System.Drawing.Point(81, 74)
        Me.lblProfitLossPerc.Name = "lblProfitLossPerc"
        Me.lblProfitLossPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitLossPerc.Size = New System.Drawing.Size(97, 20)
        Me.lblProfitLossPerc.TabIndex = 12
        Me.lblProfitLossPerc.Text = "34.54%"
        Me.lblProfitLossPerc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Label30.TabIndex = 27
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
        Me.lblTotalPaid.TabIndex = 26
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
        Me.Label9.TabIndex = 25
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
        Me.lblAvePrice.TabIndex = 24
        Me.lblAvePrice.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmHedgeSell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(533, 340)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrintForm)
        Me.Controls.Add(Me.cmdCommit)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.lblTotalPaid)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblAvePrice)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHedgeSell"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Exit"
        Me.Picture2.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.fmSell.ResumeLayout(False)
        Me.fmSell.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DTPicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents txtBrokerage As System.Windows.Forms.TextBox
    Public WithEvents lblBrokerage As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblInstrumentType As System.Windows.Forms.Label
#End Region
End Class
