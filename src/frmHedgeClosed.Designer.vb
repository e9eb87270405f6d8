<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHedgeClosed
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
	Public WithEvents btnOK As System.Windows.Forms.Button
	Public WithEvents btnPrintForm As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHedgeClosed))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnPrintForm = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabSummary = New System.Windows.Forms.TabPage()
        Me._FrameTab_1 = New System.Windows.Forms.Panel()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.fmFilter = New System.Windows.Forms.GroupBox()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblProfTradesNumber = New System.Windows.Forms.Label()
        Me.lblProfTradesAmt = New System.Windows.Forms.Label()
        Me.lblProfTradesAmtAve = New System.Windows.Forms.Label()
        Me.lblProfTradesAveHold = New System.Windows.Forms.Label()
        Me.lblLossTradesNumber = New System.Windows.Forms.Label()
        Me.lblTotalTradesNumber = New System.Windows.Forms.Label()
        Me.lblLossTradesAmt = New System.Windows.Forms.Label()
        Me.lblTotalTradesAmt = New System.Windows.Forms.Label()
        Me.lblLossTradesAmtAve = New System.Windows.Forms.Label()
        Me.lblTotalTradesAmtAve = New System.Windows.Forms.Label()
        Me.lblLossTradesAveHold = New System.Windows.Forms.Label()
        Me.lblTotalTradesAveHold = New System.Windows.Forms.Label()
        Me.lblTotalTradesAvePosition = New System.Windows.Forms.Label()
        Me.lblLossTradesAvePosition = New System.Windows.Forms.Label()
        Me.lblProfTradesAvePosition = New System.Windows.Forms.Label()
        Me.lblTotalTradesAmtPerc = New System.Windows.Forms.Label()
        Me.lblLossTradesAmtPerc = New System.Windows.Forms.Label()
        Me.lblProfTradesAmtPerc = New System.Windows.Forms.Label()
        Me.lblProfitPerc = New System.Windows.Forms.Label()
        Me.lblExpectancy = New System.Windows.Forms.Label()
        Me.lblConsLossTrades = New System.Windows.Forms.Label()
        Me.lblConsProfitTrades = New System.Windows.Forms.Label()
        Me.lblProfitRatio = New System.Windows.Forms.Label()
        Me.lblProfitToTolalTrades = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPessRRLabel = New System.Windows.Forms.Label()
        Me.lblPessRR = New System.Windows.Forms.Label()
        Me.lblHeadProfitTrades = New System.Windows.Forms.Label()
        Me.lblHeadLossTrades = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tabTrades = New System.Windows.Forms.TabPage()
        Me._FrameTab_0 = New System.Windows.Forms.Panel()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.lvTrans = New System.Windows.Forms.ListView()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.tabSummary.SuspendLayout()
        Me._FrameTab_1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.fmFilter.SuspendLayout()
        Me.tabTrades.SuspendLayout()
        Me._FrameTab_0.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(705, 448)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 48
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnPrintForm
        '
        Me.btnPrintForm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrintForm.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrintForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPrintForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrintForm.Location = New System.Drawing.Point(8, 448)
        Me.btnPrintForm.Name = "btnPrintForm"
        Me.btnPrintForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrintForm.Size = New System.Drawing.Size(75, 25)
        Me.btnPrintForm.TabIndex = 47
        Me.btnPrintForm.Text = "&Print"
        Me.btnPrintForm.UseVisualStyleBackColor = False
        Me.btnPrintForm.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
            Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabSummary)
        Me.TabControl1.Controls.Add(Me.tabTrades)
        Me.TabControl1.Location = New System.Drawing.Point(8, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(772, 421)
        Me.TabControl1.TabIndex = 51
        '
        'tabSummary
        '
        Me.tabSummary.Controls.Add(Me._FrameTab_1)
        Me.tabSummary.Location = New System.Drawing.Point(4, 22)
        Me.tabSummary.Margin = New System.Windows.Forms.Padding(0)
        Me.tabSummary.Name = "tabSummary"
        Me.tabSummary.Size = New System.Drawing.Size(764, 395)
        Me.tabSummary.TabIndex = 0
        Me.tabSummary.Text = "Summary"
        Me.tabSummary.UseVisualStyleBackColor = True
        '
        '_FrameTab_1
        '
        Me._FrameTab_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._FrameTab_1.Controls.Add(Me.Frame1)
        Me._FrameTab_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._FrameTab_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._FrameTab_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameTab_1.Location = New System.Drawing.Point(0, 0)
        Me._FrameTab_1.Margin = New System.Windows.Forms.Padding(0)
        Me._FrameTab_1.Name = "_FrameTab_1"
        Me._FrameTab_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameTab_1.Size = New System.Drawing.Size(764, 395)
        Me._FrameTab_1.TabIndex = 1
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
            Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame1.Controls.Add(Me.fmFilter)
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label24)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.lblProfTradesNumber)
        Me.Frame1.Controls.Add(Me.lblProfTradesAmt)
        Me.Frame1.Controls.Add(Me.lblProfTradesAmtAve)
        Me.Frame1.Controls.Add(Me.lblProfTradesAveHold)
        Me.Frame1.Controls.Add(Me.lblLossTradesNumber)
        Me.Frame1.Controls.Add(Me.lblTotalTradesNumber)
        Me.Frame1.Controls.Add(Me.lblLossTradesAmt)
        Me.Frame1.Controls.Add(Me.lblTotalTradesAmt)
        Me.Frame1.Controls.Add(Me.lblLossTradesAmtAve)
        Me.Frame1.Controls.Add(Me.lblTotalTradesAmtAve)
        Me.Frame1.Controls.Add(Me.lblLossTradesAveHold)
        Me.Frame1.Controls.Add(Me.lblTotalTradesAveHold)
        Me.Frame1.Controls.Add(Me.lblTotalTradesAvePosition)
        Me.Frame1.Controls.Add(Me.lblLossTradesAvePosition)
        Me.Frame1.Controls.Add(Me.lblProfTradesAvePosition)
        Me.Frame1.Controls.Add(Me.lblTotalTradesAmtPerc)
        Me.Frame1.Controls.Add(Me.lblLossTradesAmtPerc)
        Me.Frame1.Controls.Add(Me.lblProfTradesAmtPerc)
        Me.Frame1.Controls.Add(Me.lblProfitPerc)
        Me.Frame1.Controls.Add(Me.lblExpectancy)
        Me.Frame1.Controls.Add(Me.lblConsLossTrades)
        Me.Frame1.Controls.Add(Me.lblConsProfitTrades)
        Me.Frame1.Controls.Add(Me.lblProfitRatio)
        Me.Frame1.Controls.Add(Me.lblProfitToTolalTrades)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.lblPessRRLabel)
        Me.Frame1.Controls.Add(Me.lblPessRR)
        Me.Frame1.Controls.Add(Me.lblHeadProfitTrades)
        Me.Frame1.Controls.Add(Me.lblHeadLossTrades)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(735, 316)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Trade Analysis"
        '
        'fmFilter
        '
        Me.fmFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fmFilter.Controls.Add(Me.dtpTo)
        Me.fmFilter.Controls.Add(Me.dtpFrom)
        Me.fmFilter.Controls.Add(Me.cboPeriod)
        Me.fmFilter.Controls.Add(Me.cmdApply)
        Me.fmFilter.Controls.Add(Me.Label12)
        Me.fmFilter.Controls.Add(Me.Label4)
        Me.fmFilter.Controls.Add(Me.Label6)
        Me.fmFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmFilter.Location = New System.Drawing.Point(397, 195)
        Me.fmFilter.Name = "fmFilter"
        Me.fmFilter.Padding = New System.Windows.Forms.Padding(0)
        Me.fmFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmFilter.Size = New System.Drawing.Size(284, 110)
        Me.fmFilter.TabIndex = 50
        Me.fmFilter.TabStop = False
        Me.fmFilter.Text = " Filter By Date "
        '
        'dtpTo
        '
        Me.dtpTo.CustomFormat = "dd/mm/yyyy"
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTo.Location = New System.Drawing.Point(56, 46)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(129, 20)
        Me.dtpTo.TabIndex = 72
        Me.dtpTo.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'dtpFrom
        '
        Me.dtpFrom.CustomFormat = "dd/mm/yyyy"
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFrom.Location = New System.Drawing.Point(56, 15)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(129, 20)
        Me.dtpFrom.TabIndex = 71
        Me.dtpFrom.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'cboPeriod
        '
        Me.cboPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPeriod.Location = New System.Drawing.Point(56, 80)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPeriod.Size = New System.Drawing.Size(129, 21)
        Me.cboPeriod.TabIndex = 52
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(200, 76)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(75, 25)
        Me.cmdApply.TabIndex = 51
        Me.cmdApply.Text = "&Apply"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(5, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(41, 18)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "Period :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(5, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 19)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "From :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(5, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(41, 19)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "To :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(302, 224)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(74, 17)
        Me.Label17.TabIndex = 41
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label17.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(169, 311)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(128, 18)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Expectancy"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(16, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(66, 19)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Averages..."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label24.Location = New System.Drawing.Point(13, 203)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(122, 19)
        Me.Label24.TabIndex = 38
        Me.Label24.Text = "Position Size"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(13, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(122, 19)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Hold Period (Days)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(13, 144)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(122, 19)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Net Profit"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(13, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(122, 19)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Total"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(13, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(122, 19)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Quantity"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProfTradesNumber
        '
        Me.lblProfTradesNumber.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfTradesNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfTradesNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfTradesNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfTradesNumber.Location = New System.Drawing.Point(144, 47)
        Me.lblProfTradesNumber.Name = "lblProfTradesNumber"
        Me.lblProfTradesNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfTradesNumber.Size = New System.Drawing.Size(73, 18)
        Me.lblProfTradesNumber.TabIndex = 33
        Me.lblProfTradesNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProfTradesAmt
        '
        Me.lblProfTradesAmt.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfTradesAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfTradesAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfTradesAmt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfTradesAmt.Location = New System.Drawing.Point(144, 68)
        Me.lblProfTradesAmt.Name = "lblProfTradesAmt"
        Me.lblProfTradesAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfTradesAmt.Size = New System.Drawing.Size(73, 18)
        Me.lblProfTradesAmt.TabIndex = 32
        Me.lblProfTradesAmt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProfTradesAmtAve
        '
        Me.lblProfTradesAmtAve.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfTradesAmtAve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfTradesAmtAve.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfTradesAmtAve.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfTradesAmtAve.Location = New System.Drawing.Point(144, 144)
        Me.lblProfTradesAmtAve.Name = "lblProfTradesAmtAve"
        Me.lblProfTradesAmtAve.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfTradesAmtAve.Size = New System.Drawing.Size(73, 18)
        Me.lblProfTradesAmtAve.TabIndex = 31
        Me.lblProfTradesAmtAve.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProfTradesAveHold
        '
        Me.lblProfTradesAveHold.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfTradesAveHold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfTradesAveHold.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfTradesAveHold.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfTradesAveHold.Location = New System.Drawing.Point(144, 184)
        Me.lblProfTradesAveHold.Name = "lblProfTradesAveHold"
        Me.lblProfTradesAveHold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfTradesAveHold.Size = New System.Drawing.Size(73, 18)
        Me.lblProfTradesAveHold.TabIndex = 30
        Me.lblProfTradesAveHold.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLossTradesNumber
        '
        Me.lblLossTradesNumber.BackColor = System.Drawing.SystemColors.Window
        Me.lblLossTradesNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLossTradesNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLossTradesNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLossTradesNumber.Location = New System.Drawing.Point(222, 47)
        Me.lblLossTradesNumber.Name = "lblLossTradesNumber"
        Me.lblLossTradesNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLossTradesNumber.Size = New System.Drawing.Size(75, 18)
        Me.lblLossTradesNumber.TabIndex = 29
        Me.lblLossTradesNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTotalTradesNumber
        '
        Me.lblTotalTradesNumber.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalTradesNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalTradesNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalTradesNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalTradesNumber.Location = New System.Drawing.Point(302, 47)
        Me.lblTotalTradesNumber.Name = "lblTotalTradesNumber"
        Me.lblTotalTradesNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalTradesNumber.Size = New System.Drawing.Size(74, 18)
        Me.lblTotalTradesNumber.TabIndex = 28
        Me.lblTotalTradesNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLossTradesAmt
        '
        Me.lblLossTradesAmt.BackColor = System.Drawing.SystemColors.Window
        Me.lblLossTradesAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLossTradesAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLossTradesAmt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLossTradesAmt.Location = New System.Drawing.Point(222, 68)
        Me.lblLossTradesAmt.Name = "lblLossTradesAmt"
        Me.lblLossTradesAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLossTradesAmt.Size = New System.Drawing.Size(75, 18)
        Me.lblLossTradesAmt.TabIndex = 27
        Me.lblLossTradesAmt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTotalTradesAmt
        '
        Me.lblTotalTradesAmt.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalTradesAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalTradesAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalTradesAmt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalTradesAmt.Location = New System.Drawing.Point(302, 68)
        Me.lblTotalTradesAmt.Name = "lblTotalTradesAmt"
        Me.lblTotalTradesAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalTradesAmt.Size = New System.Drawing.Size(74, 18)
        Me.lblTotalTradesAmt.TabIndex = 26
        Me.lblTotalTradesAmt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLossTradesAmtAve
        '
        Me.lblLossTradesAmtAve.BackColor = System.Drawing.SystemColors.Window
        Me.lblLossTradesAmtAve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLossTradesAmtAve.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLossTradesAmtAve.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLossTradesAmtAve.Location = New System.Drawing.Point(222, 144)
        Me.lblLossTradesAmtAve.Name = "lblLossTradesAmtAve"
        Me.lblLossTradesAmtAve.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLossTradesAmtAve.Size = New System.Drawing.Size(75, 18)
        Me.lblLossTradesAmtAve.TabIndex = 25
        Me.lblLossTradesAmtAve.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTotalTradesAmtAve
        '
        Me.lblTotalTradesAmtAve.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalTradesAmtAve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalTradesAmtAve.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalTradesAmtAve.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalTradesAmtAve.Location = New System.Drawing.Point(302, 144)
        Me.lblTotalTradesAmtAve.Name = "lblTotalTradesAmtAve"
        Me.lblTotalTradesAmtAve.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalTradesAmtAve.Size = New System.Drawing.Size(74, 18)
        Me.lblTotalTradesAmtAve.TabIndex = 24
        Me.lblTotalTradesAmtAve.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLossTradesAveHold
        '
        Me.lblLossTradesAveHold.BackColor = System.Drawing.SystemColors.Window
        Me.lblLossTradesAveHold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLossTradesAveHold.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLossTradesAveHold.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLossTradesAveHold.Location = New System.Drawing.Point(222, 184)
        Me.lblLossTradesAveHold.Name = "lblLossTradesAveHold"
        Me.lblLossTradesAveHold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLossTradesAveHold.Size = New System.Drawing.Size(75, 18)
        Me.lblLossTradesAveHold.TabIndex = 23
        Me.lblLossTradesAveHold.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTotalTradesAveHold
        '
        Me.lblTotalTradesAveHold.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalTradesAveHold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalTradesAveHold.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalTradesAveHold.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalTradesAveHold.Location = New System.Drawing.Point(302, 184)
        Me.lblTotalTradesAveHold.Name = "lblTotalTradesAveHold"
        Me.lblTotalTradesAveHold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalTradesAveHold.Size = New System.Drawing.Size(74, 18)
        Me.lblTotalTradesAveHold.TabIndex = 22
        Me.lblTotalTradesAveHold.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTotalTradesAvePosition
        '
        Me.lblTotalTradesAvePosition.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalTradesAvePosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalTradesAvePosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalTradesAvePosition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalTradesAvePosition.Location = New System.Drawing.Point(302, 203)
        Me.lblTotalTradesAvePosition.Name = "lblTotalTradesAvePosition"
        Me.lblTotalTradesAvePosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalTradesAvePosition.Size = New System.Drawing.Size(74, 18)
        Me.lblTotalTradesAvePosition.TabIndex = 21
        Me.lblTotalTradesAvePosition.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLossTradesAvePosition
        '
        Me.lblLossTradesAvePosition.BackColor = System.Drawing.SystemColors.Window
        Me.lblLossTradesAvePosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLossTradesAvePosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLossTradesAvePosition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLossTradesAvePosition.Location = New System.Drawing.Point(222, 203)
        Me.lblLossTradesAvePosition.Name = "lblLossTradesAvePosition"
        Me.lblLossTradesAvePosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLossTradesAvePosition.Size = New System.Drawing.Size(75, 18)
        Me.lblLossTradesAvePosition.TabIndex = 20
        Me.lblLossTradesAvePosition.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProfTradesAvePosition
        '
        Me.lblProfTradesAvePosition.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfTradesAvePosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfTradesAvePosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfTradesAvePosition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfTradesAvePosition.Location = New System.Drawing.Point(144, 203)
        Me.lblProfTradesAvePosition.Name = "lblProfTradesAvePosition"
        Me.lblProfTradesAvePosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfTradesAvePosition.Size = New System.Drawing.Size(73, 18)
        Me.lblProfTradesAvePosition.TabIndex = 19
        Me.lblProfTradesAvePosition.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTotalTradesAmtPerc
        '
        Me.lblTotalTradesAmtPerc.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalTradesAmtPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalTradesAmtPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalTradesAmtPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalTradesAmtPerc.Location = New System.Drawing.Point(302, 163)
        Me.lblTotalTradesAmtPerc.Name = "lblTotalTradesAmtPerc"
        Me.lblTotalTradesAmtPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalTradesAmtPerc.Size = New System.Drawing.Size(74, 18)
        Me.lblTotalTradesAmtPerc.TabIndex = 18
        Me.lblTotalTradesAmtPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLossTradesAmtPerc
        '
        Me.lblLossTradesAmtPerc.BackColor = System.Drawing.SystemColors.Window
        Me.lblLossTradesAmtPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLossTradesAmtPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLossTradesAmtPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLossTradesAmtPerc.Location = New System.Drawing.Point(222, 163)
        Me.lblLossTradesAmtPerc.Name = "lblLossTradesAmtPerc"
        Me.lblLossTradesAmtPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLossTradesAmtPerc.Size = New System.Drawing.Size(75, 18)
        Me.lblLossTradesAmtPerc.TabIndex = 17
        Me.lblLossTradesAmtPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProfTradesAmtPerc
        '
        Me.lblProfTradesAmtPerc.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfTradesAmtPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfTradesAmtPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfTradesAmtPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfTradesAmtPerc.Location = New System.Drawing.Point(144, 163)
        Me.lblProfTradesAmtPerc.Name = "lblProfTradesAmtPerc"
        Me.lblProfTradesAmtPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfTradesAmtPerc.Size = New System.Drawing.Size(73, 18)
        Me.lblProfTradesAmtPerc.TabIndex = 16
        Me.lblProfTradesAmtPerc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProfitPerc
        '
        Me.lblProfitPerc.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblProfitPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitPerc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfitPerc.Location = New System.Drawing.Point(13, 163)
        Me.lblProfitPerc.Name = "lblProfitPerc"
        Me.lblProfitPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitPerc.Size = New System.Drawing.Size(122, 19)
        Me.lblProfitPerc.TabIndex = 15
        Me.lblProfitPerc.Text = "Profit %"
        Me.lblProfitPerc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExpectancy
        '
        Me.lblExpectancy.BackColor = System.Drawing.SystemColors.Window
        Me.lblExpectancy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpectancy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpectancy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblExpectancy.Location = New System.Drawing.Point(302, 307)
        Me.lblExpectancy.Name = "lblExpectancy"
        Me.lblExpectancy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpectancy.Size = New System.Drawing.Size(74, 17)
        Me.lblExpectancy.TabIndex = 14
        Me.lblExpectancy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblExpectancy.Visible = False
        '
        'lblConsLossTrades
        '
        Me.lblConsLossTrades.BackColor = System.Drawing.SystemColors.Window
        Me.lblConsLossTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblConsLossTrades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConsLossTrades.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblConsLossTrades.Location = New System.Drawing.Point(222, 224)
        Me.lblConsLossTrades.Name = "lblConsLossTrades"
        Me.lblConsLossTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConsLossTrades.Size = New System.Drawing.Size(75, 17)
        Me.lblConsLossTrades.TabIndex = 13
        Me.lblConsLossTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblConsLossTrades.Visible = False
        '
        'lblConsProfitTrades
        '
        Me.lblConsProfitTrades.BackColor = System.Drawing.SystemColors.Window
        Me.lblConsProfitTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblConsProfitTrades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConsProfitTrades.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblConsProfitTrades.Location = New System.Drawing.Point(144, 224)
        Me.lblConsProfitTrades.Name = "lblConsProfitTrades"
        Me.lblConsProfitTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConsProfitTrades.Size = New System.Drawing.Size(73, 17)
        Me.lblConsProfitTrades.TabIndex = 12
        Me.lblConsProfitTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblConsProfitTrades.Visible = False
        '
        'lblProfitRatio
        '
        Me.lblProfitRatio.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfitRatio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfitRatio.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitRatio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfitRatio.Location = New System.Drawing.Point(302, 288)
        Me.lblProfitRatio.Name = "lblProfitRatio"
        Me.lblProfitRatio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitRatio.Size = New System.Drawing.Size(74, 17)
        Me.lblProfitRatio.TabIndex = 11
        Me.lblProfitRatio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProfitToTolalTrades
        '
        Me.lblProfitToTolalTrades.BackColor = System.Drawing.SystemColors.Window
        Me.lblProfitToTolalTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfitToTolalTrades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitToTolalTrades.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProfitToTolalTrades.Location = New System.Drawing.Point(302, 267)
        Me.lblProfitToTolalTrades.Name = "lblProfitToTolalTrades"
        Me.lblProfitToTolalTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitToTolalTrades.Size = New System.Drawing.Size(74, 17)
        Me.lblProfitToTolalTrades.TabIndex = 10
        Me.lblProfitToTolalTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(8, 224)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(127, 18)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Max Consecutive Trades"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label15.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(169, 292)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(128, 18)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Profit Ratio"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(169, 271)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(128, 18)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Win Rate"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPessRRLabel
        '
        Me.lblPessRRLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblPessRRLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPessRRLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPessRRLabel.Location = New System.Drawing.Point(161, 330)
        Me.lblPessRRLabel.Name = "lblPessRRLabel"
        Me.lblPessRRLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPessRRLabel.Size = New System.Drawing.Size(136, 18)
        Me.lblPessRRLabel.TabIndex = 6
        Me.lblPessRRLabel.Text = "Pessimistic Rate of Return"
        Me.lblPessRRLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPessRRLabel.Visible = False
        '
        'lblPessRR
        '
        Me.lblPessRR.BackColor = System.Drawing.SystemColors.Window
        Me.lblPessRR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPessRR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPessRR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPessRR.Location = New System.Drawing.Point(302, 329)
        Me.lblPessRR.Name = "lblPessRR"
        Me.lblPessRR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPessRR.Size = New System.Drawing.Size(74, 17)
        Me.lblPessRR.TabIndex = 5
        Me.lblPessRR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPessRR.Visible = False
        '
        'lblHeadProfitTrades
        '
        Me.lblHeadProfitTrades.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblHeadProfitTrades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeadProfitTrades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblHeadProfitTrades.Location = New System.Drawing.Point(130, 24)
        Me.lblHeadProfitTrades.Name = "lblHeadProfitTrades"
        Me.lblHeadProfitTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeadProfitTrades.Size = New System.Drawing.Size(97, 19)
        Me.lblHeadProfitTrades.TabIndex = 4
        Me.lblHeadProfitTrades.Text = "Profit Trades"
        Me.lblHeadProfitTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHeadLossTrades
        '
        Me.lblHeadLossTrades.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblHeadLossTrades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeadLossTrades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblHeadLossTrades.Location = New System.Drawing.Point(214, 24)
        Me.lblHeadLossTrades.Name = "lblHeadLossTrades"
        Me.lblHeadLossTrades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeadLossTrades.Size = New System.Drawing.Size(97, 19)
        Me.lblHeadLossTrades.TabIndex = 3
        Me.lblHeadLossTrades.Text = "Loss Trades"
        Me.lblHeadLossTrades.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(294, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 19)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "All Trades"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabTrades
        '
        Me.tabTrades.Controls.Add(Me._FrameTab_0)
        Me.tabTrades.Location = New System.Drawing.Point(4, 22)
        Me.tabTrades.Margin = New System.Windows.Forms.Padding(0)
        Me.tabTrades.Name = "tabTrades"
        Me.tabTrades.Size = New System.Drawing.Size(621, 395)
        Me.tabTrades.TabIndex = 1
        Me.tabTrades.Text = "Trade Details"
        Me.tabTrades.UseVisualStyleBackColor = True
        '
        '_FrameTab_0
        '
        Me._FrameTab_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._FrameTab_0.Controls.Add(Me.cmdEdit)
        Me._FrameTab_0.Controls.Add(Me.lvTrans)
        Me._FrameTab_0.Controls.Add(Me.Label33)
        Me._FrameTab_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._FrameTab_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._FrameTab_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameTab_0.Location = New System.Drawing.Point(0, 0)
        Me._FrameTab_0.Margin = New System.Windows.Forms.Padding(0)
        Me._FrameTab_0.Name = "_FrameTab_0"
        Me._FrameTab_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameTab_0.Size = New System.Drawing.Size(621, 395)
        Me._FrameTab_0.TabIndex = 52
        '
        'cmdEdit
        '
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(898, 496)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(81, 25)
        Me.cmdEdit.TabIndex = 43
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'lvTrans
        '
        Me.lvTrans.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
            Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvTrans.BackColor = System.Drawing.SystemColors.Window
        Me.lvTrans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvTrans.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvTrans.FullRowSelect = True
        Me.lvTrans.GridLines = True
        Me.lvTrans.HideSelection = False
        Me.lvTrans.Location = New System.Drawing.Point(16, 32)
        Me.lvTrans.Name = "lvTrans"
        Me.lvTrans.Size = New System.Drawing.Size(596, 348)
        Me.lvTrans.TabIndex = 44
        Me.lvTrans.UseCompatibleStateImageBehavior = False
        Me.lvTrans.View = System.Windows.Forms.View.Details
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(16, 9)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(105, 18)
        Me.Label33.TabIndex = 45
        Me.Label33.Text = "Closed Trades"
        '
        'frmHedgeClosed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 490)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnPrintForm)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "frmHedgeClosed"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hedge Closed Trades"
        Me.TabControl1.ResumeLayout(False)
        Me.tabSummary.ResumeLayout(False)
        Me._FrameTab_1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.fmFilter.ResumeLayout(False)
        Me.tabTrades.ResumeLayout(False)
        Me._FrameTab_0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabSummary As System.Windows.Forms.TabPage
    Public WithEvents _FrameTab_1 As System.Windows.Forms.Panel
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents fmFilter As System.Windows.Forms.GroupBox
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Public WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lblProfTradesNumber As System.Windows.Forms.Label
    Public WithEvents lblProfTradesAmt As System.Windows.Forms.Label
    Public WithEvents lblProfTradesAmtAve As System.Windows.Forms.Label
    Public WithEvents lblProfTradesAveHold As System.Windows.Forms.Label
    Public WithEvents lblLossTradesNumber As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesNumber As System.Windows.Forms.Label
    Public WithEvents lblLossTradesAmt As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesAmt As System.Windows.Forms.Label
    Public WithEvents lblLossTradesAmtAve As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesAmtAve As System.Windows.Forms.Label
    Public WithEvents lblLossTradesAveHold As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesAveHold As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesAvePosition As System.Windows.Forms.Label
    Public WithEvents lblLossTradesAvePosition As System.Windows.Forms.Label
    Public WithEvents lblProfTradesAvePosition As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesAmtPerc As System.Windows.Forms.Label
    Public WithEvents lblLossTradesAmtPerc As System.Windows.Forms.Label
    Public WithEvents lblProfTradesAmtPerc As System.Windows.Forms.Label
    Public WithEvents lblProfitPerc As System.Windows.Forms.Label
    Public WithEvents lblExpectancy As System.Windows.Forms.Label
    Public WithEvents lblConsLossTrades As System.Windows.Forms.Label
    Public WithEvents lblConsProfitTrades As System.Windows.Forms.Label
    Public WithEvents lblProfitRatio As System.Windows.Forms.Label
    Public WithEvents lblProfitToTolalTrades As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblPessRRLabel As System.Windows.Forms.Label
    Public WithEvents lblPessRR As System.Windows.Forms.Label
    Public WithEvents lblHeadProfitTrades As System.Windows.Forms.Label
    Public WithEvents lblHeadLossTrades As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tabTrades As System.Windows.Forms.TabPage
    Public WithEvents _FrameTab_0 As System.Windows.Forms.Panel
    Public WithEvents cmdEdit As System.Windows.Forms.Button
    Public WithEvents lvTrans As System.Windows.Forms.ListView
    Public WithEvents Label33 As System.Windows.Forms.Label
#End Region
End Class
