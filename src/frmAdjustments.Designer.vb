<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdjust
    Inherits System.Windows.Forms.Form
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
	Public WithEvents btnOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdjust))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabInjection = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dtpInjection = New System.Windows.Forms.DateTimePicker
        Me.txtInjectComments = New System.Windows.Forms.TextBox
        Me.txtInjectAmount = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tabWithdrawal = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.dtpWithdrawal = New System.Windows.Forms.DateTimePicker
        Me.txtWithdrawalComments = New System.Windows.Forms.TextBox
        Me.txtWithdrawalAmount = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.tabDividends = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.dtpDividends = New System.Windows.Forms.DateTimePicker
        Me.txtTax = New System.Windows.Forms.TextBox
        Me.txtDivComments = New System.Windows.Forms.TextBox
        Me.txtFranking = New System.Windows.Forms.TextBox
        Me.cboDiviShares = New System.Windows.Forms.ComboBox
        Me.txtDiviAmount = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.tabInterestReceived = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.cboIntRecCode = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.dtpIntRec = New System.Windows.Forms.DateTimePicker
        Me.txtIntRecComments = New System.Windows.Forms.TextBox
        Me.txtIntRecAmount = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.tabInterestPaid = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.dtpIntPaid = New System.Windows.Forms.DateTimePicker
        Me.txtIntPaidComments = New System.Windows.Forms.TextBox
        Me.txtIntPaidAmount = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.tabFees = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.dtpFees = New System.Windows.Forms.DateTimePicker
        Me.txtFeesComments = New System.Windows.Forms.TextBox
        Me.txtFeesAmount = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.tabInjection.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabWithdrawal.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tabDividends.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tabInterestReceived.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tabInterestPaid.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.tabFees.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(342, 302)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(256, 302)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&Save"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabInjection)
        Me.TabControl1.Controls.Add(Me.tabWithdrawal)
        Me.TabControl1.Controls.Add(Me.tabDividends)
        Me.TabControl1.Controls.Add(Me.tabInterestReceived)
        Me.TabControl1.Controls.Add(Me.tabInterestPaid)
        Me.TabControl1.Controls.Add(Me.tabFees)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(404, 275)
        Me.TabControl1.TabIndex = 15
        '
        'tabInjection
        '
        Me.tabInjection.Controls.Add(Me.Panel1)
        Me.tabInjection.Location = New System.Drawing.Point(4, 22)
        Me.tabInjection.Margin = New System.Windows.Forms.Padding(0)
        Me.tabInjection.Name = "tabInjection"
        Me.tabInjection.Size = New System.Drawing.Size(396, 249)
        Me.tabInjection.TabIndex = 0
        Me.tabInjection.Text = "Injection"
        Me.tabInjection.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel1.Controls.Add(Me.dtpInjection)
        Me.Panel1.Controls.Add(Me.txtInjectComments)
        Me.Panel1.Controls.Add(Me.txtInjectAmount)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(396, 249)
        Me.Panel1.TabIndex = 8
        '
        'dtpInjection
        '
        Me.dtpInjection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpInjection.CustomFormat = "dd/mm/yyyy"
        Me.dtpInjection.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInjection.Location = New System.Drawing.Point(297, 12)
        Me.dtpInjection.Name = "dtpInjection"
        Me.dtpInjection.Size = New System.Drawing.Size(89, 20)
        Me.dtpInjection.TabIndex = 71
        Me.dtpInjection.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'txtInjectComments
        '
        Me.txtInjectComments.AcceptsReturn = True
        Me.txtInjectComments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInjectComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtInjectComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInjectComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInjectComments.Location = New System.Drawing.Point(8, 175)
        Me.txtInjectComments.MaxLength = 240
        Me.txtInjectComments.Multiline = True
        Me.txtInjectComments.Name = "txtInjectComments"
        Me.txtInjectComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInjectComments.Size = New System.Drawing.Size(378, 63)
        Me.txtInjectComments.TabIndex = 4
        '
        'txtInjectAmount
        '
        Me.txtInjectAmount.AcceptsReturn = True
        Me.txtInjectAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInjectAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtInjectAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInjectAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInjectAmount.Location = New System.Drawing.Point(297, 47)
        Me.txtInjectAmount.MaxLength = 0
        Me.txtInjectAmount.Name = "txtInjectAmount"
        Me.txtInjectAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInjectAmount.Size = New System.Drawing.Size(89, 20)
        Me.txtInjectAmount.TabIndex = 1
        Me.txtInjectAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(185, 18)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Injection of Cash"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(202, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(87, 18)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Date :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(201, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(87, 18)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Amount :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(105, 18)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Comments:"
        '
        'tabWithdrawal
        '
        Me.tabWithdrawal.Controls.Add(Me.Panel2)
        Me.tabWithdrawal.Location = New System.Drawing.Point(4, 23)
        Me.tabWithdrawal.Margin = New System.Windows.Forms.Padding(0)
        Me.tabWithdrawal.Name = "tabWithdrawal"
        Me.tabWithdrawal.Size = New System.Drawing.Size(394, 246)
        Me.tabWithdrawal.TabIndex = 1
        Me.tabWithdrawal.Text = "Withdrawal"
        Me.tabWithdrawal.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel2.Controls.Add(Me.dtpWithdrawal)
        Me.Panel2.Controls.Add(Me.txtWithdrawalComments)
        Me.Panel2.Controls.Add(Me.txtWithdrawalAmount)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(394, 246)
        Me.Panel2.TabIndex = 8
        '
        'dtpWithdrawal
        '
        Me.dtpWithdrawal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpWithdrawal.CustomFormat = "dd/mm/yyyy"
        Me.dtpWithdrawal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpWithdrawal.Location = New System.Drawing.Point(295, 12)
        Me.dtpWithdrawal.Name = "dtpWithdrawal"
        Me.dtpWithdrawal.Size = New System.Drawing.Size(89, 20)
        Me.dtpWithdrawal.TabIndex = 71
        Me.dtpWithdrawal.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'txtWithdrawalComments
        '
        Me.txtWithdrawalComments.AcceptsReturn = True
        Me.txtWithdrawalComments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWithdrawalComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtWithdrawalComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWithdrawalComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWithdrawalComments.Location = New System.Drawing.Point(8, 175)
        Me.txtWithdrawalComments.MaxLength = 240
        Me.txtWithdrawalComments.Multiline = True
        Me.txtWithdrawalComments.Name = "txtWithdrawalComments"
        Me.txtWithdrawalComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWithdrawalComments.Size = New System.Drawing.Size(376, 60)
        Me.txtWithdrawalComments.TabIndex = 4
        '
        'txtWithdrawalAmount
        '
        Me.txtWithdrawalAmount.AcceptsReturn = True
        Me.txtWithdrawalAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWithdrawalAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtWithdrawalAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWithdrawalAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWithdrawalAmount.Location = New System.Drawing.Point(295, 47)
        Me.txtWithdrawalAmount.MaxLength = 0
        Me.txtWithdrawalAmount.Name = "txtWithdrawalAmount"
        Me.txtWithdrawalAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWithdrawalAmount.Size = New System.Drawing.Size(89, 20)
        Me.txtWithdrawalAmount.TabIndex = 1
        Me.txtWithdrawalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(185, 18)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Withdrawal"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(200, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(87, 18)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Date :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(199, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(87, 18)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Amount :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 151)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(105, 18)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Comments:"
        '
        'tabDividends
        '
        Me.tabDividends.Controls.Add(Me.Panel3)
        Me.tabDividends.Location = New System.Drawing.Point(4, 23)
        Me.tabDividends.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDividends.Name = "tabDividends"
        Me.tabDividends.Size = New System.Drawing.Size(394, 246)
        Me.tabDividends.TabIndex = 2
        Me.tabDividends.Text = "Dividends"
        Me.tabDividends.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel3.Controls.Add(Me.dtpDividends)
        Me.Panel3.Controls.Add(Me.txtTax)
        Me.Panel3.Controls.Add(Me.txtDivComments)
        Me.Panel3.Controls.Add(Me.txtFranking)
        Me.Panel3.Controls.Add(Me.cboDiviShares)
        Me.Panel3.Controls.Add(Me.txtDiviAmount)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(394, 246)
        Me.Panel3.TabIndex = 8
        '
        'dtpDividends
        '
        Me.dtpDividends.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDividends.CustomFormat = "dd/mm/yyyy"
        Me.dtpDividends.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDividends.Location = New System.Drawing.Point(295, 12)
        Me.dtpDividends.Name = "dtpDividends"
        Me.dtpDividends.Size = New System.Drawing.Size(89, 20)
        Me.dtpDividends.TabIndex = 71
        Me.dtpDividends.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'txtTax
        '
        Me.txtTax.AcceptsReturn = True
        Me.txtTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTax.BackColor = System.Drawing.SystemColors.Window
        Me.txtTax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTax.Location = New System.Drawing.Point(295, 144)
        Me.txtTax.MaxLength = 0
        Me.txtTax.Name = "txtTax"
        Me.txtTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTax.Size = New System.Drawing.Size(89, 20)
        Me.txtTax.TabIndex = 15
        Me.txtTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDivComments
        '
        Me.txtDivComments.AcceptsReturn = True
        Me.txtDivComments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDivComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtDivComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDivComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDivComments.Location = New System.Drawing.Point(8, 175)
        Me.txtDivComments.MaxLength = 240
        Me.txtDivComments.Multiline = True
        Me.txtDivComments.Name = "txtDivComments"
        Me.txtDivComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDivComments.Size = New System.Drawing.Size(376, 60)
        Me.txtDivComments.TabIndex = 4
        '
        'txtFranking
        '
        Me.txtFranking.AcceptsReturn = True
        Me.txtFranking.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFranking.BackColor = System.Drawing.SystemColors.Window
        Me.txtFranking.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFranking.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFranking.Location = New System.Drawing.Point(295, 80)
        Me.txtFranking.MaxLength = 0
        Me.txtFranking.Name = "txtFranking"
        Me.txtFranking.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFranking.Size = New System.Drawing.Size(89, 20)
        Me.txtFranking.TabIndex = 2
        Me.txtFranking.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboDiviShares
        '
        Me.cboDiviShares.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDiviShares.BackColor = System.Drawing.SystemColors.Window
        Me.cboDiviShares.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDiviShares.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDiviShares.Location = New System.Drawing.Point(295, 111)
        Me.cboDiviShares.Name = "cboDiviShares"
        Me.cboDiviShares.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDiviShares.Size = New System.Drawing.Size(89, 21)
        Me.cboDiviShares.Sorted = True
        Me.cboDiviShares.TabIndex = 3
        '
        'txtDiviAmount
        '
        Me.txtDiviAmount.AcceptsReturn = True
        Me.txtDiviAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDiviAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiviAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiviAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiviAmount.Location = New System.Drawing.Point(295, 47)
        Me.txtDiviAmount.MaxLength = 0
        Me.txtDiviAmount.Name = "txtDiviAmount"
        Me.txtDiviAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiviAmount.Size = New System.Drawing.Size(89, 20)
        Me.txtDiviAmount.TabIndex = 1
        Me.txtDiviAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(199, 148)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 14)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Tax Withheld :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(8, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(185, 18)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Dividends"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(200, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(87, 18)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Date :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(199, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(87, 18)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Amount :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 151)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(105, 18)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Comments:"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(199, 84)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(87, 14)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Franking Credit :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(199, 115)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(87, 14)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Share Code :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tabInterestReceived
        '
        Me.tabInterestReceived.Controls.Add(Me.Panel4)
        Me.tabInterestReceived.Location = New System.Drawing.Point(4, 23)
        Me.tabInterestReceived.Margin = New System.Windows.Forms.Padding(0)
        Me.tabInterestReceived.Name = "tabInterestReceived"
        Me.tabInterestReceived.Size = New System.Drawing.Size(394, 246)
        Me.tabInterestReceived.TabIndex = 3
        Me.tabInterestReceived.Text = "Interest Received"
        Me.tabInterestReceived.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cboIntRecCode)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.dtpIntRec)
        Me.Panel4.Controls.Add(Me.txtIntRecComments)
        Me.Panel4.Controls.Add(Me.txtIntRecAmount)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel4.Size = New System.Drawing.Size(394, 246)
        Me.Panel4.TabIndex = 8
        '
        'cboIntRecCode
        '
        Me.cboIntRecCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboIntRecCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboIntRecCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboIntRecCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboIntRecCode.Location = New System.Drawing.Point(295, 47)
        Me.cboIntRecCode.Name = "cboIntRecCode"
        Me.cboIntRecCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboIntRecCode.Size = New System.Drawing.Size(89, 21)
        Me.cboIntRecCode.Sorted = True
        Me.cboIntRecCode.TabIndex = 72
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(199, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(87, 14)
        Me.Label17.TabIndex = 73
        Me.Label17.Text = "Share Code :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dtpIntRec
        '
        Me.dtpIntRec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpIntRec.CustomFormat = "dd/mm/yyyy"
        Me.dtpIntRec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpIntRec.Location = New System.Drawing.Point(295, 12)
        Me.dtpIntRec.Name = "dtpIntRec"
        Me.dtpIntRec.Size = New System.Drawing.Size(89, 20)
        Me.dtpIntRec.TabIndex = 71
        Me.dtpIntRec.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'txtIntRecComments
        '
        Me.txtIntRecComments.AcceptsReturn = True
        Me.txtIntRecComments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIntRecComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtIntRecComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIntRecComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIntRecComments.Location = New System.Drawing.Point(8, 175)
        Me.txtIntRecComments.MaxLength = 240
        Me.txtIntRecComments.Multiline = True
        Me.txtIntRecComments.Name = "txtIntRecComments"
        Me.txtIntRecComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIntRecComments.Size = New System.Drawing.Size(376, 60)
        Me.txtIntRecComments.TabIndex = 4
        '
        'txtIntRecAmount
        '
        Me.txtIntRecAmount.AcceptsReturn = True
        Me.txtIntRecAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIntRecAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtIntRecAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIntRecAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIntRecAmount.Location = New System.Drawing.Point(295, 79)
        Me.txtIntRecAmount.MaxLength = 0
        Me.txtIntRecAmount.Name = "txtIntRecAmount"
        Me.txtIntRecAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIntRecAmount.Size = New System.Drawing.Size(89, 20)
        Me.txtIntRecAmount.TabIndex = 1
        Me.txtIntRecAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(8, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(185, 18)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Interest Received"
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(200, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(87, 18)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Date :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(199, 81)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(87, 18)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Amount :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 151)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(105, 18)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "Comments:"
        '
        'tabInterestPaid
        '
        Me.tabInterestPaid.Controls.Add(Me.Panel5)
        Me.tabInterestPaid.Location = New System.Drawing.Point(4, 23)
        Me.tabInterestPaid.Margin = New System.Windows.Forms.Padding(0)
        Me.tabInterestPaid.Name = "tabInterestPaid"
        Me.tabInterestPaid.Size = New System.Drawing.Size(394, 246)
        Me.tabInterestPaid.TabIndex = 4
        Me.tabInterestPaid.Text = "Interest Paid"
        Me.tabInterestPaid.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel5.Controls.Add(Me.dtpIntPaid)
        Me.Panel5.Controls.Add(Me.txtIntPaidComments)
        Me.Panel5.Controls.Add(Me.txtIntPaidAmount)
        Me.Panel5.Controls.Add(Me.Label23)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.Label25)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel5.Size = New System.Drawing.Size(394, 246)
        Me.Panel5.TabIndex = 8
        '
        'dtpIntPaid
        '
        Me.dtpIntPaid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpIntPaid.CustomFormat = "dd/mm/yyyy"
        Me.dtpIntPaid.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpIntPaid.Location = New System.Drawing.Point(295, 12)
        Me.dtpIntPaid.Name = "dtpIntPaid"
        Me.dtpIntPaid.Size = New System.Drawing.Size(89, 20)
        Me.dtpIntPaid.TabIndex = 71
        Me.dtpIntPaid.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'txtIntPaidComments
        '
        Me.txtIntPaidComments.AcceptsReturn = True
        Me.txtIntPaidComments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIntPaidComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtIntPaidComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIntPaidComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIntPaidComments.Location = New System.Drawing.Point(8, 175)
        Me.txtIntPaidComments.MaxLength = 240
        Me.txtIntPaidComments.Multiline = True
        Me.txtIntPaidComments.Name = "txtIntPaidComments"
        Me.txtIntPaidComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIntPaidComments.Size = New System.Drawing.Size(376, 60)
        Me.txtIntPaidComments.TabIndex = 4
        '
        'txtIntPaidAmount
        '
        Me.txtIntPaidAmount.AcceptsReturn = True
        Me.txtIntPaidAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIntPaidAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtIntPaidAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIntPaidAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIntPaidAmount.Location = New System.Drawing.Point(295, 47)
        Me.txtIntPaidAmount.MaxLength = 0
        Me.txtIntPaidAmount.Name = "txtIntPaidAmount"
        Me.txtIntPaidAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIntPaidAmount.Size = New System.Drawing.Size(89, 20)
        Me.txtIntPaidAmount.TabIndex = 1
        Me.txtIntPaidAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(8, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(185, 18)
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "Interest Paid"
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(200, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(87, 18)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Date :"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(199, 50)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(87, 18)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "Amount :"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 151)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(105, 18)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "Comments:"
        '
        'tabFees
        '
        Me.tabFees.Controls.Add(Me.Panel6)
        Me.tabFees.Location = New System.Drawing.Point(4, 23)
        Me.tabFees.Margin = New System.Windows.Forms.Padding(0)
        Me.tabFees.Name = "tabFees"
        Me.tabFees.Size = New System.Drawing.Size(394, 246)
        Me.tabFees.TabIndex = 5
        Me.tabFees.Text = "Fees"
        Me.tabFees.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel6.Controls.Add(Me.dtpFees)
        Me.Panel6.Controls.Add(Me.txtFeesComments)
        Me.Panel6.Controls.Add(Me.txtFeesAmount)
        Me.Panel6.Controls.Add(Me.Label27)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.Label30)
        Me.Panel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel6.Size = New System.Drawing.Size(394, 246)
        Me.Panel6.TabIndex = 8
        '
        'dtpFees
        '
        Me.dtpFees.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFees.CustomFormat = "dd/mm/yyyy"
        Me.dtpFees.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFees.Location = New System.Drawing.Point(295, 12)
        Me.dtpFees.Name = "dtpFees"
        Me.dtpFees.Size = New System.Drawing.Size(89, 20)
        Me.dtpFees.TabIndex = 71
        Me.dtpFees.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'txtFeesComments
        '
        Me.txtFeesComments.AcceptsReturn = True
        Me.txtFeesComments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFeesComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtFeesComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFeesComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFeesComments.Location = New System.Drawing.Point(8, 175)
        Me.txtFeesComments.MaxLength = 240
        Me.txtFeesComments.Multiline = True
        Me.txtFeesComments.Name = "txtFeesComments"
        Me.txtFeesComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFeesComments.Size = New System.Drawing.Size(376, 60)
        Me.txtFeesComments.TabIndex = 4
        '
        'txtFeesAmount
        '
        Me.txtFeesAmount.AcceptsReturn = True
        Me.txtFeesAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFeesAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtFeesAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFeesAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFeesAmount.Location = New System.Drawing.Point(295, 47)
        Me.txtFeesAmount.MaxLength = 0
        Me.txtFeesAmount.Name = "txtFeesAmount"
        Me.txtFeesAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFeesAmount.Size = New System.Drawing.Size(89, 20)
        Me.txtFeesAmount.TabIndex = 1
        Me.txtFeesAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(8, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(185, 18)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "Fees"
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(200, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(87, 18)
        Me.Label28.TabIndex = 12
        Me.Label28.Text = "Date :"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(199, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(87, 18)
        Me.Label29.TabIndex = 11
        Me.Label29.Text = "Amount :"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(8, 151)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(105, 18)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "Comments:"
        '
        'frmAdjust
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(427, 346)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(435, 373)
        Me.Name = "frmAdjust"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form1"
        Me.TabControl1.ResumeLayout(False)
        Me.tabInjection.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tabWithdrawal.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tabDividends.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tabInterestReceived.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tabInterestPaid.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.tabFees.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabInjection As System.Windows.Forms.TabPage
    Friend WithEvents tabWithdrawal As System.Windows.Forms.TabPage
    Friend WithEvents tabDividends As System.Windows.Forms.TabPage
    Friend WithEvents tabInterestReceived As System.Windows.Forms.TabPage
    Friend WithEvents tabInterestPaid As System.Windows.Forms.TabPage
    Friend WithEvents tabFees As System.Windows.Forms.TabPage
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dtpInjection As System.Windows.Forms.DateTimePicker
    Public WithEvents txtInjectComments As System.Windows.Forms.TextBox
    Public WithEvents txtInjectAmount As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dtpWithdrawal As System.Windows.Forms.DateTimePicker
    Public WithEvents txtWithdrawalComments As System.Windows.Forms.TextBox
    Public WithEvents txtWithdrawalAmount As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dtpDividends As System.Windows.Forms.DateTimePicker
    Public WithEvents txtTax As System.Windows.Forms.TextBox
    Public WithEvents txtDivComments As System.Windows.Forms.TextBox
    Public WithEvents txtFranking As System.Windows.Forms.TextBox
    Public WithEvents cboDiviShares As System.Windows.Forms.ComboBox
    Public WithEvents txtDiviAmount As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents dtpIntRec As System.Windows.Forms.DateTimePicker
    Public WithEvents txtIntRecComments As System.Windows.Forms.TextBox
    Public WithEvents txtIntRecAmount As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents dtpIntPaid As System.Windows.Forms.DateTimePicker
    Public WithEvents txtIntPaidComments As System.Windows.Forms.TextBox
    Public WithEvents txtIntPaidAmount As System.Windows.Forms.TextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents dtpFees As System.Windows.Forms.DateTimePicker
    Public WithEvents txtFeesComments As System.Windows.Forms.TextBox
    Public WithEvents txtFeesAmount As System.Windows.Forms.TextBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents cboIntRecCode As System.Windows.Forms.ComboBox
    Public WithEvents Label17 As System.Windows.Forms.Label

#End Region
End Class
