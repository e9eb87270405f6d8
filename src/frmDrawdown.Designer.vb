<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDrawdown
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDrawdown))
        Me.gbPortfolioDD = New System.Windows.Forms.GroupBox()
        Me.lblPortfolioMaxDDDate = New System.Windows.Forms.Label()
        Me.lblPortfolioMaxDDValue = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.gbTradePeriod = New System.Windows.Forms.GroupBox()
        Me.lblPeriodMaxDDDate = New System.Windows.Forms.Label()
        Me.lblPeriodMaxDDValue = New System.Windows.Forms.Label()
        Me.lblPeriodEndDate = New System.Windows.Forms.Label()
        Me.lblPeriodStartDate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pbDrawdown = New System.Windows.Forms.ProgressBar()
        Me.bgDrawdown = New System.ComponentModel.BackgroundWorker()
        Me.gbPortfolioDD.SuspendLayout()
        Me.gbTradePeriod.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbPortfolioDD
        '
        Me.gbPortfolioDD.Controls.Add(Me.lblPortfolioMaxDDDate)
        Me.gbPortfolioDD.Controls.Add(Me.lblPortfolioMaxDDValue)
        Me.gbPortfolioDD.Controls.Add(Me.Label11)
        Me.gbPortfolioDD.Controls.Add(Me.Label12)
        Me.gbPortfolioDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPortfolioDD.Location = New System.Drawing.Point(12, 12)
        Me.gbPortfolioDD.Name = "gbPortfolioDD"
        Me.gbPortfolioDD.Size = New System.Drawing.Size(209, 87)
        Me.gbPortfolioDD.TabIndex = 0
        Me.gbPortfolioDD.TabStop = False
        Me.gbPortfolioDD.Text = " Portfolio "
        '
        'lblPortfolioMaxDDDate
        '
        Me.lblPortfolioMaxDDDate.AutoSize = True
        Me.lblPortfolioMaxDDDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortfolioMaxDDDate.Location = New System.Drawing.Point(125, 58)
        Me.lblPortfolioMaxDDDate.Name = "lblPortfolioMaxDDDate"
        Me.lblPortfolioMaxDDDate.Size = New System.Drawing.Size(31, 13)
        Me.lblPortfolioMaxDDDate.TabIndex = 13
        Me.lblPortfolioMaxDDDate.Text = "        "
        '
        'lblPortfolioMaxDDValue
        '
        Me.lblPortfolioMaxDDValue.AutoSize = True
        Me.lblPortfolioMaxDDValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortfolioMaxDDValue.Location = New System.Drawing.Point(125, 30)
        Me.lblPortfolioMaxDDValue.Name = "lblPortfolioMaxDDValue"
        Me.lblPortfolioMaxDDValue.Size = New System.Drawing.Size(22, 13)
        Me.lblPortfolioMaxDDValue.TabIndex = 12
        Me.lblPortfolioMaxDDValue.Text = "     "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(10, 58)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Max Drawdown Date:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Max Drawdown Value:"
        '
        'gbTradePeriod
        '
        Me.gbTradePeriod.Controls.Add(Me.lblPeriodMaxDDDate)
        Me.gbTradePeriod.Controls.Add(Me.lblPeriodMaxDDValue)
        Me.gbTradePeriod.Controls.Add(Me.lblPeriodEndDate)
        Me.gbTradePeriod.Controls.Add(Me.lblPeriodStartDate)
        Me.gbTradePeriod.Controls.Add(Me.Label3)
        Me.gbTradePeriod.Controls.Add(Me.Label4)
        Me.gbTradePeriod.Controls.Add(Me.Label2)
        Me.gbTradePeriod.Controls.Add(Me.Label1)
        Me.gbTradePeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTradePeriod.Location = New System.Drawing.Point(12, 105)
        Me.gbTradePeriod.Name = "gbTradePeriod"
        Me.gbTradePeriod.Size = New System.Drawing.Size(209, 137)
        Me.gbTradePeriod.TabIndex = 1
        Me.gbTradePeriod.TabStop = False
        Me.gbTradePeriod.Text = " Last Trade Period "
        '
        'lblPeriodMaxDDDate
        '
        Me.lblPeriodMaxDDDate.AutoSize = True
        Me.lblPeriodMaxDDDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodMaxDDDate.Location = New System.Drawing.Point(130, 112)
        Me.lblPeriodMaxDDDate.Name = "lblPeriodMaxDDDate"
        Me.lblPeriodMaxDDDate.Size = New System.Drawing.Size(37, 13)
        Me.lblPeriodMaxDDDate.TabIndex = 9
        Me.lblPeriodMaxDDDate.Text = "          "
        '
        'lblPeriodMaxDDValue
        '
        Me.lblPeriodMaxDDValue.AutoSize = True
        Me.lblPeriodMaxDDValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodMaxDDValue.Location = New System.Drawing.Point(130, 84)
        Me.lblPeriodMaxDDValue.Name = "lblPeriodMaxDDValue"
        Me.lblPeriodMaxDDValue.Size = New System.Drawing.Size(43, 13)
        Me.lblPeriodMaxDDValue.TabIndex = 8
        Me.lblPeriodMaxDDValue.Text = "            "
        '
        'lblPeriodEndDate
        '
        Me.lblPeriodEndDate.AutoSize = True
        Me.lblPeriodEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodEndDate.Location = New System.Drawing.Point(131, 58)
        Me.lblPeriodEndDate.Name = "lblPeriodEndDate"
        Me.lblPeriodEndDate.Size = New System.Drawing.Size(31, 13)
        Me.lblPeriodEndDate.TabIndex = 7
        Me.lblPeriodEndDate.Text = "        "
        '
        'lblPeriodStartDate
        '
        Me.lblPeriodStartDate.AutoSize = True
        Me.lblPeriodStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodStartDate.Location = New System.Drawing.Point(130, 31)
        Me.lblPeriodStartDate.Name = "lblPeriodStartDate"
        Me.lblPeriodStartDate.Size = New System.Drawing.Size(25, 13)
        Me.lblPeriodStartDate.TabIndex = 6
        Me.lblPeriodStartDate.Text = "      "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Max Drawdown Date:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Max Drawdown Value:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(70, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "End Date:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(67, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Start Date:"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(82, 266)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'pbDrawdown
        '
        Me.pbDrawdown.Location = New System.Drawing.Point(12, 248)
        Me.pbDrawdown.Name = "pbDrawdown"
        Me.pbDrawdown.Size = New System.Drawing.Size(209, 12)
        Me.pbDrawdown.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbDrawdown.TabIndex = 3
        Me.pbDrawdown.Visible = False
        '
        'bgDrawdown
        '
        Me.bgDrawdown.WorkerReportsProgress = True
        Me.bgDrawdown.WorkerSupportsCancellation = True
        '
        'frmDrawdown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(232, 304)
        Me.Controls.Add(Me.pbDrawdown)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.gbTradePeriod)
        Me.Controls.Add(Me.gbPortfolioDD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDrawdown"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drawdown"
        Me.gbPortfolioDD.ResumeLayout(False)
        Me.gbPortfolioDD.PerformLayout()
        Me.gbTradePeriod.ResumeLayout(False)
        Me.gbTradePeriod.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbPortfolioDD As System.Windows.Forms.GroupBox
    Friend WithEvents gbTradePeriod As System.Windows.Forms.GroupBox
    Friend WithEvents lblPortfolioMaxDDDate As System.Windows.Forms.Label
    Friend WithEvents lblPortfolioMaxDDValue As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblPeriodMaxDDDate As System.Windows.Forms.Label
    Friend WithEvents lblPeriodMaxDDValue As System.Windows.Forms.Label
    Friend WithEvents lblPeriodEndDate As System.Windows.Forms.Label
    Friend WithEvents lblPeriodStartDate As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pbDrawdown As System.Windows.Forms.ProgressBar
    Friend WithEvents bgDrawdown As System.ComponentModel.BackgroundWorker
End Class
