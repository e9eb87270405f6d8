<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmOpenTradesGlance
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
	Public WithEvents btnCopyToExcel As System.Windows.Forms.Button
	Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents lvTrades As System.Windows.Forms.ListView
    Public WithEvents lvTransactions As System.Windows.Forms.ListView
    Public WithEvents lblSelectDate As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblDetails As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents lblProfitLoss As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents lblProfitLossPerc As System.Windows.Forms.Label
	Public WithEvents _fmTrades_0 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpenTradesGlance))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCopyToExcel = New System.Windows.Forms.Button()
        Me._fmTrades_0 = New System.Windows.Forms.Panel()
        Me.DTPicker1 = New System.Windows.Forms.DateTimePicker()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.lvTrades = New System.Windows.Forms.ListView()
        Me.lvTransactions = New System.Windows.Forms.ListView()
        Me.lblSelectDate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblProfitLoss = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblProfitLossPerc = New System.Windows.Forms.Label()
        Me._fmTrades_0.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(698, 538)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(81, 25)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCopyToExcel
        '
        Me.btnCopyToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopyToExcel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCopyToExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCopyToExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCopyToExcel.Location = New System.Drawing.Point(8, 538)
        Me.btnCopyToExcel.Name = "btnCopyToExcel"
        Me.btnCopyToExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCopyToExcel.Size = New System.Drawing.Size(81, 25)
        Me.btnCopyToExcel.TabIndex = 9
        Me.btnCopyToExcel.Text = "&Export"
        Me.btnCopyToExcel.UseVisualStyleBackColor = False
        '
        '_fmTrades_0
        '
        Me._fmTrades_0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._fmTrades_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._fmTrades_0.Controls.Add(Me.DTPicker1)
        Me._fmTrades_0.Controls.Add(Me.cmdApply)
        Me._fmTrades_0.Controls.Add(Me.lvTrades)
        Me._fmTrades_0.Controls.Add(Me.lvTransactions)
        Me._fmTrades_0.Controls.Add(Me.lblSelectDate)
        Me._fmTrades_0.Controls.Add(Me.Label1)
        Me._fmTrades_0.Controls.Add(Me.lblDetails)
        Me._fmTrades_0.Controls.Add(Me.Label13)
        Me._fmTrades_0.Controls.Add(Me.lblProfitLoss)
        Me._fmTrades_0.Controls.Add(Me.Label15)
        Me._fmTrades_0.Controls.Add(Me.lblProfitLossPerc)
        Me._fmTrades_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._fmTrades_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fmTrades_0.Location = New System.Drawing.Point(8, 7)
        Me._fmTrades_0.Name = "_fmTrades_0"
        Me._fmTrades_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fmTrades_0.Size = New System.Drawing.Size(774, 514)
        Me._fmTrades_0.TabIndex = 0
        '
        'DTPicker1
        '
        Me.DTPicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DTPicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPicker1.Location = New System.Drawing.Point(308, 10)
        Me.DTPicker1.Name = "DTPicker1"
        Me.DTPicker1.Size = New System.Drawing.Size(97, 20)
        Me.DTPicker1.TabIndex = 71
        Me.DTPicker1.Value = New Date(2015, 7, 13, 0, 0, 0, 0)
        '
        'cmdApply
        '
        Me.cmdApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(411, 9)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(81, 21)
        Me.cmdApply.TabIndex = 13
        Me.cmdApply.Text = "&Apply"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'lvTrades
        '
        Me.lvTrades.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvTrades.BackColor = System.Drawing.SystemColors.Window
        Me.lvTrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvTrades.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvTrades.FullRowSelect = True
        Me.lvTrades.GridLines = True
        Me.lvTrades.HideSelection = False
        Me.lvTrades.Location = New System.Drawing.Point(16, 36)
        Me.lvTrades.Name = "lvTrades"
        Me.lvTrades.Size = New System.Drawing.Size(741, 297)
        Me.lvTrades.TabIndex = 1
        Me.lvTrades.UseCompatibleStateImageBehavior = False
        Me.lvTrades.View = System.Windows.Forms.View.Details
        '
        'lvTransactions
        '
        Me.lvTransactions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvTransactions.BackColor = System.Drawing.SystemColors.Window
        Me.lvTransactions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvTransactions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvTransactions.FullRowSelect = True
        Me.lvTransactions.GridLines = True
        Me.lvTransactions.HideSelection = False
        Me.lvTransactions.Location = New System.Drawing.Point(16, 364)
        Me.lvTransactions.Name = "lvTransactions"
        Me.lvTransactions.Size = New System.Drawing.Size(741, 139)
        Me.lvTransactions.TabIndex = 2
        Me.lvTransactions.UseCompatibleStateImageBehavior = False
        Me.lvTransactions.View = System.Windows.Forms.View.Details
        '
        'lblSelectDate
        '
        Me.lblSelectDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectDate.AutoSize = True
        Me.lblSelectDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblSelectDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelectDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelectDate.Location = New System.Drawing.Point(196, 14)
        Me.lblSelectDate.Name = "lblSelectDate"
        Me.lblSelectDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectDate.Size = New System.Drawing.Size(106, 13)
        Me.lblSelectDate.TabIndex = 12
        Me.lblSelectDate.Text = "Please select a date:"
        Me.lblSelectDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(103, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Open Trades"
        '
        'lblDetails
        '
        Me.lblDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDetails.AutoSize = True
        Me.lblDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDetails.Location = New System.Drawing.Point(16, 343)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDetails.Size = New System.Drawing.Size(171, 17)
        Me.lblDetails.TabIndex = 7
        Me.lblDetails.Text = "Transaction Sequence"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(521, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Profit $ :"
        '
        'lblProfitLoss
        '
        Me.lblProfitLoss.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProfitLoss.AutoSize = True
        Me.lblProfitLoss.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblProfitLoss.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitLoss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfitLoss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProfitLoss.Location = New System.Drawing.Point(563, 13)
        Me.lblProfitLoss.Name = "lblProfitLoss"
        Me.lblProfitLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitLoss.Size = New System.Drawing.Size(90, 13)
        Me.lblProfitLoss.TabIndex = 5
        Me.lblProfitLoss.Text = "R -9,999,999.999"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(659, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(48, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Profit % :"
        '
        'lblProfitLossPerc
        '
        Me.lblProfitLossPerc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProfitLossPerc.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblProfitLossPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitLossPerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfitLossPerc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProfitLossPerc.Location = New System.Drawing.Point(699, 13)
        Me.lblProfitLossPerc.Name = "lblProfitLossPerc"
        Me.lblProfitLossPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitLossPerc.Size = New System.Drawing.Size(58, 13)
        Me.lblProfitLossPerc.TabIndex = 3
        Me.lblProfitLossPerc.Text = "9999.00%"
        Me.lblProfitLossPerc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmOpenTradesGlance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCopyToExcel)
        Me.Controls.Add(Me._fmTrades_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimizeBox = False
        Me.Name = "frmOpenTradesGlance"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me._fmTrades_0.ResumeLayout(False)
        Me._fmTrades_0.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Friend WithEvents DTPicker1 As System.Windows.Forms.DateTimePicker
End Class
