<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSlippage
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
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
	Public WithEvents lvSlippage As System.Windows.Forms.ListView
	Public WithEvents lvTotals As System.Windows.Forms.ListView
	Public WithEvents cmdOK As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lvSlippage = New System.Windows.Forms.ListView()
		Me.lvTotals = New System.Windows.Forms.ListView()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'lvSlippage
		'
		Me.lvSlippage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvSlippage.FullRowSelect = True
		Me.lvSlippage.GridLines = True
		Me.lvSlippage.Location = New System.Drawing.Point(12, 12)
		Me.lvSlippage.Name = "lvSlippage"
		Me.lvSlippage.Size = New System.Drawing.Size(720, 300)
		Me.lvSlippage.TabIndex = 0
		Me.lvSlippage.View = System.Windows.Forms.View.Details
		'
		'lvTotals
		'
		Me.lvTotals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvTotals.FullRowSelect = True
		Me.lvTotals.GridLines = True
		Me.lvTotals.Location = New System.Drawing.Point(12, 320)
		Me.lvTotals.Name = "lvTotals"
		Me.lvTotals.Size = New System.Drawing.Size(720, 110)
		Me.lvTotals.TabIndex = 1
		Me.lvTotals.View = System.Windows.Forms.View.Details
		'
		'cmdOK
		'
		Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.Location = New System.Drawing.Point(657, 438)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(75, 25)
		Me.cmdOK.TabIndex = 2
		Me.cmdOK.Text = "&OK"
		'
		'frmSlippage
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(744, 475)
		Me.Controls.Add(Me.lvSlippage)
		Me.Controls.Add(Me.lvTotals)
		Me.Controls.Add(Me.cmdOK)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.MinimizeBox = False
		Me.Name = "frmSlippage"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Slippage"
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
