<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHedgeTrades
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
	Public WithEvents btnCancel As System.Windows.Forms.Button
	Public WithEvents cmdExcel As System.Windows.Forms.Button
	Public WithEvents lvExit As System.Windows.Forms.ListView
	Public WithEvents _lvTrans_1 As System.Windows.Forms.ListView
	Public WithEvents picBackGround As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHedgeTrades))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.cmdExcel = New System.Windows.Forms.Button
        Me.picBackGround = New System.Windows.Forms.Panel
        Me.lvExit = New System.Windows.Forms.ListView
        Me._lvTrans_1 = New System.Windows.Forms.ListView
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabEntry = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lvEntry = New System.Windows.Forms.ListView
        Me.tabExit = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.fmWarning = New System.Windows.Forms.Panel
        Me.lblWarning = New System.Windows.Forms.Label
        Me.fmLinked = New System.Windows.Forms.GroupBox
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.lblLinked = New System.Windows.Forms.Label
        Me.fmFilter = New System.Windows.Forms.GroupBox
        Me.dtpTo = New System.Windows.Forms.DateTimePicker
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker
        Me.cboPeriod = New System.Windows.Forms.ComboBox
        Me.cmdApply = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.picBackGround.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabEntry.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabExit.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.fmWarning.SuspendLayout()
        Me.fmLinked.SuspendLayout()
        Me.fmFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(703, 536)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "&OK"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcel.Location = New System.Drawing.Point(8, 536)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExcel.Size = New System.Drawing.Size(75, 25)
        Me.cmdExcel.TabIndex = 19
        Me.cmdExcel.Text = "E&xport"
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'picBackGround
        '
        Me.picBackGround.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.picBackGround.Controls.Add(Me.lvExit)
        Me.picBackGround.Controls.Add(Me._lvTrans_1)
        Me.picBackGround.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBackGround.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBackGround.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picBackGround.Location = New System.Drawing.Point(3, 3)
        Me.picBackGround.Name = "picBackGround"
        Me.picBackGround.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBackGround.Size = New System.Drawing.Size(756, 316)
        Me.picBackGround.TabIndex = 1
        Me.picBackGround.TabStop = True
        '
        'lvExit
        '
        Me.lvExit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvExit.BackColor = System.Drawing.SystemColors.Window
        Me.lvExit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvExit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvExit.FullRowSelect = True
        Me.lvExit.GridLines = True
        Me.lvExit.HideSelection = False
        Me.lvExit.Location = New System.Drawing.Point(0, 0)
        Me.lvExit.Name = "lvExit"
        Me.lvExit.Size = New System.Drawing.Size(756, 316)
        Me.lvExit.TabIndex = 17
        Me.lvExit.UseCompatibleStateImageBehavior = False
        Me.lvExit.View = System.Windows.Forms.View.Details
        '
        '_lvTrans_1
        '
        Me._lvTrans_1.BackColor = System.Drawing.SystemColors.Window
        Me._lvTrans_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._lvTrans_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lvTrans_1.FullRowSelect = True
        Me._lvTrans_1.GridLines = True
        Me._lvTrans_1.HideSelection = False
        Me._lvTrans_1.Location = New System.Drawing.Point(16, 7)
        Me._lvTrans_1.Name = "_lvTrans_1"
        Me._lvTrans_1.Size = New System.Drawing.Size(825, 393)
        Me._lvTrans_1.TabIndex = 18
        Me._lvTrans_1.UseCompatibleStateImageBehavior = False
        Me._lvTrans_1.View = System.Windows.Forms.View.Details
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabEntry)
        Me.TabControl1.Controls.Add(Me.tabExit)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(770, 348)
        Me.TabControl1.TabIndex = 22
        '
        'tabEntry
        '
        Me.tabEntry.Controls.Add(Me.Panel1)
        Me.tabEntry.Location = New System.Drawing.Point(4, 22)
        Me.tabEntry.Name = "tabEntry"
        Me.tabEntry.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEntry.Size = New System.Drawing.Size(762, 322)
        Me.tabEntry.TabIndex = 0
        Me.tabEntry.Text = "Entry"
        Me.tabEntry.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lvEntry)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(756, 316)
        Me.Panel1.TabIndex = 19
        Me.Panel1.TabStop = True
        '
        'lvEntry
        '
        Me.lvEntry.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvEntry.BackColor = System.Drawing.SystemColors.Window
        Me.lvEntry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvEntry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvEntry.FullRowSelect = True
        Me.lvEntry.GridLines = True
        Me.lvEntry.HideSelection = False
        Me.lvEntry.Location = New System.Drawing.Point(0, 0)
        Me.lvEntry.Name = "lvEntry"
        Me.lvEntry.Size = New System.Drawing.Size(756, 316)
        Me.lvEntry.TabIndex = 18
        Me.lvEntry.UseCompatibleStateImageBehavior = False
        Me.lvEntry.View = System.Windows.Forms.View.Details
        '
        'tabExit
        '
        Me.tabExit.Controls.Add(Me.picBackGround)
        Me.tabExit.Location = New System.Drawing.Point(4, 22)
        Me.tabExit.Name = "tabExit"
        Me.tabExit.Padding = New System.Windows.Forms.Padding(3)
        Me.tabExit.Size = New System.Drawing.Size(762, 322)
        Me.tabExit.TabIndex = 1
        Me.tabExit.Text = "Exit"
        Me.tabExit.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Controls.Add(Me.fmWarning)
        Me.Panel2.Controls.Add(Me.fmLinked)
        Me.Panel2.Controls.Add(Me.fmFilter)
        Me.Panel2.Controls.Add(Me.cmdEdit)
        Me.Panel2.Controls.Add(Me.cmdDelete)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(8, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(770, 518)
        Me.Panel2.TabIndex = 30
        Me.Panel2.TabStop = True
        '
        'fmWarning
        '
        Me.fmWarning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fmWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fmWarning.Controls.Add(Me.lblWarning)
        Me.fmWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmWarning.Location = New System.Drawing.Point(435, 354)
        Me.fmWarning.Name = "fmWarning"
        Me.fmWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmWarning.Size = New System.Drawing.Size(325, 56)
        Me.fmWarning.TabIndex = 34
        '
        'lblWarning
        '
        Me.lblWarning.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblWarning.Location = New System.Drawing.Point(8, 16)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning.Size = New System.Drawing.Size(300, 25)
        Me.lblWarning.TabIndex = 22
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fmLinked
        '
        Me.fmLinked.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fmLinked.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fmLinked.Controls.Add(Me.cmdPrevious)
        Me.fmLinked.Controls.Add(Me.cmdNext)
        Me.fmLinked.Controls.Add(Me.lblLinked)
        Me.fmLinked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmLinked.Location = New System.Drawing.Point(214, 354)
        Me.fmLinked.Name = "fmLinked"
        Me.fmLinked.Padding = New System.Windows.Forms.Padding(0)
        Me.fmLinked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmLinked.Size = New System.Drawing.Size(209, 150)
        Me.fmLinked.TabIndex = 33
        Me.fmLinked.TabStop = False
        Me.fmLinked.Text = " Transaction Sequence  "
        '
        'cmdPrevious
        '
        Me.cmdPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrevious.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrevious.Enabled = False
        Me.cmdPrevious.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrevious.Location = New System.Drawing.Point(10, 101)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrevious.Size = New System.Drawing.Size(75, 25)
        Me.cmdPrevious.TabIndex = 15
        Me.cmdPrevious.Text = "&Previous"
        Me.cmdPrevious.UseVisualStyleBackColor = False
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Location = New System.Drawing.Point(106, 101)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(75, 25)
        Me.cmdNext.TabIndex = 14
        Me.cmdNext.Text = "&Next"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'lblLinked
        '
        Me.lblLinked.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblLinked.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLinked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinked.Location = New System.Drawing.Point(8, 32)
        Me.lblLinked.Name = "lblLinked"
        Me.lblLinked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLinked.Size = New System.Drawing.Size(193, 18)
        Me.lblLinked.TabIndex = 16
        Me.lblLinked.Text = "Find sequential transactions in this trade."
        '
        'fmFilter
        '
        Me.fmFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fmFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fmFilter.Controls.Add(Me.dtpTo)
        Me.fmFilter.Controls.Add(Me.dtpFrom)
        Me.fmFilter.Controls.Add(Me.cboPeriod)
        Me.fmFilter.Controls.Add(Me.cmdApply)
        Me.fmFilter.Controls.Add(Me.Label12)
        Me.fmFilter.Controls.Add(Me.Label1)
        Me.fmFilter.Controls.Add(Me.Label2)
        Me.fmFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmFilter.Location = New System.Drawing.Point(7, 354)
        Me.fmFilter.Name = "fmFilter"
        Me.fmFilter.Padding = New System.Windows.Forms.Padding(0)
        Me.fmFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmFilter.Size = New System.Drawing.Size(201, 150)
        Me.fmFilter.TabIndex = 31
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
        Me.dtpTo.TabIndex = 75
        Me.dtpTo.Value = New Date(2009, 6, 28, 0, 0, 0, 0)
        '
        'dtpFrom
        '
        Me.dtpFrom.CustomFormat = "dd/mm/yyyy"
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFrom.Location = New System.Drawing.Point(56, 15)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(129, 20)
        Me.dtpFrom.TabIndex = 74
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
        Me.cboPeriod.TabIndex = 6
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(110, 110)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(75, 25)
        Me.cmdApply.TabIndex = 5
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
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Period :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(41, 19)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "From :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(5, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 19)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "To :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(604, 479)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(75, 25)
        Me.cmdEdit.TabIndex = 30
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(685, 478)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(75, 25)
        Me.cmdDelete.TabIndex = 29
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'frmHedgeTrades
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.Panel2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(798, 570)
        Me.Name = "frmHedgeTrades"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hedge Transactions"
        Me.picBackGround.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabEntry.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tabExit.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.fmWarning.ResumeLayout(False)
        Me.fmLinked.ResumeLayout(False)
        Me.fmFilter.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabExit As System.Windows.Forms.TabPage
    Friend WithEvents tabEntry As System.Windows.Forms.TabPage
    Public WithEvents lvEntry As System.Windows.Forms.ListView
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents fmWarning As System.Windows.Forms.Panel
    Public WithEvents lblWarning As System.Windows.Forms.Label
    Public WithEvents fmLinked As System.Windows.Forms.GroupBox
    Public WithEvents cmdPrevious As System.Windows.Forms.Button
    Public WithEvents cmdNext As System.Windows.Forms.Button
    Public WithEvents lblLinked As System.Windows.Forms.Label
    Public WithEvents fmFilter As System.Windows.Forms.GroupBox
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Public WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cmdEdit As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
#End Region 
End Class
