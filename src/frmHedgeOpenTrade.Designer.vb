<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHedgeOpenTrade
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
    Public WithEvents lvTransaction As System.Windows.Forms.ListView
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lblPortfolio As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents lblProfitLoss As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents lblProfitLossPerc As System.Windows.Forms.Label
    Public WithEvents pivBackground As System.Windows.Forms.Panel
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHedgeOpenTrade))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pivBackground = New System.Windows.Forms.Panel()
        Me.cmdSell = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.lvTransaction = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblPortfolio = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblProfitLoss = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblProfitLossPerc = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pivBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pivBackground
        '
        Me.pivBackground.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pivBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.pivBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pivBackground.Controls.Add(Me.cmdSell)
        Me.pivBackground.Controls.Add(Me.cmdEdit)
        Me.pivBackground.Controls.Add(Me.lvTransaction)
        Me.pivBackground.Controls.Add(Me.Label1)
        Me.pivBackground.Controls.Add(Me.Label11)
        Me.pivBackground.Controls.Add(Me.lblPortfolio)
        Me.pivBackground.Controls.Add(Me.Label13)
        Me.pivBackground.Controls.Add(Me.lblProfitLoss)
        Me.pivBackground.Controls.Add(Me.Label15)
        Me.pivBackground.Controls.Add(Me.lblProfitLossPerc)
        Me.pivBackground.Cursor = System.Windows.Forms.Cursors.Default
        Me.pivBackground.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pivBackground.Location = New System.Drawing.Point(12, 12)
        Me.pivBackground.Name = "pivBackground"
        Me.pivBackground.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pivBackground.Size = New System.Drawing.Size(830, 163)
        Me.pivBackground.TabIndex = 1
        Me.pivBackground.TabStop = True
        '
        'cmdSell
        '
        Me.cmdSell.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSell.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSell.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSell.Location = New System.Drawing.Point(665, 118)
        Me.cmdSell.Name = "cmdSell"
        Me.cmdSell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSell.Size = New System.Drawing.Size(75, 25)
        Me.cmdSell.TabIndex = 13
        Me.cmdSell.Text = "&Sell"
        Me.cmdSell.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(746, 118)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(75, 25)
        Me.cmdEdit.TabIndex = 12
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'lvTransaction
        '
        Me.lvTransaction.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvTransaction.BackColor = System.Drawing.SystemColors.Window
        Me.lvTransaction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvTransaction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvTransaction.FullRowSelect = True
        Me.lvTransaction.GridLines = True
        Me.lvTransaction.HideSelection = False
        Me.lvTransaction.Location = New System.Drawing.Point(10, 38)
        Me.lvTransaction.Name = "lvTransaction"
        Me.lvTransaction.Size = New System.Drawing.Size(811, 74)
        Me.lvTransaction.TabIndex = 2
        Me.lvTransaction.UseCompatibleStateImageBehavior = False
        Me.lvTransaction.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(91, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Open Trade"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(376, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Portfolio Value :"
        '
        'lblPortfolio
        '
        Me.lblPortfolio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPortfolio.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblPortfolio.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPortfolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortfolio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPortfolio.Location = New System.Drawing.Point(453, 9)
        Me.lblPortfolio.Name = "lblPortfolio"
        Me.lblPortfolio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPortfolio.Size = New System.Drawing.Size(98, 14)
        Me.lblPortfolio.TabIndex = 7
        Me.lblPortfolio.Text = "R 1,190,000.00"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(568, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Profit $ :"
        '
        'lblProfitLoss
        '
        Me.lblProfitLoss.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProfitLoss.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblProfitLoss.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfitLoss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfitLoss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProfitLoss.Location = New System.Drawing.Point(609, 10)
        Me.lblProfitLoss.Name = "lblProfitLoss"
        Me.lblProfitLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitLoss.Size = New System.Drawing.Size(104, 13)
        Me.lblProfitLoss.TabIndex = 5
        Me.lblProfitLoss.Text = "R -9,999,999.99"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(719, 10)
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
        Me.lblProfitLossPerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfitLossPerc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProfitLossPerc.Location = New System.Drawing.Point(763, 11)
        Me.lblProfitLossPerc.Name = "lblProfitLossPerc"
        Me.lblProfitLossPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfitLossPerc.Size = New System.Drawing.Size(58, 13)
        Me.lblProfitLossPerc.TabIndex = 3
        Me.lblProfitLossPerc.Text = "9999.00%"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(770, 189)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frmHedgeOpenTrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(857, 226)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pivBackground)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHedgeOpenTrade"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hedge Open Trade"
        Me.pivBackground.ResumeLayout(False)
        Me.pivBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdSell As System.Windows.Forms.Button
    Public WithEvents cmdEdit As System.Windows.Forms.Button
    Public WithEvents btnOK As System.Windows.Forms.Button
End Class
