<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpDividends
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
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdExcel As System.Windows.Forms.Button
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents cmdAct As System.Windows.Forms.Button
    Public WithEvents picBackGround As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpDividends))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.picBackGround = New System.Windows.Forms.Panel()
        Me.cmdAct = New System.Windows.Forms.Button()
        Me.picBackGround.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(343, 460)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 25)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "&OK"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdExcel
        '
        Me.cmdExcel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcel.Location = New System.Drawing.Point(8, 460)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExcel.Size = New System.Drawing.Size(89, 25)
        Me.cmdExcel.TabIndex = 1
        Me.cmdExcel.Text = "&Export"
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(24, 24)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(393, 392)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'picBackGround
        '
        Me.picBackGround.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.picBackGround.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackGround.Controls.Add(Me.cmdAct)
        Me.picBackGround.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBackGround.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picBackGround.Location = New System.Drawing.Point(9, 7)
        Me.picBackGround.Name = "picBackGround"
        Me.picBackGround.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBackGround.Size = New System.Drawing.Size(424, 447)
        Me.picBackGround.TabIndex = 2
        '
        'cmdAct
        '
        Me.cmdAct.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAct.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAct.Location = New System.Drawing.Point(318, 413)
        Me.cmdAct.Name = "cmdAct"
        Me.cmdAct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAct.Size = New System.Drawing.Size(89, 25)
        Me.cmdAct.TabIndex = 3
        Me.cmdAct.Text = "&Act On"
        Me.cmdAct.UseVisualStyleBackColor = False
        '
        'frmUpDividends
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(444, 495)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.picBackGround)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpDividends"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.picBackGround.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
