Imports Microsoft.Win32
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mmuFileNewPort As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuFileChangePort As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SepFile As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuFilePortTools As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SepFile1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents FileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents File As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuPortStatus As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuCharts As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuPortHold As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuOpenTradesGlance As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuStatsAllComp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuPortState As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuPortProfile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuPort As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuActSignal As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuActResults As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _Seperator_1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuDiviView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Seperator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuActPros As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuAct As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuTransBuy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuTransPyr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuTransLight As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuTransSell As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _sep2_1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuTransEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TransSep As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuSlippage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuTrans As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuHedgeBuy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuHedgeSell As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents hedgesep As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuHedgeOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuHedgeClosed As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents hedgesep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuHedgeEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuHedge As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuAdjustNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Spe3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuAdjustView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuAdjust As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuImporter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuTurboDate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuGPSLocation As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuResearch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuChangeDB As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuDBLocation As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuInstallLocation As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Sep6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuHelpReload As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuHelpUpgrade As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuHelpCont As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Sep7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents ImageList2 As System.Windows.Forms.ImageList
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblLiteUpgrade = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.File = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuFileNewPort = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuFileChangePort = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFeeGroups = New System.Windows.Forms.ToolStripMenuItem()
        Me.SepFile = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuFilePortTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.SepFile1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuPort = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuPortStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuCharts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuPortHold = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuOpenTradesGlance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuStatsAllComp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuPortState = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDrawdown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuPortProfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuAct = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuActSignal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuActResults = New System.Windows.Forms.ToolStripMenuItem()
        Me._Seperator_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuDiviView = New System.Windows.Forms.ToolStripMenuItem()
        Me.Seperator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuActPros = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuTrans = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuTransBuy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuTransPyr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuTransLight = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuTransSell = New System.Windows.Forms.ToolStripMenuItem()
        Me._sep2_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuTransEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuSlippage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHedge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHedgeBuy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHedgeSell = New System.Windows.Forms.ToolStripMenuItem()
        Me.hedgesep = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuHedgeOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHedgeClosed = New System.Windows.Forms.ToolStripMenuItem()
        Me.hedgesep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuHedgeEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuAdjust = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuAdjustNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.Spe3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuAdjustView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuChangeDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuDBLocation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuInstallLocation = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sep6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuHelpReload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHelpUpgrade = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.UpgradeDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuResearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuImporter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuTurboDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuGPSLocation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHelpCont = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sep7 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuRiskWarning = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrokerageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradeValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.FolderDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.bgwStockRename = New System.ComponentModel.BackgroundWorker()
        Me.bgwLoadData = New System.ComponentModel.BackgroundWorker()
        Me.bgwPortfolioValue = New System.ComponentModel.BackgroundWorker()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.picGALDEVIOLiteLogo = New System.Windows.Forms.PictureBox()
        Me.MainMenu1.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGALDEVIOLiteLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLiteUpgrade
        '
        Me.lblLiteUpgrade.AutoSize = True
        Me.lblLiteUpgrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiteUpgrade.ForeColor = System.Drawing.Color.Blue
        Me.lblLiteUpgrade.Location = New System.Drawing.Point(311, 492)
        Me.lblLiteUpgrade.Name = "lblLiteUpgrade"
        Me.lblLiteUpgrade.Size = New System.Drawing.Size(315, 13)
        Me.lblLiteUpgrade.TabIndex = 7
        Me.lblLiteUpgrade.Text = "Click here to request an upgrade and manage more than $50,000"
        Me.lblLiteUpgrade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblLiteUpgrade, "Click to upgrade")
        Me.lblLiteUpgrade.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.File, Me.mmuPort, Me.mmuAct, Me.mmuTrans, Me.mmuHedge, Me.mmuAdjust, Me.mmuOptions, Me.mmuResearch, Me.mmuHelp, Me.BrokerageToolStripMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(976, 24)
        Me.MainMenu1.TabIndex = 4
        '
        'File
        '
        Me.File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuFileNewPort, Me.mmuFileChangePort, Me.ToolStripSeparator3, Me.menuFeeGroups, Me.SepFile, Me.mmuFilePortTools, Me.SepFile1, Me.FileExit})
        Me.File.Name = "File"
        Me.File.Size = New System.Drawing.Size(37, 20)
        Me.File.Text = "&File"
        '
        'mmuFileNewPort
        '
        Me.mmuFileNewPort.Name = "mmuFileNewPort"
        Me.mmuFileNewPort.Size = New System.Drawing.Size(173, 22)
        Me.mmuFileNewPort.Text = "&New Portfolio..."
        '
        'mmuFileChangePort
        '
        Me.mmuFileChangePort.Name = "mmuFileChangePort"
        Me.mmuFileChangePort.Size = New System.Drawing.Size(173, 22)
        Me.mmuFileChangePort.Text = "&Change Portfolio..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(170, 6)
        '
        'menuFeeGroups
        '
        Me.menuFeeGroups.Name = "menuFeeGroups"
        Me.menuFeeGroups.Size = New System.Drawing.Size(173, 22)
        Me.menuFeeGroups.Text = "Fee Groups"
        Me.menuFeeGroups.Visible = False
        '
        'SepFile
        '
        Me.SepFile.Name = "SepFile"
        Me.SepFile.Size = New System.Drawing.Size(170, 6)
        Me.SepFile.Visible = False
        '
        'mmuFilePortTools
        '
        Me.mmuFilePortTools.Name = "mmuFilePortTools"
        Me.mmuFilePortTools.Size = New System.Drawing.Size(173, 22)
        Me.mmuFilePortTools.Text = "Portfolio &Tools..."
        '
        'SepFile1
        '
        Me.SepFile1.Name = "SepFile1"
        Me.SepFile1.Size = New System.Drawing.Size(170, 6)
        '
        'FileExit
        '
        Me.FileExit.Name = "FileExit"
        Me.FileExit.Size = New System.Drawing.Size(173, 22)
        Me.FileExit.Text = "&Exit"
        '
        'mmuPort
        '
        Me.mmuPort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuPortStatus, Me.mmuCharts, Me.mmuPortHold, Me.mmuOpenTradesGlance, Me.mmuStatsAllComp, Me.mmuPortState, Me.menuDrawdown, Me.mmuPortProfile})
        Me.mmuPort.Name = "mmuPort"
        Me.mmuPort.Size = New System.Drawing.Size(65, 20)
        Me.mmuPort.Text = "&Portfolio"
        '
        'mmuPortStatus
        '
        Me.mmuPortStatus.Name = "mmuPortStatus"
        Me.mmuPortStatus.Size = New System.Drawing.Size(217, 22)
        Me.mmuPortStatus.Text = "&Current Status..."
        '
        'mmuCharts
        '
        Me.mmuCharts.Name = "mmuCharts"
        Me.mmuCharts.Size = New System.Drawing.Size(217, 22)
        Me.mmuCharts.Text = "C&hart..."
        '
        'mmuPortHold
        '
        Me.mmuPortHold.Name = "mmuPortHold"
        Me.mmuPortHold.Size = New System.Drawing.Size(217, 22)
        Me.mmuPortHold.Text = "&Open Trades - Current...."
        '
        'mmuOpenTradesGlance
        '
        Me.mmuOpenTradesGlance.Name = "mmuOpenTradesGlance"
        Me.mmuOpenTradesGlance.Size = New System.Drawing.Size(217, 22)
        Me.mmuOpenTradesGlance.Text = "Open Trades - &Snap Shot...."
        '
        'mmuStatsAllComp
        '
        Me.mmuStatsAllComp.Name = "mmuStatsAllComp"
        Me.mmuStatsAllComp.Size = New System.Drawing.Size(217, 22)
        Me.mmuStatsAllComp.Text = "Closed &Trades..."
        '
        'mmuPortState
        '
        Me.mmuPortState.Name = "mmuPortState"
        Me.mmuPortState.Size = New System.Drawing.Size(217, 22)
        Me.mmuPortState.Text = "&Financial Statement..."
        '
        'menuDrawdown
        '
        Me.menuDrawdown.Name = "menuDrawdown"
        Me.menuDrawdown.Size = New System.Drawing.Size(217, 22)
        Me.menuDrawdown.Text = "Drawdown..."
        '
        'mmuPortProfile
        '
        Me.mmuPortProfile.Name = "mmuPortProfile"
        Me.mmuPortProfile.Size = New System.Drawing.Size(217, 22)
        Me.mmuPortProfile.Text = "&Profile..."
        '
        'mmuAct
        '
        Me.mmuAct.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuActSignal, Me.mmuActResults, Me._Seperator_1, Me.mmuDiviView, Me.Seperator1, Me.mmuActPros})
        Me.mmuAct.Name = "mmuAct"
        Me.mmuAct.Size = New System.Drawing.Size(56, 20)
        Me.mmuAct.Text = "&Act On"
        '
        'mmuActSignal
        '
        Me.mmuActSignal.Name = "mmuActSignal"
        Me.mmuActSignal.Size = New System.Drawing.Size(194, 22)
        Me.mmuActSignal.Text = "GALDEVIO &Signal..."
        '
        'mmuActResults
        '
        Me.mmuActResults.Name = "mmuActResults"
        Me.mmuActResults.Size = New System.Drawing.Size(194, 22)
        Me.mmuActResults.Text = "GALDEVIO Scan &Results..."
        '
        '_Seperator_1
        '
        Me._Seperator_1.Name = "_Seperator_1"
        Me._Seperator_1.Size = New System.Drawing.Size(191, 6)
        '
        'mmuDiviView
        '
        Me.mmuDiviView.Name = "mmuDiviView"
        Me.mmuDiviView.Size = New System.Drawing.Size(194, 22)
        Me.mmuDiviView.Text = "Upcoming Dividends..."
        Me.mmuDiviView.Visible = False
        '
        'Seperator1
        '
        Me.Seperator1.Name = "Seperator1"
        Me.Seperator1.Size = New System.Drawing.Size(191, 6)
        Me.Seperator1.Visible = False
        '
        'mmuActPros
        '
        Me.mmuActPros.Name = "mmuActPros"
        Me.mmuActPros.Size = New System.Drawing.Size(194, 22)
        Me.mmuActPros.Text = "Saved &Prospects..."
        '
        'mmuTrans
        '
        Me.mmuTrans.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuTransBuy, Me.mmuTransPyr, Me.mmuTransLight, Me.mmuTransSell, Me._sep2_1, Me.mmuTransEdit, Me.TransSep, Me.mmuSlippage})
        Me.mmuTrans.Name = "mmuTrans"
        Me.mmuTrans.Size = New System.Drawing.Size(86, 20)
        Me.mmuTrans.Text = "&Transactions"
        '
        'mmuTransBuy
        '
        Me.mmuTransBuy.Name = "mmuTransBuy"
        Me.mmuTransBuy.Size = New System.Drawing.Size(154, 22)
        Me.mmuTransBuy.Text = "New &Buy..."
        '
        'mmuTransPyr
        '
        Me.mmuTransPyr.Name = "mmuTransPyr"
        Me.mmuTransPyr.Size = New System.Drawing.Size(154, 22)
        Me.mmuTransPyr.Text = "New &Pyramid..."
        '
        'mmuTransLight
        '
        Me.mmuTransLight.Name = "mmuTransLight"
        Me.mmuTransLight.Size = New System.Drawing.Size(154, 22)
        Me.mmuTransLight.Text = "New &Lighten..."
        '
        'mmuTransSell
        '
        Me.mmuTransSell.Name = "mmuTransSell"
        Me.mmuTransSell.Size = New System.Drawing.Size(154, 22)
        Me.mmuTransSell.Text = "New &Sell..."
        '
        '_sep2_1
        '
        Me._sep2_1.Name = "_sep2_1"
        Me._sep2_1.Size = New System.Drawing.Size(151, 6)
        '
        'mmuTransEdit
        '
        Me.mmuTransEdit.Name = "mmuTransEdit"
        Me.mmuTransEdit.Size = New System.Drawing.Size(154, 22)
        Me.mmuTransEdit.Text = "&View && Edit..."
        '
        'TransSep
        '
        Me.TransSep.Name = "TransSep"
        Me.TransSep.Size = New System.Drawing.Size(151, 6)
        '
        'mmuSlippage
        '
        Me.mmuSlippage.Name = "mmuSlippage"
        Me.mmuSlippage.Size = New System.Drawing.Size(154, 22)
        Me.mmuSlippage.Text = "&Slippage..."
        '
        'mmuHedge
        '
        Me.mmuHedge.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuHedgeBuy, Me.mmuHedgeSell, Me.hedgesep, Me.mmuHedgeOpen, Me.mmuHedgeClosed, Me.hedgesep2, Me.mmuHedgeEdit})
        Me.mmuHedge.Name = "mmuHedge"
        Me.mmuHedge.Size = New System.Drawing.Size(54, 20)
        Me.mmuHedge.Text = "&Hedge"
        '
        'mmuHedgeBuy
        '
        Me.mmuHedgeBuy.Name = "mmuHedgeBuy"
        Me.mmuHedgeBuy.Size = New System.Drawing.Size(202, 22)
        Me.mmuHedgeBuy.Text = "New Entry Transaction..."
        '
        'mmuHedgeSell
        '
        Me.mmuHedgeSell.Name = "mmuHedgeSell"
        Me.mmuHedgeSell.Size = New System.Drawing.Size(202, 22)
        Me.mmuHedgeSell.Text = "New Exit Transaction..."
        '
        'hedgesep
        '
        Me.hedgesep.Name = "hedgesep"
        Me.hedgesep.Size = New System.Drawing.Size(199, 6)
        '
        'mmuHedgeOpen
        '
        Me.mmuHedgeOpen.Name = "mmuHedgeOpen"
        Me.mmuHedgeOpen.Size = New System.Drawing.Size(202, 22)
        Me.mmuHedgeOpen.Text = "&Open Trade..."
        '
        'mmuHedgeClosed
        '
        Me.mmuHedgeClosed.Name = "mmuHedgeClosed"
        Me.mmuHedgeClosed.Size = New System.Drawing.Size(202, 22)
        Me.mmuHedgeClosed.Text = "&Closed Trades..."
        '
        'hedgesep2
        '
        Me.hedgesep2.Name = "hedgesep2"
        Me.hedgesep2.Size = New System.Drawing.Size(199, 6)
        '
        'mmuHedgeEdit
        '
        Me.mmuHedgeEdit.Name = "mmuHedgeEdit"
        Me.mmuHedgeEdit.Size = New System.Drawing.Size(202, 22)
        Me.mmuHedgeEdit.Text = "&View && Edit..."
        '
        'mmuAdjust
        '
        Me.mmuAdjust.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuAdjustNew, Me.Spe3, Me.mmuAdjustView})
        Me.mmuAdjust.Name = "mmuAdjust"
        Me.mmuAdjust.Size = New System.Drawing.Size(86, 20)
        Me.mmuAdjust.Text = "A&djustments"
        '
        'mmuAdjustNew
        '
        Me.mmuAdjustNew.Name = "mmuAdjustNew"
        Me.mmuAdjustNew.Size = New System.Drawing.Size(152, 22)
        Me.mmuAdjustNew.Text = "&New..."
        '
        'Spe3
        '
        Me.Spe3.Name = "Spe3"
        Me.Spe3.Size = New System.Drawing.Size(149, 6)
        '
        'mmuAdjustView
        '
        Me.mmuAdjustView.Name = "mmuAdjustView"
        Me.mmuAdjustView.Size = New System.Drawing.Size(152, 22)
        Me.mmuAdjustView.Text = "&View && Edit..."
        '
        'mmuOptions
        '
        Me.mmuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuChangeDB, Me.mmuDBLocation, Me.mmuInstallLocation, Me.Sep6, Me.mmuHelpReload, Me.mmuHelpUpgrade, Me.ToolStripSeparator1, Me.UpgradeDatabaseToolStripMenuItem})
        Me.mmuOptions.Name = "mmuOptions"
        Me.mmuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mmuOptions.Text = "&Options"
        '
        'mmuChangeDB
        '
        Me.mmuChangeDB.Name = "mmuChangeDB"
        Me.mmuChangeDB.Size = New System.Drawing.Size(190, 22)
        Me.mmuChangeDB.Text = "&Change Database..."
        '
        'mmuDBLocation
        '
        Me.mmuDBLocation.Name = "mmuDBLocation"
        Me.mmuDBLocation.Size = New System.Drawing.Size(190, 22)
        Me.mmuDBLocation.Text = "&Database Location..."
        '
        'mmuInstallLocation
        '
        Me.mmuInstallLocation.Name = "mmuInstallLocation"
        Me.mmuInstallLocation.Size = New System.Drawing.Size(190, 22)
        Me.mmuInstallLocation.Text = "&Installation Location..."
        '
        'Sep6
        '
        Me.Sep6.Name = "Sep6"
        Me.Sep6.Size = New System.Drawing.Size(187, 6)
        Me.Sep6.Visible = False
        '
        'mmuHelpReload
        '
        Me.mmuHelpReload.Name = "mmuHelpReload"
        Me.mmuHelpReload.Size = New System.Drawing.Size(190, 22)
        Me.mmuHelpReload.Text = "&Reload Price Data..."
        Me.mmuHelpReload.Visible = False
        '
        'mmuHelpUpgrade
        '
        Me.mmuHelpUpgrade.Name = "mmuHelpUpgrade"
        Me.mmuHelpUpgrade.Size = New System.Drawing.Size(190, 22)
        Me.mmuHelpUpgrade.Text = "&Check For Upgrade..."
        Me.mmuHelpUpgrade.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'UpgradeDatabaseToolStripMenuItem
        '
        Me.UpgradeDatabaseToolStripMenuItem.Name = "UpgradeDatabaseToolStripMenuItem"
        Me.UpgradeDatabaseToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.UpgradeDatabaseToolStripMenuItem.Text = "Upgrade Database"
        Me.UpgradeDatabaseToolStripMenuItem.Visible = False
        '
        'mmuResearch
        '
        Me.mmuResearch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuImporter, Me.mmuTurboDate, Me.mmuGPSLocation})
        Me.mmuResearch.Name = "mmuResearch"
        Me.mmuResearch.Size = New System.Drawing.Size(66, 20)
        Me.mmuResearch.Text = "&Research"
        '
        'mmuImporter
        '
        Me.mmuImporter.Name = "mmuImporter"
        Me.mmuImporter.Size = New System.Drawing.Size(195, 22)
        Me.mmuImporter.Text = "GALDEVIO3 Scan Importer..."
        '
        'mmuTurboDate
        '
        Me.mmuTurboDate.Name = "mmuTurboDate"
        Me.mmuTurboDate.Size = New System.Drawing.Size(195, 22)
        Me.mmuTurboDate.Text = "Set Research Date..."
        Me.mmuTurboDate.Visible = False
        '
        'mmuGPSLocation
        '
        Me.mmuGPSLocation.Name = "mmuGPSLocation"
        Me.mmuGPSLocation.Size = New System.Drawing.Size(195, 22)
        Me.mmuGPSLocation.Text = "GPS Database Location"
        Me.mmuGPSLocation.Visible = False
        '
        'mmuHelp
        '
        Me.mmuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuHelpCont, Me.Sep7, Me.menuRiskWarning, Me.ToolStripSeparator2, Me.mmuHelpAbout})
        Me.mmuHelp.Name = "mmuHelp"
        Me.mmuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mmuHelp.Text = "&Help"
        '
        'mmuHelpCont
        '
        Me.mmuHelpCont.Name = "mmuHelpCont"
        Me.mmuHelpCont.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mmuHelpCont.Size = New System.Drawing.Size(171, 22)
        Me.mmuHelpCont.Text = "Contents...       "
        '
        'Sep7
        '
        Me.Sep7.Name = "Sep7"
        Me.Sep7.Size = New System.Drawing.Size(168, 6)
        '
        'menuRiskWarning
        '
        Me.menuRiskWarning.Name = "menuRiskWarning"
        Me.menuRiskWarning.Size = New System.Drawing.Size(171, 22)
        Me.menuRiskWarning.Text = "CFD Risk Warning"
        Me.menuRiskWarning.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(168, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'mmuHelpAbout
        '
        Me.mmuHelpAbout.Name = "mmuHelpAbout"
        Me.mmuHelpAbout.Size = New System.Drawing.Size(171, 22)
        Me.mmuHelpAbout.Text = "&About..."
        '
        'BrokerageToolStripMenuItem
        '
        Me.BrokerageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TradeValueToolStripMenuItem, Me.CMCToolStripMenuItem, Me.DToolStripMenuItem, Me.EToolStripMenuItem, Me.ADToolStripMenuItem})
        Me.BrokerageToolStripMenuItem.Name = "BrokerageToolStripMenuItem"
        Me.BrokerageToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.BrokerageToolStripMenuItem.Text = "Brokerage"
        Me.BrokerageToolStripMenuItem.Visible = False
        '
        'TradeValueToolStripMenuItem
        '
        Me.TradeValueToolStripMenuItem.Name = "TradeValueToolStripMenuItem"
        Me.TradeValueToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TradeValueToolStripMenuItem.Text = "A"
        '
        'CMCToolStripMenuItem
        '
        Me.CMCToolStripMenuItem.Name = "CMCToolStripMenuItem"
        Me.CMCToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CMCToolStripMenuItem.Text = "C"
        '
        'DToolStripMenuItem
        '
        Me.DToolStripMenuItem.Name = "DToolStripMenuItem"
        Me.DToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DToolStripMenuItem.Text = "D"
        '
        'EToolStripMenuItem
        '
        Me.EToolStripMenuItem.Name = "EToolStripMenuItem"
        Me.EToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EToolStripMenuItem.Text = "E"
        '
        'ADToolStripMenuItem
        '
        Me.ADToolStripMenuItem.Name = "ADToolStripMenuItem"
        Me.ADToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ADToolStripMenuItem.Text = "A && D"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "Divi")
        Me.ImageList1.Images.SetKeyName(1, "DivPaid")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.White
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        Me.ImageList2.Images.SetKeyName(9, "")
        Me.ImageList2.Images.SetKeyName(10, "")
        Me.ImageList2.Images.SetKeyName(11, "")
        Me.ImageList2.Images.SetKeyName(12, "")
        Me.ImageList2.Images.SetKeyName(13, "")
        Me.ImageList2.Images.SetKeyName(14, "")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'bgwStockRename
        '
        '
        'bgwLoadData
        '
        Me.bgwLoadData.WorkerReportsProgress = True
        '
        'bgwPortfolioValue
        '
        Me.bgwPortfolioValue.WorkerSupportsCancellation = True
        '
        'picLogo
        '
        Me.picLogo.Image = My.Resources.Resources.TM_Normal
        Me.picLogo.Location = New System.Drawing.Point(248, 277)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(439, 53)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 6
        Me.picLogo.TabStop = False
        Me.picLogo.Visible = False
        '
        'picGALDEVIOLiteLogo
        '
        Me.picGALDEVIOLiteLogo.Image = My.Resources.Resources.TM_LITE
        Me.picGALDEVIOLiteLogo.Location = New System.Drawing.Point(248, 418)
        Me.picGALDEVIOLiteLogo.Name = "picGALDEVIOLiteLogo"
        Me.picGALDEVIOLiteLogo.Size = New System.Drawing.Size(439, 71)
        Me.picGALDEVIOLiteLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGALDEVIOLiteLogo.TabIndex = 5
        Me.picGALDEVIOLiteLogo.TabStop = False
        Me.picGALDEVIOLiteLogo.Visible = False
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(976, 670)
        Me.Controls.Add(Me.lblLiteUpgrade)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.picGALDEVIOLiteLogo)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 42)
        Me.Name = "frmSplash"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "GALDEVIO3 TradeMaster"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGALDEVIOLiteLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents FolderDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpgradeDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRiskWarning As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bgwStockRename As System.ComponentModel.BackgroundWorker
    Friend WithEvents menuDrawdown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgwLoadData As System.ComponentModel.BackgroundWorker
    Friend WithEvents picGALDEVIOLiteLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblLiteUpgrade As System.Windows.Forms.Label
    Friend WithEvents bgwPortfolioValue As System.ComponentModel.BackgroundWorker
    Friend WithEvents BrokerageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFeeGroups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TradeValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
