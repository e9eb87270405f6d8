<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdjustView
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
	Public WithEvents cmdApply As System.Windows.Forms.Button
	Public WithEvents cboPeriod As System.Windows.Forms.ComboBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents fmFilter As System.Windows.Forms.GroupBox
	Public WithEvents optFees As System.Windows.Forms.RadioButton
	Public WithEvents optIntRec As System.Windows.Forms.RadioButton
	Public WithEvents optDividends As System.Windows.Forms.RadioButton
	Public WithEvents optWithdrawals As System.Windows.Forms.RadioButton
	Public WithEvents optInjections As System.Windows.Forms.RadioButton
	Public WithEvents optAll As System.Windows.Forms.RadioButton
	Public WithEvents optIntPaid As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents cmdEdit As System.Windows.Forms.Button
	Public WithEvents ListView1 As System.Windows.Forms.ListView
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdExcel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdjustView))
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.fmFilter = New System.Windows.Forms.GroupBox()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.optFees = New System.Windows.Forms.RadioButton()
        Me.optIntRec = New System.Windows.Forms.RadioButton()
        Me.optDividends = New System.Windows.Forms.RadioButton()
        Me.optWithdrawals = New System.Windows.Forms.RadioButton()
        Me.optInjections = New System.Windows.Forms.RadioButton()
        Me.optAll = New System.Windows.Forms.RadioButton()
        Me.optIntPaid = New System.Windows.Forms.RadioButton()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.Picture1.SuspendLayout()
        Me.fmFilter.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Controls.Add(Me.fmFilter)
        Me.Picture1.Controls.Add(Me.Frame3)
        Me.Picture1.Controls.Add(Me.cmdDelete)
        Me.Picture1.Controls.Add(Me.cmdNew)
        Me.Picture1.Controls.Add(Me.cmdEdit)
        Me.Picture1.Controls.Add(Me.ListView1)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(8, 3)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(769, 509)
        Me.Picture1.TabIndex = 16
        Me.Picture1.TabStop = True
        '
        'fmFilter
        '
        Me.fmFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fmFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fmFilter.Controls.Add(Me.dtpTo)
        Me.fmFilter.Controls.Add(Me.dtpFrom)
        Me.fmFilter.Controls.Add(Me.cmdApply)
        Me.fmFilter.Controls.Add(Me.cboPeriod)
        Me.fmFilter.Controls.Add(Me.Label2)
        Me.fmFilter.Controls.Add(Me.Label1)
        Me.fmFilter.Controls.Add(Me.Label12)
        Me.fmFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmFilter.Location = New System.Drawing.Point(12, 344)
        Me.fmFilter.Name = "fmFilter"
        Me.fmFilter.Padding = New System.Windows.Forms.Padding(0)
        Me.fmFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmFilter.Size = New System.Drawing.Size(197, 152)
        Me.fmFilter.TabIndex = 18
        Me.fmFilter.TabStop = False
        Me.fmFilter.Text = " Filter By Date "
        '
        'dtpTo
        '
        Me.dtpTo.CustomFormat = "dd/mm/yyyy"
        Me.dtpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.dtpFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFrom.Location = New System.Drawing.Point(56, 15)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(129, 20)
        Me.dtpFrom.TabIndex = 71
        Me.dtpFrom.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(110, 107)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(75, 25)
        Me.cmdApply.TabIndex = 4
        Me.cmdApply.Text = "&Apply"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'cboPeriod
        '
        Me.cboPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPeriod.Location = New System.Drawing.Point(56, 80)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPeriod.Size = New System.Drawing.Size(129, 21)
        Me.cboPeriod.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(5, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 19)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "To:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(41, 19)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "From:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(5, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(41, 18)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Period :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame3
        '
        Me.Frame3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame3.Controls.Add(Me.optFees)
        Me.Frame3.Controls.Add(Me.optIntRec)
        Me.Frame3.Controls.Add(Me.optDividends)
        Me.Frame3.Controls.Add(Me.optWithdrawals)
        Me.Frame3.Controls.Add(Me.optInjections)
        Me.Frame3.Controls.Add(Me.optAll)
        Me.Frame3.Controls.Add(Me.optIntPaid)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(214, 344)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(287, 152)
        Me.Frame3.TabIndex = 17
        Me.Frame3.TabStop = False
        Me.Frame3.Text = " Filter By Type "
        '
        'optFees
        '
        Me.optFees.AutoSize = True
        Me.optFees.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optFees.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFees.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFees.Location = New System.Drawing.Point(232, 32)
        Me.optFees.Name = "optFees"
        Me.optFees.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFees.Size = New System.Drawing.Size(48, 17)
        Me.optFees.TabIndex = 22
        Me.optFees.TabStop = True
        Me.optFees.Text = "Fees"
        Me.optFees.UseVisualStyleBackColor = False
        '
        'optIntRec
        '
        Me.optIntRec.AutoSize = True
        Me.optIntRec.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optIntRec.Cursor = System.Windows.Forms.Cursors.Default
        Me.optIntRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optIntRec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIntRec.Location = New System.Drawing.Point(112, 57)
        Me.optIntRec.Name = "optIntRec"
        Me.optIntRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optIntRec.Size = New System.Drawing.Size(109, 17)
        Me.optIntRec.TabIndex = 9
        Me.optIntRec.TabStop = True
        Me.optIntRec.Text = "Interest Received"
        Me.optIntRec.UseVisualStyleBackColor = False
        '
        'optDividends
        '
        Me.optDividends.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optDividends.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDividends.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDividends.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDividends.Location = New System.Drawing.Point(112, 32)
        Me.optDividends.Name = "optDividends"
        Me.optDividends.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDividends.Size = New System.Drawing.Size(84, 17)
        Me.optDividends.TabIndex = 8
        Me.optDividends.TabStop = True
        Me.optDividends.Text = "Dividends"
        Me.optDividends.UseVisualStyleBackColor = False
        '
        'optWithdrawals
        '
        Me.optWithdrawals.AutoSize = True
        Me.optWithdrawals.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optWithdrawals.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWithdrawals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWithdrawals.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWithdrawals.Location = New System.Drawing.Point(16, 80)
        Me.optWithdrawals.Name = "optWithdrawals"
        Me.optWithdrawals.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWithdrawals.Size = New System.Drawing.Size(83, 17)
        Me.optWithdrawals.TabIndex = 7
        Me.optWithdrawals.TabStop = True
        Me.optWithdrawals.Text = "Withdrawals"
        Me.optWithdrawals.UseVisualStyleBackColor = False
        '
        'optInjections
        '
        Me.optInjections.AutoSize = True
        Me.optInjections.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optInjections.Cursor = System.Windows.Forms.Cursors.Default
        Me.optInjections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optInjections.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optInjections.Location = New System.Drawing.Point(16, 57)
        Me.optInjections.Name = "optInjections"
        Me.optInjections.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optInjections.Size = New System.Drawing.Size(70, 17)
        Me.optInjections.TabIndex = 6
        Me.optInjections.TabStop = True
        Me.optInjections.Text = "Injections"
        Me.optInjections.UseVisualStyleBackColor = False
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optAll.Checked = True
        Me.optAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAll.Location = New System.Drawing.Point(16, 32)
        Me.optAll.Name = "optAll"
        Me.optAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAll.Size = New System.Drawing.Size(36, 17)
        Me.optAll.TabIndex = 5
        Me.optAll.TabStop = True
        Me.optAll.Text = "All"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'optIntPaid
        '
        Me.optIntPaid.AutoSize = True
        Me.optIntPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.optIntPaid.Cursor = System.Windows.Forms.Cursors.Default
        Me.optIntPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optIntPaid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIntPaid.Location = New System.Drawing.Point(112, 80)
        Me.optIntPaid.Name = "optIntPaid"
        Me.optIntPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optIntPaid.Size = New System.Drawing.Size(84, 17)
        Me.optIntPaid.TabIndex = 10
        Me.optIntPaid.TabStop = True
        Me.optIntPaid.Text = "Interest Paid"
        Me.optIntPaid.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(683, 471)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(75, 25)
        Me.cmdDelete.TabIndex = 13
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(521, 471)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(75, 25)
        Me.cmdNew.TabIndex = 11
        Me.cmdNew.Text = "&New"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(602, 471)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(75, 25)
        Me.cmdEdit.TabIndex = 12
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 7)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(746, 321)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(702, 526)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Text = "&OK"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcel.Location = New System.Drawing.Point(8, 526)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExcel.Size = New System.Drawing.Size(75, 25)
        Me.cmdExcel.TabIndex = 14
        Me.cmdExcel.Text = "&Export"
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'frmAdjustView
        '
        Me.AcceptButton = Me.cmdApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdExcel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimizeBox = False
        Me.Name = "frmAdjustView"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adjustments"
        Me.Picture1.ResumeLayout(False)
        Me.fmFilter.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
#End Region
End Class
