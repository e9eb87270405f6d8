<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTransact
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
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
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents ListView1 As System.Windows.Forms.ListView
	Public WithEvents cmdApply As System.Windows.Forms.Button
	Public WithEvents cboPeriod As System.Windows.Forms.ComboBox
	Public WithEvents lblFees As System.Windows.Forms.Label
	Public WithEvents _lblGlance_14 As System.Windows.Forms.Label
	Public WithEvents lblReturn As System.Windows.Forms.Label
	Public WithEvents _lblGlance_13 As System.Windows.Forms.Label
	Public WithEvents lblTax As System.Windows.Forms.Label
	Public WithEvents _lblGlance_12 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_9 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_8 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_10 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_3 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_2 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_11 As System.Windows.Forms.Label
	Public WithEvents lblInterestPaid As System.Windows.Forms.Label
	Public WithEvents _lblGlance_5 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_6 As System.Windows.Forms.Label
	Public WithEvents lblBuys As System.Windows.Forms.Label
	Public WithEvents lblSells As System.Windows.Forms.Label
	Public WithEvents lblInterest As System.Windows.Forms.Label
	Public WithEvents lblImputation As System.Windows.Forms.Label
	Public WithEvents lblDividends As System.Windows.Forms.Label
	Public WithEvents lblBrokerage As System.Windows.Forms.Label
	Public WithEvents lblWithdrawal As System.Windows.Forms.Label
	Public WithEvents lblInject As System.Windows.Forms.Label
	Public WithEvents lblProfit As System.Windows.Forms.Label
	Public WithEvents lblClosing As System.Windows.Forms.Label
	Public WithEvents lblOpening As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_7 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_4 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_1 As System.Windows.Forms.Label
	Public WithEvents _lblGlance_0 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents btnCopyToExcel As System.Windows.Forms.Button
	Public WithEvents btnOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransact))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.List1 = New System.Windows.Forms.ListBox()
		Me.ListView1 = New System.Windows.Forms.ListView()
		Me.Picture1 = New System.Windows.Forms.Panel()
		Me.lstBalance = New System.Windows.Forms.ListBox()
		Me.lstDates = New System.Windows.Forms.ListBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.dtpTo = New System.Windows.Forms.DateTimePicker()
		Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
		Me.cmdApply = New System.Windows.Forms.Button()
		Me.cboPeriod = New System.Windows.Forms.ComboBox()
		Me.lblFees = New System.Windows.Forms.Label()
		Me._lblGlance_14 = New System.Windows.Forms.Label()
		Me.lblReturn = New System.Windows.Forms.Label()
		Me._lblGlance_13 = New System.Windows.Forms.Label()
		Me.lblTax = New System.Windows.Forms.Label()
		Me._lblGlance_12 = New System.Windows.Forms.Label()
		Me._lblGlance_9 = New System.Windows.Forms.Label()
		Me._lblGlance_8 = New System.Windows.Forms.Label()
		Me._lblGlance_10 = New System.Windows.Forms.Label()
		Me._lblGlance_3 = New System.Windows.Forms.Label()
		Me._lblGlance_2 = New System.Windows.Forms.Label()
		Me._lblGlance_11 = New System.Windows.Forms.Label()
		Me.lblInterestPaid = New System.Windows.Forms.Label()
		Me._lblGlance_5 = New System.Windows.Forms.Label()
		Me._lblGlance_6 = New System.Windows.Forms.Label()
		Me.lblBuys = New System.Windows.Forms.Label()
		Me.lblSells = New System.Windows.Forms.Label()
		Me.lblInterest = New System.Windows.Forms.Label()
		Me.lblImputation = New System.Windows.Forms.Label()
		Me.lblDividends = New System.Windows.Forms.Label()
		Me.lblBrokerage = New System.Windows.Forms.Label()
		Me.lblWithdrawal = New System.Windows.Forms.Label()
		Me.lblInject = New System.Windows.Forms.Label()
		Me.lblProfit = New System.Windows.Forms.Label()
		Me.lblClosing = New System.Windows.Forms.Label()
		Me.lblOpening = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me._lblGlance_7 = New System.Windows.Forms.Label()
		Me._lblGlance_4 = New System.Windows.Forms.Label()
		Me._lblGlance_1 = New System.Windows.Forms.Label()
		Me._lblGlance_0 = New System.Windows.Forms.Label()
		Me.btnCopyToExcel = New System.Windows.Forms.Button()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.Picture1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'List1
		'
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.Cursor = System.Windows.Forms.Cursors.Default
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.List1.Location = New System.Drawing.Point(282, 202)
		Me.List1.Name = "List1"
		Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List1.Size = New System.Drawing.Size(215, 95)
		Me.List1.TabIndex = 30
		Me.List1.TabStop = False
		Me.List1.Visible = False
		'
		'ListView1
		'
		Me.ListView1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
		Me.ListView1.BackColor = System.Drawing.SystemColors.Window
		Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ListView1.FullRowSelect = True
		Me.ListView1.GridLines = True
		Me.ListView1.HideSelection = False
		Me.ListView1.LabelWrap = False
		Me.ListView1.Location = New System.Drawing.Point(19, 185)
		Me.ListView1.Name = "ListView1"
		Me.ListView1.Size = New System.Drawing.Size(736, 309)
		Me.ListView1.TabIndex = 4
		Me.ListView1.UseCompatibleStateImageBehavior = False
		Me.ListView1.View = System.Windows.Forms.View.Details
		'
		'Picture1
		'
		Me.Picture1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture1.Controls.Add(Me.lstBalance)
		Me.Picture1.Controls.Add(Me.List1)
		Me.Picture1.Controls.Add(Me.lstDates)
		Me.Picture1.Controls.Add(Me.ListView1)
		Me.Picture1.Controls.Add(Me.Frame1)
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture1.Location = New System.Drawing.Point(9, 8)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(773, 503)
		Me.Picture1.TabIndex = 7
		Me.Picture1.TabStop = True
		'
		'lstBalance
		'
		Me.lstBalance.BackColor = System.Drawing.SystemColors.Window
		Me.lstBalance.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstBalance.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstBalance.Location = New System.Drawing.Point(282, 318)
		Me.lstBalance.Name = "lstBalance"
		Me.lstBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstBalance.Size = New System.Drawing.Size(215, 95)
		Me.lstBalance.TabIndex = 33
		Me.lstBalance.TabStop = False
		Me.lstBalance.Visible = False
		'
		'lstDates
		'
		Me.lstDates.BackColor = System.Drawing.SystemColors.Window
		Me.lstDates.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstDates.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstDates.Location = New System.Drawing.Point(61, 202)
		Me.lstDates.Name = "lstDates"
		Me.lstDates.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstDates.Size = New System.Drawing.Size(215, 95)
		Me.lstDates.TabIndex = 32
		Me.lstDates.TabStop = False
		Me.lstDates.Visible = False
		'
		'Frame1
		'
		Me.Frame1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.Frame1.Controls.Add(Me.dtpTo)
		Me.Frame1.Controls.Add(Me.dtpFrom)
		Me.Frame1.Controls.Add(Me.cmdApply)
		Me.Frame1.Controls.Add(Me.cboPeriod)
		Me.Frame1.Controls.Add(Me.lblFees)
		Me.Frame1.Controls.Add(Me._lblGlance_14)
		Me.Frame1.Controls.Add(Me.lblReturn)
		Me.Frame1.Controls.Add(Me._lblGlance_13)
		Me.Frame1.Controls.Add(Me.lblTax)
		Me.Frame1.Controls.Add(Me._lblGlance_12)
		Me.Frame1.Controls.Add(Me._lblGlance_9)
		Me.Frame1.Controls.Add(Me._lblGlance_8)
		Me.Frame1.Controls.Add(Me._lblGlance_10)
		Me.Frame1.Controls.Add(Me._lblGlance_3)
		Me.Frame1.Controls.Add(Me._lblGlance_2)
		Me.Frame1.Controls.Add(Me._lblGlance_11)
		Me.Frame1.Controls.Add(Me.lblInterestPaid)
		Me.Frame1.Controls.Add(Me._lblGlance_5)
		Me.Frame1.Controls.Add(Me._lblGlance_6)
		Me.Frame1.Controls.Add(Me.lblBuys)
		Me.Frame1.Controls.Add(Me.lblSells)
		Me.Frame1.Controls.Add(Me.lblInterest)
		Me.Frame1.Controls.Add(Me.lblImputation)
		Me.Frame1.Controls.Add(Me.lblDividends)
		Me.Frame1.Controls.Add(Me.lblBrokerage)
		Me.Frame1.Controls.Add(Me.lblWithdrawal)
		Me.Frame1.Controls.Add(Me.lblInject)
		Me.Frame1.Controls.Add(Me.lblProfit)
		Me.Frame1.Controls.Add(Me.lblClosing)
		Me.Frame1.Controls.Add(Me.lblOpening)
		Me.Frame1.Controls.Add(Me.Label12)
		Me.Frame1.Controls.Add(Me.Label11)
		Me.Frame1.Controls.Add(Me.Label10)
		Me.Frame1.Controls.Add(Me._lblGlance_7)
		Me.Frame1.Controls.Add(Me._lblGlance_4)
		Me.Frame1.Controls.Add(Me._lblGlance_1)
		Me.Frame1.Controls.Add(Me._lblGlance_0)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(19, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(736, 171)
		Me.Frame1.TabIndex = 8
		Me.Frame1.TabStop = False
		Me.Frame1.Text = " Portfolio At A Glance"
		'
		'dtpTo
		'
		Me.dtpTo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.dtpTo.CustomFormat = "dd/mm/yyyy"
		Me.dtpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Short
		Me.dtpTo.Location = New System.Drawing.Point(338, 139)
		Me.dtpTo.Name = "dtpTo"
		Me.dtpTo.Size = New System.Drawing.Size(85, 20)
		Me.dtpTo.TabIndex = 74
		Me.dtpTo.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
		'
		'dtpFrom
		'
		Me.dtpFrom.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.dtpFrom.CustomFormat = "dd/mm/yyyy"
		Me.dtpFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Short
		Me.dtpFrom.Location = New System.Drawing.Point(206, 139)
		Me.dtpFrom.Name = "dtpFrom"
		Me.dtpFrom.Size = New System.Drawing.Size(90, 20)
		Me.dtpFrom.TabIndex = 73
		Me.dtpFrom.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
		'
		'cmdApply
		'
		Me.cmdApply.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
		Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdApply.Location = New System.Drawing.Point(642, 132)
		Me.cmdApply.Name = "cmdApply"
		Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdApply.Size = New System.Drawing.Size(80, 27)
		Me.cmdApply.TabIndex = 3
		Me.cmdApply.Text = "&Apply"
		Me.cmdApply.UseVisualStyleBackColor = False
		'
		'cboPeriod
		'
		Me.cboPeriod.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.cboPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.cboPeriod.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.cboPeriod.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPeriod.Location = New System.Drawing.Point(495, 138)
		Me.cboPeriod.Name = "cboPeriod"
		Me.cboPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPeriod.Size = New System.Drawing.Size(125, 21)
		Me.cboPeriod.TabIndex = 2
		'
		'lblFees
		'
		Me.lblFees.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblFees.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblFees.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblFees.ForeColor = System.Drawing.Color.Black
		Me.lblFees.Location = New System.Drawing.Point(274, 107)
		Me.lblFees.Name = "lblFees"
		Me.lblFees.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFees.Size = New System.Drawing.Size(79, 19)
		Me.lblFees.TabIndex = 42
		Me.lblFees.Text = "R 19,999,999.99"
		Me.lblFees.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_lblGlance_14
		'
		Me._lblGlance_14.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_14.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_14.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_14.Location = New System.Drawing.Point(194, 107)
		Me._lblGlance_14.Name = "_lblGlance_14"
		Me._lblGlance_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_14.Size = New System.Drawing.Size(82, 14)
		Me._lblGlance_14.TabIndex = 41
		Me._lblGlance_14.Text = "Fees :"
		Me._lblGlance_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblReturn
		'
		Me.lblReturn.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblReturn.AutoSize = True
		Me.lblReturn.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblReturn.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblReturn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblReturn.ForeColor = System.Drawing.Color.Black
		Me.lblReturn.Location = New System.Drawing.Point(95, 79)
		Me.lblReturn.Name = "lblReturn"
		Me.lblReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblReturn.Size = New System.Drawing.Size(87, 13)
		Me.lblReturn.TabIndex = 40
		Me.lblReturn.Text = "R 19,999,999.99"
		Me.lblReturn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_lblGlance_13
		'
		Me._lblGlance_13.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_13.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_13.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_13.Location = New System.Drawing.Point(15, 79)
		Me._lblGlance_13.Name = "_lblGlance_13"
		Me._lblGlance_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_13.Size = New System.Drawing.Size(83, 28)
		Me._lblGlance_13.TabIndex = 39
		Me._lblGlance_13.Text = "Annual Return :"
		Me._lblGlance_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTax
		'
		Me.lblTax.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblTax.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblTax.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblTax.ForeColor = System.Drawing.Color.Black
		Me.lblTax.Location = New System.Drawing.Point(642, 107)
		Me.lblTax.Name = "lblTax"
		Me.lblTax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTax.Size = New System.Drawing.Size(87, 14)
		Me.lblTax.TabIndex = 38
		Me.lblTax.Text = "R 9,999,999.09"
		Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_lblGlance_12
		'
		Me._lblGlance_12.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_12.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_12.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_12.Location = New System.Drawing.Point(560, 107)
		Me._lblGlance_12.Name = "_lblGlance_12"
		Me._lblGlance_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_12.Size = New System.Drawing.Size(83, 14)
		Me._lblGlance_12.TabIndex = 37
		Me._lblGlance_12.Text = "Tax Withheld :"
		Me._lblGlance_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_9
		'
		Me._lblGlance_9.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_9.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_9.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_9.Location = New System.Drawing.Point(376, 107)
		Me._lblGlance_9.Name = "_lblGlance_9"
		Me._lblGlance_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_9.Size = New System.Drawing.Size(90, 28)
		Me._lblGlance_9.TabIndex = 16
		Me._lblGlance_9.Text = "Franking Credits :"
		Me._lblGlance_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_8
		'
		Me._lblGlance_8.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_8.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_8.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_8.Location = New System.Drawing.Point(380, 79)
		Me._lblGlance_8.Name = "_lblGlance_8"
		Me._lblGlance_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_8.Size = New System.Drawing.Size(86, 14)
		Me._lblGlance_8.TabIndex = 15
		Me._lblGlance_8.Text = "Dividends :"
		Me._lblGlance_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_10
		'
		Me._lblGlance_10.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_10.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_10.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_10.Location = New System.Drawing.Point(369, 51)
		Me._lblGlance_10.Name = "_lblGlance_10"
		Me._lblGlance_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_10.Size = New System.Drawing.Size(97, 28)
		Me._lblGlance_10.TabIndex = 17
		Me._lblGlance_10.Text = "Interest Received :"
		Me._lblGlance_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_3
		'
		Me._lblGlance_3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_3.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_3.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_3.Location = New System.Drawing.Point(379, 22)
		Me._lblGlance_3.Name = "_lblGlance_3"
		Me._lblGlance_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_3.Size = New System.Drawing.Size(87, 14)
		Me._lblGlance_3.TabIndex = 12
		Me._lblGlance_3.Text = "Injections :"
		Me._lblGlance_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_2
		'
		Me._lblGlance_2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_2.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_2.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_2.Location = New System.Drawing.Point(194, 79)
		Me._lblGlance_2.Name = "_lblGlance_2"
		Me._lblGlance_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_2.Size = New System.Drawing.Size(82, 14)
		Me._lblGlance_2.TabIndex = 11
		Me._lblGlance_2.Text = "Portfolio P/L :"
		Me._lblGlance_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_11
		'
		Me._lblGlance_11.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_11.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_11.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_11.Location = New System.Drawing.Point(571, 51)
		Me._lblGlance_11.Name = "_lblGlance_11"
		Me._lblGlance_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_11.Size = New System.Drawing.Size(72, 28)
		Me._lblGlance_11.TabIndex = 36
		Me._lblGlance_11.Text = "Interest Paid :"
		Me._lblGlance_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblInterestPaid
		'
		Me.lblInterestPaid.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblInterestPaid.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblInterestPaid.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInterestPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblInterestPaid.ForeColor = System.Drawing.Color.Black
		Me.lblInterestPaid.Location = New System.Drawing.Point(640, 51)
		Me.lblInterestPaid.Name = "lblInterestPaid"
		Me.lblInterestPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInterestPaid.Size = New System.Drawing.Size(87, 14)
		Me.lblInterestPaid.TabIndex = 35
		Me.lblInterestPaid.Text = "R"
		Me.lblInterestPaid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_lblGlance_5
		'
		Me._lblGlance_5.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_5.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_5.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_5.Location = New System.Drawing.Point(194, 22)
		Me._lblGlance_5.Name = "_lblGlance_5"
		Me._lblGlance_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_5.Size = New System.Drawing.Size(82, 28)
		Me._lblGlance_5.TabIndex = 34
		Me._lblGlance_5.Text = "Buys (Risked) :"
		Me._lblGlance_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_6
		'
		Me._lblGlance_6.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_6.AutoSize = True
		Me._lblGlance_6.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_6.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_6.Location = New System.Drawing.Point(188, 51)
		Me._lblGlance_6.Name = "_lblGlance_6"
		Me._lblGlance_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_6.Size = New System.Drawing.Size(90, 13)
		Me._lblGlance_6.TabIndex = 33
		Me._lblGlance_6.Text = "Sells (Received) :"
		Me._lblGlance_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblBuys
		'
		Me.lblBuys.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblBuys.AutoSize = True
		Me.lblBuys.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblBuys.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBuys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblBuys.ForeColor = System.Drawing.Color.Black
		Me.lblBuys.Location = New System.Drawing.Point(274, 22)
		Me.lblBuys.Name = "lblBuys"
		Me.lblBuys.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBuys.Size = New System.Drawing.Size(87, 13)
		Me.lblBuys.TabIndex = 32
		Me.lblBuys.Text = "R 19,999,999.99"
		Me.lblBuys.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblSells
		'
		Me.lblSells.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblSells.AutoSize = True
		Me.lblSells.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblSells.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSells.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblSells.ForeColor = System.Drawing.Color.Black
		Me.lblSells.Location = New System.Drawing.Point(274, 51)
		Me.lblSells.Name = "lblSells"
		Me.lblSells.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSells.Size = New System.Drawing.Size(87, 13)
		Me.lblSells.TabIndex = 31
		Me.lblSells.Text = "R 19,999,999.99"
		Me.lblSells.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblInterest
		'
		Me.lblInterest.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblInterest.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblInterest.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInterest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblInterest.ForeColor = System.Drawing.Color.Black
		Me.lblInterest.Location = New System.Drawing.Point(463, 51)
		Me.lblInterest.Name = "lblInterest"
		Me.lblInterest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInterest.Size = New System.Drawing.Size(87, 14)
		Me.lblInterest.TabIndex = 29
		Me.lblInterest.Text = "R"
		Me.lblInterest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblImputation
		'
		Me.lblImputation.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblImputation.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblImputation.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblImputation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblImputation.ForeColor = System.Drawing.Color.Black
		Me.lblImputation.Location = New System.Drawing.Point(463, 107)
		Me.lblImputation.Name = "lblImputation"
		Me.lblImputation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblImputation.Size = New System.Drawing.Size(87, 14)
		Me.lblImputation.TabIndex = 28
		Me.lblImputation.Text = "R"
		Me.lblImputation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblDividends
		'
		Me.lblDividends.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblDividends.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblDividends.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDividends.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblDividends.ForeColor = System.Drawing.Color.Black
		Me.lblDividends.Location = New System.Drawing.Point(463, 79)
		Me.lblDividends.Name = "lblDividends"
		Me.lblDividends.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDividends.Size = New System.Drawing.Size(87, 14)
		Me.lblDividends.TabIndex = 27
		Me.lblDividends.Text = "R"
		Me.lblDividends.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblBrokerage
		'
		Me.lblBrokerage.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblBrokerage.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblBrokerage.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBrokerage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblBrokerage.ForeColor = System.Drawing.Color.Black
		Me.lblBrokerage.Location = New System.Drawing.Point(640, 79)
		Me.lblBrokerage.Name = "lblBrokerage"
		Me.lblBrokerage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBrokerage.Size = New System.Drawing.Size(87, 14)
		Me.lblBrokerage.TabIndex = 26
		Me.lblBrokerage.Text = "$9,999,999,99"
		Me.lblBrokerage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblWithdrawal
		'
		Me.lblWithdrawal.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblWithdrawal.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblWithdrawal.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWithdrawal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblWithdrawal.ForeColor = System.Drawing.Color.Black
		Me.lblWithdrawal.Location = New System.Drawing.Point(640, 22)
		Me.lblWithdrawal.Name = "lblWithdrawal"
		Me.lblWithdrawal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWithdrawal.Size = New System.Drawing.Size(87, 14)
		Me.lblWithdrawal.TabIndex = 25
		Me.lblWithdrawal.Text = "R"
		Me.lblWithdrawal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblInject
		'
		Me.lblInject.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblInject.AutoSize = True
		Me.lblInject.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblInject.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblInject.ForeColor = System.Drawing.Color.Black
		Me.lblInject.Location = New System.Drawing.Point(463, 22)
		Me.lblInject.Name = "lblInject"
		Me.lblInject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInject.Size = New System.Drawing.Size(87, 13)
		Me.lblInject.TabIndex = 24
		Me.lblInject.Text = "R 19,999,999.99"
		Me.lblInject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblProfit
		'
		Me.lblProfit.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblProfit.AutoSize = True
		Me.lblProfit.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblProfit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblProfit.ForeColor = System.Drawing.Color.Black
		Me.lblProfit.Location = New System.Drawing.Point(274, 79)
		Me.lblProfit.Name = "lblProfit"
		Me.lblProfit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfit.Size = New System.Drawing.Size(87, 13)
		Me.lblProfit.TabIndex = 23
		Me.lblProfit.Text = "R 19,999,999.99"
		Me.lblProfit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblClosing
		'
		Me.lblClosing.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblClosing.AutoSize = True
		Me.lblClosing.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblClosing.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblClosing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblClosing.ForeColor = System.Drawing.Color.Black
		Me.lblClosing.Location = New System.Drawing.Point(95, 51)
		Me.lblClosing.Name = "lblClosing"
		Me.lblClosing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblClosing.Size = New System.Drawing.Size(87, 13)
		Me.lblClosing.TabIndex = 22
		Me.lblClosing.Text = "R 19,999,999.99"
		Me.lblClosing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblOpening
		'
		Me.lblOpening.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.lblOpening.AutoSize = True
		Me.lblOpening.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.lblOpening.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOpening.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lblOpening.ForeColor = System.Drawing.Color.Black
		Me.lblOpening.Location = New System.Drawing.Point(95, 22)
		Me.lblOpening.Name = "lblOpening"
		Me.lblOpening.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOpening.Size = New System.Drawing.Size(87, 13)
		Me.lblOpening.TabIndex = 21
		Me.lblOpening.Text = "R 19,999,999.99"
		Me.lblOpening.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label12
		'
		Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.Label12.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Label12.ForeColor = System.Drawing.Color.Blue
		Me.Label12.Location = New System.Drawing.Point(443, 143)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(46, 14)
		Me.Label12.TabIndex = 20
		Me.Label12.Text = "Period :"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label11
		'
		Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Label11.ForeColor = System.Drawing.Color.Blue
		Me.Label11.Location = New System.Drawing.Point(305, 143)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(27, 14)
		Me.Label11.TabIndex = 19
		Me.Label11.Text = "To :"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label10
		'
		Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me.Label10.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Label10.ForeColor = System.Drawing.Color.Blue
		Me.Label10.Location = New System.Drawing.Point(154, 143)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(46, 14)
		Me.Label10.TabIndex = 18
		Me.Label10.Text = "From :"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_7
		'
		Me._lblGlance_7.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_7.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_7.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_7.Location = New System.Drawing.Point(571, 79)
		Me._lblGlance_7.Name = "_lblGlance_7"
		Me._lblGlance_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_7.Size = New System.Drawing.Size(72, 14)
		Me._lblGlance_7.TabIndex = 14
		Me._lblGlance_7.Text = "Brokerage :"
		Me._lblGlance_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_4
		'
		Me._lblGlance_4.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_4.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_4.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_4.Location = New System.Drawing.Point(560, 22)
		Me._lblGlance_4.Name = "_lblGlance_4"
		Me._lblGlance_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_4.Size = New System.Drawing.Size(83, 14)
		Me._lblGlance_4.TabIndex = 13
		Me._lblGlance_4.Text = "Withdrawals :"
		Me._lblGlance_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_1
		'
		Me._lblGlance_1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_1.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_1.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_1.Location = New System.Drawing.Point(3, 51)
		Me._lblGlance_1.Name = "_lblGlance_1"
		Me._lblGlance_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_1.Size = New System.Drawing.Size(95, 28)
		Me._lblGlance_1.TabIndex = 10
		Me._lblGlance_1.Text = "Closing Balance :"
		Me._lblGlance_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblGlance_0
		'
		Me._lblGlance_0.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
		Me._lblGlance_0.BackColor = System.Drawing.Color.FromArgb(240, 240, 219)
		Me._lblGlance_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGlance_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me._lblGlance_0.ForeColor = System.Drawing.Color.Blue
		Me._lblGlance_0.Location = New System.Drawing.Point(3, 22)
		Me._lblGlance_0.Name = "_lblGlance_0"
		Me._lblGlance_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGlance_0.Size = New System.Drawing.Size(95, 28)
		Me._lblGlance_0.TabIndex = 9
		Me._lblGlance_0.Text = "Opening Balance :"
		Me._lblGlance_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'btnCopyToExcel
		'
		Me.btnCopyToExcel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
		Me.btnCopyToExcel.BackColor = System.Drawing.SystemColors.Control
		Me.btnCopyToExcel.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnCopyToExcel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCopyToExcel.Location = New System.Drawing.Point(9, 528)
		Me.btnCopyToExcel.Name = "btnCopyToExcel"
		Me.btnCopyToExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnCopyToExcel.Size = New System.Drawing.Size(80, 27)
		Me.btnCopyToExcel.TabIndex = 5
		Me.btnCopyToExcel.Text = "&Export"
		Me.btnCopyToExcel.UseVisualStyleBackColor = False
		'
		'btnOK
		'
		Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.btnOK.BackColor = System.Drawing.SystemColors.Control
		Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnOK.Location = New System.Drawing.Point(702, 528)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnOK.Size = New System.Drawing.Size(80, 27)
		Me.btnOK.TabIndex = 6
		Me.btnOK.Text = "&OK"
		Me.btnOK.UseVisualStyleBackColor = False
		'
		'frmTransact
		'
		Me.AcceptButton = Me.cmdApply
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(794, 575)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.btnCopyToExcel)
		Me.Controls.Add(Me.btnOK)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(798, 568)
		Me.Name = "frmTransact"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Tag = "2"
		Me.Text = "Transactions"
		Me.Picture1.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
	Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
	Public WithEvents lstDates As System.Windows.Forms.ListBox
	Public WithEvents lstBalance As System.Windows.Forms.ListBox
#End Region
End Class
