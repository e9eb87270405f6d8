<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanImporter
	Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScanImporter))
		Me.picContainer = New System.Windows.Forms.Panel
		Me.Label3 = New System.Windows.Forms.Label
		Me.cboImportType = New System.Windows.Forms.ComboBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtPositionSize = New System.Windows.Forms.TextBox
		Me.cmdNew = New System.Windows.Forms.Button
		Me.lbImportAsValue = New System.Windows.Forms.Label
		Me.txtPortfolioName = New System.Windows.Forms.TextBox
		Me.pbBrowse = New System.Windows.Forms.PictureBox
		Me.txtImportFile = New System.Windows.Forms.TextBox
		Me.lblStatus = New System.Windows.Forms.Label
		Me.pbUpdater = New System.Windows.Forms.ProgressBar
		Me.cmdImport = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.CD1Open = New System.Windows.Forms.OpenFileDialog
		Me.tmrCancelImport = New System.Windows.Forms.Timer(Me.components)
		Me.picContainer.SuspendLayout()
		CType(Me.pbBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'picContainer
		'
		Me.picContainer.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.picContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picContainer.Controls.Add(Me.Label3)
		Me.picContainer.Controls.Add(Me.cboImportType)
		Me.picContainer.Controls.Add(Me.Label2)
		Me.picContainer.Controls.Add(Me.Label1)
		Me.picContainer.Controls.Add(Me.txtPositionSize)
		Me.picContainer.Controls.Add(Me.cmdNew)
		Me.picContainer.Controls.Add(Me.lbImportAsValue)
		Me.picContainer.Controls.Add(Me.txtPortfolioName)
		Me.picContainer.Controls.Add(Me.pbBrowse)
		Me.picContainer.Controls.Add(Me.txtImportFile)
		Me.picContainer.Controls.Add(Me.lblStatus)
		Me.picContainer.Controls.Add(Me.pbUpdater)
		Me.picContainer.Cursor = System.Windows.Forms.Cursors.Default
		Me.picContainer.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picContainer.Location = New System.Drawing.Point(12, 12)
		Me.picContainer.Name = "picContainer"
		Me.picContainer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picContainer.Size = New System.Drawing.Size(520, 214)
		Me.picContainer.TabIndex = 14
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Label3.ForeColor = System.Drawing.Color.Black
		Me.Label3.Location = New System.Drawing.Point(17, 66)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(54, 13)
		Me.Label3.TabIndex = 182
		Me.Label3.Text = "Import As:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cboImportType
		'
		Me.cboImportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboImportType.FormattingEnabled = True
		Me.cboImportType.Items.AddRange(New Object() {"Portfolio", "Trades"})
		Me.cboImportType.Location = New System.Drawing.Point(77, 63)
		Me.cboImportType.Name = "cboImportType"
		Me.cboImportType.Size = New System.Drawing.Size(97, 21)
		Me.cboImportType.TabIndex = 181
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(13, 12)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(92, 13)
		Me.Label2.TabIndex = 180
		Me.Label2.Text = "Scan Results File:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(13, 98)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(79, 13)
		Me.Label1.TabIndex = 179
		Me.Label1.Text = "Portfolio Name:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtPositionSize
		'
		Me.txtPositionSize.AcceptsReturn = True
		Me.txtPositionSize.BackColor = System.Drawing.SystemColors.Window
		Me.txtPositionSize.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPositionSize.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPositionSize.Location = New System.Drawing.Point(313, 63)
		Me.txtPositionSize.MaxLength = 0
		Me.txtPositionSize.Name = "txtPositionSize"
		Me.txtPositionSize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPositionSize.Size = New System.Drawing.Size(76, 20)
		Me.txtPositionSize.TabIndex = 177
		Me.txtPositionSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cmdNew
		'
		Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNew.Location = New System.Drawing.Point(391, 112)
		Me.cmdNew.Name = "cmdNew"
		Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNew.Size = New System.Drawing.Size(81, 25)
		Me.cmdNew.TabIndex = 175
		Me.cmdNew.Text = "&Create"
		Me.cmdNew.UseVisualStyleBackColor = False
		'
		'lbImportAsValue
		'
		Me.lbImportAsValue.AutoSize = True
		Me.lbImportAsValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lbImportAsValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbImportAsValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.lbImportAsValue.ForeColor = System.Drawing.Color.Black
		Me.lbImportAsValue.Location = New System.Drawing.Point(235, 66)
		Me.lbImportAsValue.Name = "lbImportAsValue"
		Me.lbImportAsValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbImportAsValue.Size = New System.Drawing.Size(70, 13)
		Me.lbImportAsValue.TabIndex = 178
		Me.lbImportAsValue.Text = "Position Size:"
		Me.lbImportAsValue.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtPortfolioName
		'
		Me.txtPortfolioName.AcceptsReturn = True
		Me.txtPortfolioName.BackColor = System.Drawing.SystemColors.Window
		Me.txtPortfolioName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPortfolioName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPortfolioName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPortfolioName.Location = New System.Drawing.Point(16, 115)
		Me.txtPortfolioName.MaxLength = 0
		Me.txtPortfolioName.Name = "txtPortfolioName"
		Me.txtPortfolioName.ReadOnly = True
		Me.txtPortfolioName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPortfolioName.Size = New System.Drawing.Size(369, 20)
		Me.txtPortfolioName.TabIndex = 176
		Me.txtPortfolioName.TabStop = False
		'
		'pbBrowse
		'
		Me.pbBrowse.BackColor = System.Drawing.Color.Transparent
		Me.pbBrowse.Cursor = System.Windows.Forms.Cursors.Default
		Me.pbBrowse.ForeColor = System.Drawing.SystemColors.WindowText
		Me.pbBrowse.Image = CType(resources.GetObject("pbBrowse.Image"), System.Drawing.Image)
		Me.pbBrowse.Location = New System.Drawing.Point(447, 28)
		Me.pbBrowse.Name = "pbBrowse"
		Me.pbBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pbBrowse.Size = New System.Drawing.Size(26, 19)
		Me.pbBrowse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.pbBrowse.TabIndex = 174
		Me.pbBrowse.TabStop = False
		'
		'txtImportFile
		'
		Me.txtImportFile.AcceptsReturn = True
		Me.txtImportFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtImportFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtImportFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtImportFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtImportFile.Location = New System.Drawing.Point(16, 28)
		Me.txtImportFile.MaxLength = 0
		Me.txtImportFile.Name = "txtImportFile"
		Me.txtImportFile.ReadOnly = True
		Me.txtImportFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtImportFile.Size = New System.Drawing.Size(425, 20)
		Me.txtImportFile.TabIndex = 173
		Me.txtImportFile.TabStop = False
		'
		'lblStatus
		'
		Me.lblStatus.AutoSize = True
		Me.lblStatus.ForeColor = System.Drawing.Color.Red
		Me.lblStatus.Location = New System.Drawing.Point(240, 187)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.Size = New System.Drawing.Size(39, 13)
		Me.lblStatus.TabIndex = 28
		Me.lblStatus.Text = "Label6"
		Me.lblStatus.Visible = False
		'
		'pbUpdater
		'
		Me.pbUpdater.BackColor = System.Drawing.Color.White
		Me.pbUpdater.Location = New System.Drawing.Point(16, 152)
		Me.pbUpdater.Name = "pbUpdater"
		Me.pbUpdater.Size = New System.Drawing.Size(489, 22)
		Me.pbUpdater.Style = System.Windows.Forms.ProgressBarStyle.Continuous
		Me.pbUpdater.TabIndex = 27
		Me.pbUpdater.Visible = False
		'
		'cmdImport
		'
		Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImport.Location = New System.Drawing.Point(364, 241)
		Me.cmdImport.Name = "cmdImport"
		Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdImport.Size = New System.Drawing.Size(81, 25)
		Me.cmdImport.TabIndex = 15
		Me.cmdImport.Text = "&Import"
		Me.cmdImport.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(451, 241)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
		Me.cmdCancel.TabIndex = 16
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'CD1Open
		'
		'
		'tmrCancelImport
		'
		Me.tmrCancelImport.Interval = 500
		'
		'frmScanImporter
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(544, 279)
		Me.ControlBox = False
		Me.Controls.Add(Me.cmdImport)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.picContainer)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmScanImporter"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Scan Importer"
		Me.picContainer.ResumeLayout(False)
		Me.picContainer.PerformLayout()
		CType(Me.pbBrowse, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

    End Sub
    Public WithEvents picContainer As System.Windows.Forms.Panel
	Friend WithEvents lblStatus As System.Windows.Forms.Label
	Friend WithEvents pbUpdater As System.Windows.Forms.ProgressBar
	Public WithEvents cmdImport As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents txtPositionSize As System.Windows.Forms.TextBox
	Public WithEvents lbImportAsValue As System.Windows.Forms.Label
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents txtPortfolioName As System.Windows.Forms.TextBox
	Public WithEvents pbBrowse As System.Windows.Forms.PictureBox
	Public WithEvents txtImportFile As System.Windows.Forms.TextBox
	Public WithEvents CD1Open As System.Windows.Forms.OpenFileDialog
	Friend WithEvents tmrCancelImport As System.Windows.Forms.Timer
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboImportType As System.Windows.Forms.ComboBox
End Class
