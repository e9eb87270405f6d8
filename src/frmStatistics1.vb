' Declares the fields of a Windows Forms statistics window marked for the Windows Forms Designer:
' a tab control with filter, summary, trade-detail, analysis and two chart pages, date pickers,
' tool strips, context menus, a tooltip and a save dialog. It also holds private state for panels,
' the selected stock, list-view sorting and the chart type. Controls declared WithEvents let
' handlers attach through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmStatistics1
    Inherits System.Windows.Forms.Form

    'Statistics form Version 2

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CD1Save As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Declared WithEvents, so assigning a new control to this field moves any Handles-bound event
    ''' handlers to that new instance.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabFilter As System.Windows.Forms.TabPage
    Friend WithEvents tabSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabTradeDetails As System.Windows.Forms.TabPage
    Friend WithEvents tabAnalysis As System.Windows.Forms.TabPage
    Friend WithEvents tabChartsByTime As System.Windows.Forms.TabPage
    Friend WithEvents tabChartsByTrade As System.Windows.Forms.TabPage
    Friend WithEvents DTPTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents UcQuickView2 As UCQuickView
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCrossHair As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuickInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExportValues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuThemeManager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UcQuickView1 As UCQuickView
    Friend WithEvents Label14 As System.Windows.Forms.Label

    'Summary Page variable

    Private b_ReloadData As Boolean

    ''' <summary>
    ''' Short fields hold only -32768 to 32767, and this one and the panel fields below share that
    ''' range.
    ''' </summary>
    Private iLastProgressType As Short
    ''' <summary>
    ''' Boolean fields here start False until code assigns them.
    ''' </summary>
    Private bFirstResize As Boolean

    Private iPanel As Short
    Private iCurrentPanel As Short
    ''' <summary>
    ''' Starts as Nothing, not an empty string, until assigned.
    ''' </summary>
    Private sSelectedStock As String
    Private bChartExists As Boolean
    Private iPreviousPanel As Short

    'Autofit Charts Panels variable

    'List View Column Sort
    Private m_SortingColumn As ColumnHeader
    Private m_FormLoad As Boolean
    Private m_UpdatingCombo As Boolean

    'Charting variable

    Private m_ChartType As Integer

End Class
