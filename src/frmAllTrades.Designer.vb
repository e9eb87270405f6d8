<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAllTrades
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
	Public WithEvents mmuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuDelete As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mmuExport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuPopup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents lblWarning As System.Windows.Forms.Label
    Public WithEvents fmWarning As System.Windows.Forms.Panel
	Public WithEvents cmdNext As System.Windows.Forms.Button
	Public WithEvents cmdPrevious As System.Windows.Forms.Button
	Public WithEvents lblLinked As System.Windows.Forms.Label
    Public WithEvents fmLinked As System.Windows.Forms.GroupBox
    Public WithEvents picBackGround As System.Windows.Forms.Panel
	Public WithEvents cmdExcel As System.Windows.Forms.Button
	Public WithEvents btnCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAllTrades))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mmuPopup = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuExport = New System.Windows.Forms.ToolStripMenuItem
        Me.fmWarning = New System.Windows.Forms.Panel
        Me.lblWarning = New System.Windows.Forms.Label
        Me.picBackGround = New System.Windows.Forms.Panel
        Me.fmFilter = New System.Windows.Forms.GroupBox
        Me.DTPTo = New System.Windows.Forms.DateTimePicker
        Me.DTPFrom = New System.Windows.Forms.DateTimePicker
        Me.cboPeriod = New System.Windows.Forms.ComboBox
        Me.cmdApply = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabBuys = New System.Windows.Forms.TabPage
        Me.lvBuys = New System.Windows.Forms.ListView
        Me.tabPyramids = New System.Windows.Forms.TabPage
        Me.lvPyramids = New System.Windows.Forms.ListView
        Me.tabLightens = New System.Windows.Forms.TabPage
        Me.lvLightens = New System.Windows.Forms.ListView
        Me.tabSells = New System.Windows.Forms.TabPage
        Me.lvSells = New System.Windows.Forms.ListView
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.fmLinked = New System.Windows.Forms.GroupBox
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.lblLinked = New System.Windows.Forms.Label
        Me.cmdExcel = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.MainMenu1.SuspendLayout()
        Me.fmWarning.SuspendLayout()
        Me.picBackGround.SuspendLayout()
        Me.fmFilter.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabBuys.SuspendLayout()
        Me.tabPyramids.SuspendLayout()
        Me.tabLightens.SuspendLayout()
        Me.tabSells.SuspendLayout()
        Me.fmLinked.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuPopup})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1016, 24)
        Me.MainMenu1.TabIndex = 33
        Me.MainMenu1.Visible = False
        '
        'mmuPopup
        '
        Me.mmuPopup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuEdit, Me.mmuDelete, Me.mmuExport})
        Me.mmuPopup.Name = "mmuPopup"
        Me.mmuPopup.Size = New System.Drawing.Size(50, 20)
        Me.mmuPopup.Text = "PopUp"
        Me.mmuPopup.Visible = False
        '
        'mmuEdit
        '
        Me.mmuEdit.Name = "mmuEdit"
        Me.mmuEdit.Size = New System.Drawing.Size(117, 22)
        Me.mmuEdit.Text = "&Edit"
        '
        'mmuDelete
        '
        Me.mmuDelete.Name = "mmuDelete"
        Me.mmuDelete.Size = New System.Drawing.Size(117, 22)
        Me.mmuDelete.Text = "&Delete"
        '
        'mmuExport
        '
        Me.mmuExport.Name = "mmuExport"
        Me.mmuExport.Size = New System.Drawing.Size(117, 22)
        Me.mmuExport.Text = "E&xport"
        '
        'fmWarning
        '
        Me.fmWarning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fmWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fmWarning.Controls.Add(Me.lblWarning)
        Me.fmWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmWarning.Location = New System.Drawing.Point(493, 492)
        Me.fmWarning.Name = "fmWarning"
        Me.fmWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmWarning.Size = New System.Drawing.Size(377, 41)
        Me.fmWarning.TabIndex = 18
        Me.fmWarning.Visible = False
        '
        'lblWarning
        '
        Me.lblWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblWarning.Location = New System.Drawing.Point(48, 16)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning.Size = New System.Drawing.Size(289, 18)
        Me.lblWarning.TabIndex = 19
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picBackGround
        '
        Me.picBackGround.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBackGround.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.picBackGround.Controls.Add(Me.fmFilter)
        Me.picBackGround.Controls.Add(Me.TabControl1)
        Me.picBackGround.Controls.Add(Me.cmdDelete)
        Me.picBackGround.Controls.Add(Me.cmdEdit)
        Me.picBackGround.Controls.Add(Me.fmLinked)
        Me.picBackGround.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBackGround.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picBackGround.Location = New System.Drawing.Point(3, 3)
        Me.picBackGround.Margin = New System.Windows.Forms.Padding(0)
        Me.picBackGround.Name = "picBackGround"
        Me.picBackGround.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBackGround.Size = New System.Drawing.Size(884, 564)
        Me.picBackGround.TabIndex = 20
        Me.picBackGround.TabStop = True
        '
        'fmFilter
        '
        Me.fmFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fmFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fmFilter.Controls.Add(Me.DTPTo)
        Me.fmFilter.Controls.Add(Me.DTPFrom)
        Me.fmFilter.Controls.Add(Me.cboPeriod)
        Me.fmFilter.Controls.Add(Me.cmdApply)
        Me.fmFilter.Controls.Add(Me.Label12)
        Me.fmFilter.Controls.Add(Me.Label1)
        Me.fmFilter.Controls.Add(Me.Label2)
        Me.fmFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fmFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmFilter.Location = New System.Drawing.Point(5, 438)
        Me.fmFilter.Name = "fmFilter"
        Me.fmFilter.Padding = New System.Windows.Forms.Padding(0)
        Me.fmFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmFilter.Size = New System.Drawing.Size(262, 110)
        Me.fmFilter.TabIndex = 25
        Me.fmFilter.TabStop = False
        Me.fmFilter.Text = " Filter By Date "
        '
        'DTPTo
        '
        Me.DTPTo.CustomFormat = "dd/mm/yyyy"
        Me.DTPTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPTo.Location = New System.Drawing.Point(56, 46)
        Me.DTPTo.Name = "DTPTo"
        Me.DTPTo.Size = New System.Drawing.Size(104, 20)
        Me.DTPTo.TabIndex = 25
        '
        'DTPFrom
        '
        Me.DTPFrom.CustomFormat = "dd/mm/yyyy"
        Me.DTPFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPFrom.Location = New System.Drawing.Point(56, 15)
        Me.DTPFrom.Name = "DTPFrom"
        Me.DTPFrom.Size = New System.Drawing.Size(104, 20)
        Me.DTPFrom.TabIndex = 24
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
        Me.cboPeriod.Size = New System.Drawing.Size(104, 21)
        Me.cboPeriod.TabIndex = 4
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(172, 77)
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
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(5, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(41, 18)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Period :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(41, 19)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "From :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(5, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 19)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "To :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabBuys)
        Me.TabControl1.Controls.Add(Me.tabPyramids)
        Me.TabControl1.Controls.Add(Me.tabLightens)
        Me.TabControl1.Controls.Add(Me.tabSells)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TabControl1.Location = New System.Drawing.Point(2, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(880, 427)
        Me.TabControl1.TabIndex = 24
        '
        'tabBuys
        '
        Me.tabBuys.Controls.Add(Me.lvBuys)
        Me.tabBuys.Location = New System.Drawing.Point(4, 22)
        Me.tabBuys.Margin = New System.Windows.Forms.Padding(0)
        Me.tabBuys.Name = "tabBuys"
        Me.tabBuys.Size = New System.Drawing.Size(872, 401)
        Me.tabBuys.TabIndex = 0
        Me.tabBuys.Text = "Buys"
        Me.tabBuys.UseVisualStyleBackColor = True
        '
        'lvBuys
        '
        Me.lvBuys.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvBuys.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvBuys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lvBuys.FullRowSelect = True
        Me.lvBuys.GridLines = True
        Me.lvBuys.Location = New System.Drawing.Point(0, 0)
        Me.lvBuys.Margin = New System.Windows.Forms.Padding(0)
        Me.lvBuys.MultiSelect = False
        Me.lvBuys.Name = "lvBuys"
        Me.lvBuys.Size = New System.Drawing.Size(872, 401)
        Me.lvBuys.TabIndex = 0
        Me.lvBuys.UseCompatibleStateImageBehavior = False
        Me.lvBuys.View = System.Windows.Forms.View.Details
        '
        'tabPyramids
        '
        Me.tabPyramids.Controls.Add(Me.lvPyramids)
        Me.tabPyramids.Location = New System.Drawing.Point(4, 22)
        Me.tabPyramids.Margin = New System.Windows.Forms.Padding(0)
        Me.tabPyramids.Name = "tabPyramids"
        Me.tabPyramids.Size = New System.Drawing.Size(872, 401)
        Me.tabPyramids.TabIndex = 1
        Me.tabPyramids.Text = "Pyramids  "
        Me.tabPyramids.UseVisualStyleBackColor = True
        '
        'lvPyramids
        '
        Me.lvPyramids.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvPyramids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPyramids.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lvPyramids.FullRowSelect = True
        Me.lvPyramids.GridLines = True
        Me.lvPyramids.Location = New System.Drawing.Point(0, 0)
        Me.lvPyramids.Margin = New System.Windows.Forms.Padding(0)
        Me.lvPyramids.MultiSelect = False
        Me.lvPyramids.Name = "lvPyramids"
        Me.lvPyramids.Size = New System.Drawing.Size(872, 401)
        Me.lvPyramids.TabIndex = 1
        Me.lvPyramids.UseCompatibleStateImageBehavior = False
        Me.lvPyramids.View = System.Windows.Forms.View.Details
        '
        'tabLightens
        '
        Me.tabLightens.Controls.Add(Me.lvLightens)
        Me.tabLightens.Location = New System.Drawing.Point(4, 22)
        Me.tabLightens.Margin = New System.Windows.Forms.Padding(0)
        Me.tabLightens.Name = "tabLightens"
        Me.tabLightens.Size = New System.Drawing.Size(872, 401)
        Me.tabLightens.TabIndex = 2
        Me.tabLightens.Text = "Lightens   "
        Me.tabLightens.UseVisualStyleBackColor = True
        '
        'lvLightens
        '
        Me.lvLightens.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLightens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvLightens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lvLightens.FullRowSelect = True
        Me.lvLightens.GridLines = True
        Me.lvLightens.Location = New System.Drawing.Point(0, 0)
        Me.lvLightens.Margin = New System.Windows.Forms.Padding(0)
        Me.lvLightens.MultiSelect = False
        Me.lvLightens.Name = "lvLightens"
        Me.lvLightens.Size = New System.Drawing.Size(872, 401)
        Me.lvLightens.TabIndex = 1
        Me.lvLightens.UseCompatibleStateImageBehavior = False
        Me.lvLightens.View = System.Windows.Forms.View.Details
        '
        'tabSells
        '
        Me.tabSells.Controls.Add(Me.lvSells)
        Me.tabSells.Location = New System.Drawing.Point(4, 22)
        Me.tabSells.Margin = New System.Windows.Forms.Padding(0)
        Me.tabSells.Name = "tabSells"
        Me.tabSells.Size = New System.Drawing.Size(872, 401)
        Me.tabSells.TabIndex = 3
        Me.tabSells.Text = "Sells"
        Me.tabSells.UseVisualStyleBackColor = True
        '
        'lvSells
        '
        Me.lvSells.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvSells.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSells.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lvSells.FullRowSelect = True
        Me.lvSells.GridLines = True
        Me.lvSells.Location = New System.Drawing.Point(0, 0)
        Me.lvSells.Margin = New System.Windows.Forms.Padding(0)
        Me.lvSells.MultiSelect = False
        Me.lvSells.Name = "lvSells"
        Me.lvSells.Size = New System.Drawing.Size(872, 401)
        Me.lvSells.TabIndex = 1
        Me.lvSells.UseCompatibleStateImageBehavior = False
        Me.lvSells.View = System.Windows.Forms.View.Details
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(803, 519)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(75, 25)
        Me.cmdDelete.TabIndex = 23
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(712, 519)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(75, 25)
        Me.cmdEdit.TabIndex = 22
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'fmLinked
        '
        Me.fmLinked.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fmLinked.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fmLinked.Controls.Add(Me.cmdNext)
        Me.fmLinked.Controls.Add(Me.cmdPrevious)
        Me.fmLinked.Controls.Add(Me.lblLinked)
        Me.fmLinked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fmLinked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmLinked.Location = New System.Drawing.Point(273, 438)
        Me.fmLinked.Name = "fmLinked"
        Me.fmLinked.Padding = New System.Windows.Forms.Padding(0)
        Me.fmLinked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmLinked.Size = New System.Drawing.Size(211, 110)
        Me.fmLinked.TabIndex = 21
        Me.fmLinked.TabStop = False
        Me.fmLinked.Text = " Transaction Sequence  "
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Location = New System.Drawing.Point(116, 76)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(75, 25)
        Me.cmdNext.TabIndex = 7
        Me.cmdNext.Text = "&Next"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'cmdPrevious
        '
        Me.cmdPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrevious.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrevious.Enabled = False
        Me.cmdPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdPrevious.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrevious.Location = New System.Drawing.Point(21, 76)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrevious.Size = New System.Drawing.Size(75, 25)
        Me.cmdPrevious.TabIndex = 6
        Me.cmdPrevious.Text = "&Previous"
        Me.cmdPrevious.UseVisualStyleBackColor = False
        '
        'lblLinked
        '
        Me.lblLinked.AutoSize = True
        Me.lblLinked.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblLinked.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLinked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblLinked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinked.Location = New System.Drawing.Point(8, 32)
        Me.lblLinked.Name = "lblLinked"
        Me.lblLinked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLinked.Size = New System.Drawing.Size(198, 13)
        Me.lblLinked.TabIndex = 22
        Me.lblLinked.Text = "Find sequential transactions in this trade."
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcel.Location = New System.Drawing.Point(5, 579)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExcel.Size = New System.Drawing.Size(75, 25)
        Me.cmdExcel.TabIndex = 11
        Me.cmdExcel.Text = "E&xport"
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(812, 579)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "&OK"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmAllTrades
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(899, 615)
        Me.Controls.Add(Me.picBackGround)
        Me.Controls.Add(Me.fmWarning)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(685, 531)
        Me.Name = "frmAllTrades"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transactions"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fmWarning.ResumeLayout(False)
        Me.picBackGround.ResumeLayout(False)
        Me.fmFilter.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabBuys.ResumeLayout(False)
        Me.tabPyramids.ResumeLayout(False)
        Me.tabLightens.ResumeLayout(False)
        Me.tabSells.ResumeLayout(False)
        Me.fmLinked.ResumeLayout(False)
        Me.fmLinked.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabBuys As System.Windows.Forms.TabPage
    Friend WithEvents lvBuys As System.Windows.Forms.ListView
    Friend WithEvents tabPyramids As System.Windows.Forms.TabPage
    Friend WithEvents lvPyramids As System.Windows.Forms.ListView
    Friend WithEvents tabLightens As System.Windows.Forms.TabPage
    Friend WithEvents lvLightens As System.Windows.Forms.ListView
    Friend WithEvents tabSells As System.Windows.Forms.TabPage
    Friend WithEvents lvSells As System.Windows.Forms.ListView
    Public WithEvents fmFilter As System.Windows.Forms.GroupBox
    Public WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DTPTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPFrom As System.Windows.Forms.DateTimePicker
#End Region 
End Class
