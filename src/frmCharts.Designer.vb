<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCharts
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
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCharts))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mInsertChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mOverlayIndices = New System.Windows.Forms.ToolStripMenuItem()
        Me.mRemoveChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mInsertMovingAverage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAddMarketRiskSymbols = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mCrossHair = New System.Windows.Forms.ToolStripMenuItem()
        Me.mQuickInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mExportValues = New System.Windows.Forms.ToolStripMenuItem()
        Me.mStatistics = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mThemeManager = New System.Windows.Forms.ToolStripMenuItem()
        Me.mLogMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mmuCloseQuickInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UcQuickView1 = New RalsaVel.UCQuickView()
        Me.StockChartX1 = New AxSTOCKCHARTXLib.AxStockChartX()
        Me.btnGALDEVIOIndex = New System.Windows.Forms.Button()
        Me.PlotGALDEVIOIndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.StockChartX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(100, 500)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(1016, 585)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mInsertChart, Me.mOverlayIndices, Me.mRemoveChart, Me.ToolStripSeparator1, Me.mInsertMovingAverage, Me.mAddMarketRiskSymbols, Me.ToolStripSeparator2, Me.mCrossHair, Me.mQuickInfo, Me.ToolStripSeparator3, Me.mExportValues, Me.mStatistics, Me.ToolStripSeparator4, Me.mThemeManager, Me.mLogMode, Me.PlotGALDEVIOIndexToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(205, 314)
        '
        'mInsertChart
        '
        Me.mInsertChart.Name = "mInsertChart"
        Me.mInsertChart.Size = New System.Drawing.Size(204, 22)
        Me.mInsertChart.Text = "&Insert Chart"
        '
        'mOverlayIndices
        '
        Me.mOverlayIndices.Name = "mOverlayIndices"
        Me.mOverlayIndices.Size = New System.Drawing.Size(204, 22)
        Me.mOverlayIndices.Text = "&Overlay Indices"
        '
        'mRemoveChart
        '
        Me.mRemoveChart.Name = "mRemoveChart"
        Me.mRemoveChart.Size = New System.Drawing.Size(204, 22)
        Me.mRemoveChart.Text = "&Remove Chart"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(201, 6)
        '
        'mInsertMovingAverage
        '
        Me.mInsertMovingAverage.Name = "mInsertMovingAverage"
        Me.mInsertMovingAverage.Size = New System.Drawing.Size(204, 22)
        Me.mInsertMovingAverage.Text = "Insert Moving &Average"
        '
        'mAddMarketRiskSymbols
        '
        Me.mAddMarketRiskSymbols.Name = "mAddMarketRiskSymbols"
        Me.mAddMarketRiskSymbols.Size = New System.Drawing.Size(204, 22)
        Me.mAddMarketRiskSymbols.Text = "Add &Market Risk Symbols"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(201, 6)
        '
        'mCrossHair
        '
        Me.mCrossHair.Name = "mCrossHair"
        Me.mCrossHair.Size = New System.Drawing.Size(204, 22)
        Me.mCrossHair.Text = "&Cross Hair"
        '
        'mQuickInfo
        '
        Me.mQuickInfo.Name = "mQuickInfo"
        Me.mQuickInfo.Size = New System.Drawing.Size(204, 22)
        Me.mQuickInfo.Text = "&Quick Info"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(201, 6)
        '
        'mExportValues
        '
        Me.mExportValues.Name = "mExportValues"
        Me.mExportValues.Size = New System.Drawing.Size(204, 22)
        Me.mExportValues.Text = "&Export Values"
        '
        'mStatistics
        '
        Me.mStatistics.Name = "mStatistics"
        Me.mStatistics.Size = New System.Drawing.Size(204, 22)
        Me.mStatistics.Text = "&Statistics"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(201, 6)
        '
        'mThemeManager
        '
        Me.mThemeManager.Name = "mThemeManager"
        Me.mThemeManager.Size = New System.Drawing.Size(204, 22)
        Me.mThemeManager.Text = "&Theme Manager"
        '
        'mLogMode
        '
        Me.mLogMode.Name = "mLogMode"
        Me.mLogMode.Size = New System.Drawing.Size(204, 22)
        Me.mLogMode.Text = "&Log Mode"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1017, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuCloseQuickInfo})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(112, 26)
        '
        'mmuCloseQuickInfo
        '
        Me.mmuCloseQuickInfo.Name = "mmuCloseQuickInfo"
        Me.mmuCloseQuickInfo.Size = New System.Drawing.Size(111, 22)
        Me.mmuCloseQuickInfo.Text = "Close"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.UcQuickView1)
        Me.Panel1.Controls.Add(Me.StockChartX1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1017, 642)
        Me.Panel1.TabIndex = 99
        '
        'UcQuickView1
        '
        Me.UcQuickView1.Location = New System.Drawing.Point(75, 60)
        Me.UcQuickView1.Name = "UcQuickView1"
        Me.UcQuickView1.Size = New System.Drawing.Size(171, 87)
        Me.UcQuickView1.TabIndex = 100
        Me.UcQuickView1.Visible = False
        '
        'StockChartX1
        '
        Me.StockChartX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StockChartX1.Enabled = True
        Me.StockChartX1.Location = New System.Drawing.Point(0, 0)
        Me.StockChartX1.Name = "StockChartX1"
        Me.StockChartX1.OcxState = CType(resources.GetObject("StockChartX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.StockChartX1.Size = New System.Drawing.Size(1017, 642)
        Me.StockChartX1.TabIndex = 99
        '
        'btnGALDEVIOIndex
        '
        Me.btnGALDEVIOIndex.Location = New System.Drawing.Point(567, 0)
        Me.btnGALDEVIOIndex.Name = "btnGALDEVIOIndex"
        Me.btnGALDEVIOIndex.Size = New System.Drawing.Size(93, 23)
        Me.btnGALDEVIOIndex.TabIndex = 100
        Me.btnGALDEVIOIndex.Text = "Plot GALDEVIO Index"
        Me.btnGALDEVIOIndex.UseVisualStyleBackColor = True
        Me.btnGALDEVIOIndex.Visible = False
        '
        'PlotGALDEVIOIndexToolStripMenuItem
        '
        Me.PlotGALDEVIOIndexToolStripMenuItem.Name = "PlotGALDEVIOIndexToolStripMenuItem"
        Me.PlotGALDEVIOIndexToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.PlotGALDEVIOIndexToolStripMenuItem.Text = "Plot GALDEVIO Index"
        '
        'frmCharts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1017, 667)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.btnGALDEVIOIndex)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(11, 12)
        Me.Name = "frmCharts"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.StockChartX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents mInsertChart As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mOverlayIndices As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mRemoveChart As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mInsertMovingAverage As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mAddMarketRiskSymbols As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mCrossHair As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mQuickInfo As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mExportValues As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mStatistics As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mThemeManager As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mLogMode As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents mmuCloseQuickInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UcQuickView1 As RalsaVel.UCQuickView
    Friend WithEvents StockChartX1 As AxSTOCKCHARTXLib.AxStockChartX
    Friend WithEvents btnGALDEVIOIndex As System.Windows.Forms.Button
    Friend WithEvents PlotGALDEVIOIndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
