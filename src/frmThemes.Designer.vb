<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmThemes
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents cmdColor_6 As System.Windows.Forms.Button
    Public WithEvents picMA As System.Windows.Forms.PictureBox
    Public WithEvents _Label1_8 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents cmdDefaults As System.Windows.Forms.Button
    Public WithEvents cmdDeleteTheme As System.Windows.Forms.Button
    Public WithEvents cmdNewTheme As System.Windows.Forms.Button
    Public WithEvents lstThemes As System.Windows.Forms.ListBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents lblLineWidth As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdColor_5 As System.Windows.Forms.Button
    Public WithEvents picIndices As System.Windows.Forms.PictureBox
    Public WithEvents picTertiary As System.Windows.Forms.PictureBox
    Public WithEvents picSecondary As System.Windows.Forms.PictureBox
    Public WithEvents picPrimary As System.Windows.Forms.PictureBox
    Public WithEvents picFG As System.Windows.Forms.PictureBox
    Public WithEvents picBG As System.Windows.Forms.PictureBox
    Public WithEvents cmdColor_3 As System.Windows.Forms.Button
    Public WithEvents cmdColor_0 As System.Windows.Forms.Button
    Public WithEvents cmdColor_1 As System.Windows.Forms.Button
    Public WithEvents cmdColor_2 As System.Windows.Forms.Button
    Public WithEvents cmdColor_4 As System.Windows.Forms.Button
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents lblChartForeColor As System.Windows.Forms.Label
    Public WithEvents lblChartBGColor As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents _pbProfile_7 As System.Windows.Forms.Panel
	Public CD1Color As System.Windows.Forms.ColorDialog
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThemes))
        Me.cmdApply = New System.Windows.Forms.Button()
        Me._pbProfile_7 = New System.Windows.Forms.Panel()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.cmdColor_6 = New System.Windows.Forms.Button()
        Me.picMA = New System.Windows.Forms.PictureBox()
        Me._Label1_8 = New System.Windows.Forms.Label()
        Me.cmdDefaults = New System.Windows.Forms.Button()
        Me.cmdDeleteTheme = New System.Windows.Forms.Button()
        Me.cmdNewTheme = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.lstThemes = New System.Windows.Forms.ListBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.VScroll1 = New System.Windows.Forms.VScrollBar()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me.lblLineWidth = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cmdColor_5 = New System.Windows.Forms.Button()
        Me.picIndices = New System.Windows.Forms.PictureBox()
        Me.picTertiary = New System.Windows.Forms.PictureBox()
        Me.picSecondary = New System.Windows.Forms.PictureBox()
        Me.picPrimary = New System.Windows.Forms.PictureBox()
        Me.picFG = New System.Windows.Forms.PictureBox()
        Me.picBG = New System.Windows.Forms.PictureBox()
        Me.cmdColor_3 = New System.Windows.Forms.Button()
        Me.cmdColor_0 = New System.Windows.Forms.Button()
        Me.cmdColor_1 = New System.Windows.Forms.Button()
        Me.cmdColor_2 = New System.Windows.Forms.Button()
        Me.cmdColor_4 = New System.Windows.Forms.Button()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me.lblChartForeColor = New System.Windows.Forms.Label()
        Me.lblChartBGColor = New System.Windows.Forms.Label()
        Me.CD1Color = New System.Windows.Forms.ColorDialog()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me._pbProfile_7.SuspendLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        CType(Me.picMA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.picIndices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTertiary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecondary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrimary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(653, 405)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(94, 27)
        Me.cmdApply.TabIndex = 33
        Me.cmdApply.Text = "&Apply"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        '_pbProfile_7
        '
        Me._pbProfile_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._pbProfile_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pbProfile_7.Controls.Add(Me.lblPreview)
        Me._pbProfile_7.Controls.Add(Me.picPreview)
        Me._pbProfile_7.Controls.Add(Me.Frame4)
        Me._pbProfile_7.Controls.Add(Me.cmdDefaults)
        Me._pbProfile_7.Controls.Add(Me.cmdDeleteTheme)
        Me._pbProfile_7.Controls.Add(Me.cmdNewTheme)
        Me._pbProfile_7.Controls.Add(Me.Frame3)
        Me._pbProfile_7.Controls.Add(Me.Frame1)
        Me._pbProfile_7.Controls.Add(Me.Frame2)
        Me._pbProfile_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._pbProfile_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._pbProfile_7.Location = New System.Drawing.Point(9, 8)
        Me._pbProfile_7.Name = "_pbProfile_7"
        Me._pbProfile_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pbProfile_7.Size = New System.Drawing.Size(738, 380)
        Me._pbProfile_7.TabIndex = 2
        Me._pbProfile_7.TabStop = True
        '
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.BackColor = System.Drawing.Color.Transparent
        Me.lblPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPreview.Location = New System.Drawing.Point(247, 273)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPreview.Size = New System.Drawing.Size(63, 20)
        Me.lblPreview.TabIndex = 36
        Me.lblPreview.Text = "Preview"
        '
        'picPreview
        '
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPreview.Location = New System.Drawing.Point(243, 267)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(476, 104)
        Me.picPreview.TabIndex = 35
        Me.picPreview.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame4.Controls.Add(Me.cmdColor_6)
        Me.Frame4.Controls.Add(Me.picMA)
        Me.Frame4.Controls.Add(Me._Label1_8)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(495, 86)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(225, 62)
        Me.Frame4.TabIndex = 34
        Me.Frame4.TabStop = False
        Me.Frame4.Text = " Moving Average"
        '
        'cmdColor_6
        '
        Me.cmdColor_6.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColor_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColor_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColor_6.Location = New System.Drawing.Point(187, 26)
        Me.cmdColor_6.Name = "cmdColor_6"
        Me.cmdColor_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColor_6.Size = New System.Drawing.Size(29, 21)
        Me.cmdColor_6.TabIndex = 36
        Me.cmdColor_6.Text = "-->"
        Me.cmdColor_6.UseVisualStyleBackColor = False
        '
        'picMA
        '
        Me.picMA.BackColor = System.Drawing.SystemColors.Window
        Me.picMA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMA.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picMA.Location = New System.Drawing.Point(131, 26)
        Me.picMA.Name = "picMA"
        Me.picMA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMA.Size = New System.Drawing.Size(46, 21)
        Me.picMA.TabIndex = 35
        Me.picMA.TabStop = False
        '
        '_Label1_8
        '
        Me._Label1_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_8.Location = New System.Drawing.Point(9, 28)
        Me._Label1_8.Name = "_Label1_8"
        Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_8.Size = New System.Drawing.Size(108, 21)
        Me._Label1_8.TabIndex = 37
        Me._Label1_8.Text = "MA Color"
        '
        'cmdDefaults
        '
        Me.cmdDefaults.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefaults.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefaults.Location = New System.Drawing.Point(9, 310)
        Me.cmdDefaults.Name = "cmdDefaults"
        Me.cmdDefaults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefaults.Size = New System.Drawing.Size(94, 27)
        Me.cmdDefaults.TabIndex = 32
        Me.cmdDefaults.Text = "&Defaults"
        Me.cmdDefaults.UseVisualStyleBackColor = False
        '
        'cmdDeleteTheme
        '
        Me.cmdDeleteTheme.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteTheme.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteTheme.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteTheme.Location = New System.Drawing.Point(131, 267)
        Me.cmdDeleteTheme.Name = "cmdDeleteTheme"
        Me.cmdDeleteTheme.Size = New System.Drawing.Size(94, 27)
        Me.cmdDeleteTheme.TabIndex = 31
        Me.cmdDeleteTheme.Text = "Delete Theme"
        Me.cmdDeleteTheme.UseVisualStyleBackColor = False
        '
        'cmdNewTheme
        '
        Me.cmdNewTheme.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewTheme.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNewTheme.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewTheme.Location = New System.Drawing.Point(9, 267)
        Me.cmdNewTheme.Name = "cmdNewTheme"
        Me.cmdNewTheme.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNewTheme.Size = New System.Drawing.Size(94, 27)
        Me.cmdNewTheme.TabIndex = 30
        Me.cmdNewTheme.Text = "New Theme"
        Me.cmdNewTheme.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame3.Controls.Add(Me.lstThemes)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(9, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(216, 243)
        Me.Frame3.TabIndex = 28
        Me.Frame3.TabStop = False
        Me.Frame3.Text = " Available Themes "
        '
        'lstThemes
        '
        Me.lstThemes.BackColor = System.Drawing.SystemColors.Window
        Me.lstThemes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstThemes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstThemes.ItemHeight = 14
        Me.lstThemes.Location = New System.Drawing.Point(9, 26)
        Me.lstThemes.Name = "lstThemes"
        Me.lstThemes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstThemes.Size = New System.Drawing.Size(196, 200)
        Me.lstThemes.Sorted = True
        Me.lstThemes.TabIndex = 29
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame1.Controls.Add(Me.VScroll1)
        Me.Frame1.Controls.Add(Me._Label1_5)
        Me.Frame1.Controls.Add(Me.lblLineWidth)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(495, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(225, 62)
        Me.Frame1.TabIndex = 21
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Chart Line "
        '
        'VScroll1
        '
        Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll1.LargeChange = 1
        Me.VScroll1.Location = New System.Drawing.Point(159, 24)
        Me.VScroll1.Maximum = 32767
        Me.VScroll1.Name = "VScroll1"
        Me.VScroll1.Size = New System.Drawing.Size(17, 21)
        Me.VScroll1.TabIndex = 22
        Me.VScroll1.TabStop = True
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_5.Location = New System.Drawing.Point(9, 28)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(113, 21)
        Me._Label1_5.TabIndex = 24
        Me._Label1_5.Text = "Thickness"
        '
        'lblLineWidth
        '
        Me.lblLineWidth.BackColor = System.Drawing.SystemColors.Window
        Me.lblLineWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLineWidth.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineWidth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLineWidth.Location = New System.Drawing.Point(131, 26)
        Me.lblLineWidth.Name = "lblLineWidth"
        Me.lblLineWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineWidth.Size = New System.Drawing.Size(29, 19)
        Me.lblLineWidth.TabIndex = 23
        Me.lblLineWidth.Text = "1"
        Me.lblLineWidth.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame2.Controls.Add(Me.cmdColor_5)
        Me.Frame2.Controls.Add(Me.picIndices)
        Me.Frame2.Controls.Add(Me.picTertiary)
        Me.Frame2.Controls.Add(Me.picSecondary)
        Me.Frame2.Controls.Add(Me.picPrimary)
        Me.Frame2.Controls.Add(Me.picFG)
        Me.Frame2.Controls.Add(Me.picBG)
        Me.Frame2.Controls.Add(Me.cmdColor_3)
        Me.Frame2.Controls.Add(Me.cmdColor_0)
        Me.Frame2.Controls.Add(Me.cmdColor_1)
        Me.Frame2.Controls.Add(Me.cmdColor_2)
        Me.Frame2.Controls.Add(Me.cmdColor_4)
        Me.Frame2.Controls.Add(Me._Label1_6)
        Me.Frame2.Controls.Add(Me._Label1_4)
        Me.Frame2.Controls.Add(Me._Label1_3)
        Me.Frame2.Controls.Add(Me._Label1_2)
        Me.Frame2.Controls.Add(Me.lblChartForeColor)
        Me.Frame2.Controls.Add(Me.lblChartBGColor)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(243, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(234, 243)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Text = " Chart  Colors "
        '
        'cmdColor_5
        '
        Me.cmdColor_5.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColor_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColor_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColor_5.Location = New System.Drawing.Point(187, 206)
        Me.cmdColor_5.Name = "cmdColor_5"
        Me.cmdColor_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColor_5.Size = New System.Drawing.Size(29, 21)
        Me.cmdColor_5.TabIndex = 26
        Me.cmdColor_5.Text = "-->"
        Me.cmdColor_5.UseVisualStyleBackColor = False
        '
        'picIndices
        '
        Me.picIndices.BackColor = System.Drawing.SystemColors.Window
        Me.picIndices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIndices.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIndices.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIndices.Location = New System.Drawing.Point(131, 206)
        Me.picIndices.Name = "picIndices"
        Me.picIndices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picIndices.Size = New System.Drawing.Size(46, 21)
        Me.picIndices.TabIndex = 25
        Me.picIndices.TabStop = False
        '
        'picTertiary
        '
        Me.picTertiary.BackColor = System.Drawing.SystemColors.Window
        Me.picTertiary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTertiary.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTertiary.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picTertiary.Location = New System.Drawing.Point(131, 155)
        Me.picTertiary.Name = "picTertiary"
        Me.picTertiary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTertiary.Size = New System.Drawing.Size(46, 21)
        Me.picTertiary.TabIndex = 15
        Me.picTertiary.TabStop = False
        '
        'picSecondary
        '
        Me.picSecondary.BackColor = System.Drawing.SystemColors.Window
        Me.picSecondary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSecondary.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSecondary.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSecondary.Location = New System.Drawing.Point(131, 129)
        Me.picSecondary.Name = "picSecondary"
        Me.picSecondary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSecondary.Size = New System.Drawing.Size(46, 21)
        Me.picSecondary.TabIndex = 14
        Me.picSecondary.TabStop = False
        '
        'picPrimary
        '
        Me.picPrimary.BackColor = System.Drawing.SystemColors.Window
        Me.picPrimary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPrimary.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPrimary.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picPrimary.Location = New System.Drawing.Point(131, 104)
        Me.picPrimary.Name = "picPrimary"
        Me.picPrimary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPrimary.Size = New System.Drawing.Size(46, 21)
        Me.picPrimary.TabIndex = 13
        Me.picPrimary.TabStop = False
        '
        'picFG
        '
        Me.picFG.BackColor = System.Drawing.SystemColors.Window
        Me.picFG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFG.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picFG.Location = New System.Drawing.Point(131, 51)
        Me.picFG.Name = "picFG"
        Me.picFG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFG.Size = New System.Drawing.Size(46, 21)
        Me.picFG.TabIndex = 12
        Me.picFG.TabStop = False
        '
        'picBG
        '
        Me.picBG.BackColor = System.Drawing.SystemColors.Window
        Me.picBG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBG.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picBG.Location = New System.Drawing.Point(131, 26)
        Me.picBG.Name = "picBG"
        Me.picBG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBG.Size = New System.Drawing.Size(46, 21)
        Me.picBG.TabIndex = 11
        Me.picBG.TabStop = False
        '
        'cmdColor_3
        '
        Me.cmdColor_3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColor_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColor_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColor_3.Location = New System.Drawing.Point(187, 26)
        Me.cmdColor_3.Name = "cmdColor_3"
        Me.cmdColor_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColor_3.Size = New System.Drawing.Size(29, 21)
        Me.cmdColor_3.TabIndex = 10
        Me.cmdColor_3.Text = "-->"
        Me.cmdColor_3.UseVisualStyleBackColor = False
        '
        'cmdColor_0
        '
        Me.cmdColor_0.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColor_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColor_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColor_0.Location = New System.Drawing.Point(187, 104)
        Me.cmdColor_0.Name = "cmdColor_0"
        Me.cmdColor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColor_0.Size = New System.Drawing.Size(29, 21)
        Me.cmdColor_0.TabIndex = 9
        Me.cmdColor_0.Text = "-->"
        Me.cmdColor_0.UseVisualStyleBackColor = False
        '
        'cmdColor_1
        '
        Me.cmdColor_1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColor_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColor_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColor_1.Location = New System.Drawing.Point(187, 129)
        Me.cmdColor_1.Name = "cmdColor_1"
        Me.cmdColor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColor_1.Size = New System.Drawing.Size(29, 21)
        Me.cmdColor_1.TabIndex = 8
        Me.cmdColor_1.Text = "-->"
        Me.cmdColor_1.UseVisualStyleBackColor = False
        '
        'cmdColor_2
        '
        Me.cmdColor_2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColor_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColor_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColor_2.Location = New System.Drawing.Point(187, 155)
        Me.cmdColor_2.Name = "cmdColor_2"
        Me.cmdColor_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColor_2.Size = New System.Drawing.Size(29, 21)
        Me.cmdColor_2.TabIndex = 7
        Me.cmdColor_2.Text = "-->"
        Me.cmdColor_2.UseVisualStyleBackColor = False
        '
        'cmdColor_4
        '
        Me.cmdColor_4.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColor_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColor_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColor_4.Location = New System.Drawing.Point(187, 51)
        Me.cmdColor_4.Name = "cmdColor_4"
        Me.cmdColor_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColor_4.Size = New System.Drawing.Size(29, 21)
        Me.cmdColor_4.TabIndex = 6
        Me.cmdColor_4.Text = "-->"
        Me.cmdColor_4.UseVisualStyleBackColor = False
        '
        '_Label1_6
        '
        Me._Label1_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_6.Location = New System.Drawing.Point(9, 209)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(110, 21)
        Me._Label1_6.TabIndex = 27
        Me._Label1_6.Text = "Indices Chart"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_4.Location = New System.Drawing.Point(9, 157)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(110, 21)
        Me._Label1_4.TabIndex = 20
        Me._Label1_4.Text = "Tertiary Chart"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_3.Location = New System.Drawing.Point(9, 132)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(110, 21)
        Me._Label1_3.TabIndex = 19
        Me._Label1_3.Text = "Secondary Chart"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_2.Location = New System.Drawing.Point(9, 105)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(110, 21)
        Me._Label1_2.TabIndex = 18
        Me._Label1_2.Text = "Primary Chart"
        '
        'lblChartForeColor
        '
        Me.lblChartForeColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblChartForeColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblChartForeColor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblChartForeColor.Location = New System.Drawing.Point(9, 54)
        Me.lblChartForeColor.Name = "lblChartForeColor"
        Me.lblChartForeColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblChartForeColor.Size = New System.Drawing.Size(110, 21)
        Me.lblChartForeColor.TabIndex = 17
        Me.lblChartForeColor.Text = "Foreground Color"
        '
        'lblChartBGColor
        '
        Me.lblChartBGColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblChartBGColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblChartBGColor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblChartBGColor.Location = New System.Drawing.Point(9, 28)
        Me.lblChartBGColor.Name = "lblChartBGColor"
        Me.lblChartBGColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblChartBGColor.Size = New System.Drawing.Size(108, 21)
        Me.lblChartBGColor.TabIndex = 16
        Me.lblChartBGColor.Text = "Background Color"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(429, 405)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(94, 27)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(541, 405)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(94, 27)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'frmThemes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(761, 446)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me._pbProfile_7)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmThemes"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Theme Manager"
        Me._pbProfile_7.ResumeLayout(False)
        Me._pbProfile_7.PerformLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        CType(Me.picMA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        CType(Me.picIndices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTertiary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecondary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrimary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Public WithEvents lblPreview As System.Windows.Forms.Label
#End Region
End Class
