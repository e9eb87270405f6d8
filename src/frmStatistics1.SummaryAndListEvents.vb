' Fills the statistics form's summary and cost labels from the tSummary and tCosts structures. It
' copies those label texts into the m_sExcel array for CSV export, and it wires up the form's two
' toolstrips, period combo, date pickers and list views. SetExcelValues reads label text, not the
' structures, so WriteSummaryStats must run first or the export holds stale figures. Toolbar
' buttons are identified only by the Tag strings set in AddToolbarItems and matched in
' ToolStrip1_ItemClicked, so the two must change together. The m_FormLoad and m_UpdatingCombo
' flags keep programmatic changes from being treated as user edits that enable cmdApply.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports VB6 = Microsoft.VisualBasic.Compatibility
Imports System
Imports EntityLayerTM

#End Region


Partial Friend Class frmStatistics1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each figure is either read straight from tSummary or tCosts or derived from them here, and
    ''' the label text is then the source for the CSV export and for the cost average below.
    ''' </summary>
    Sub WriteSummaryStats()
        'writes the summary statistics to form
        'displayed in labels on form

        Dim fTotal As Double
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        lblFFirstBuy.Text = DTPFrom.Value
        lblFLastSell.Text = DTPTo.Value
        lblProfTradesNumber.Text = CStr(tSummary.lProfitTrades)
        lblLossTradesNumber.Text = CStr(tSummary.lLossTrades)
        ' The total count is just profit trades plus loss trades, so every "total" average below
        ' divides by this same sum.
        lblTotalTradesNumber.Text = CStr(tSummary.lProfitTrades + tSummary.lLossTrades)

        lblProfTradesAmt.Text = Format(tSummary.fTotalProfit, g_sFormatPrice)
        lblLossTradesAmt.Text = Format(tSummary.fTotalLoss, g_sFormatPrice)
        ' The net figure is a plain sum, so losses enter with whatever sign fTotalLoss holds; for
        ' example, 1,200 profit and -400 loss give 800.
        lblTotalTradesAmt.Text = Format(tSummary.fTotalProfit + tSummary.fTotalLoss, g_sFormatPrice)

        lblProfTradesAmtAve.Text = Format(tSummary.fAvgProft, g_sFormatPrice)
        lblLossTradesAmtAve.Text = Format(tSummary.fAvgLoss, g_sFormatPrice)
        ' The overall average is net profit over all trades, for example 800 over 4 trades gives
        ' 200.
        fTotal = (tSummary.fTotalProfit + tSummary.fTotalLoss) / (tSummary.lProfitTrades + tSummary.lLossTrades)
        lblTotalTradesAmtAve.Text = Format(fTotal, g_sFormatPrice)

        ' The "percent" named format shows the value times 100 with a percent sign, so 0.05
        ' displays as 5.00%.
        lblProfTradesAmtPerc.Text = Format(tSummary.fProfitPer, "percent")
        lblLossTradesAmtPerc.Text = Format(tSummary.fLossPer, "percent")
        ' Net result over combined exposure, for example 200 net on 10,000 exposure gives 0.02,
        ' shown as 2.00%.
        fTotal = (tSummary.fTotalProfit + tSummary.fTotalLoss) / (tSummary.fTotalExposureProfit + tSummary.fTotalExposureLoss)
        lblTotalTradesAmtPerc.Text = Format(fTotal, "percent")

        lblProfTradesAveHold.Text = CStr(tSummary.lAvgHoldDaysProfit)
        lblLossTradesAveHold.Text = CStr(tSummary.lAvgHoldDaysLoss)
        lblTotalTradesAveHold.Text = CStr(tSummary.lAvgHoldDaysAll)

        lblProfTradesAvePosition.Text = Format(tSummary.fAvgPosSizeProfit, g_sFormatPrice)
        lblLossTradesAvePosition.Text = Format(tSummary.fAvgPosSizeLoss, g_sFormatPrice)
        ' Average position size for all trades is the combined exposure divided by the combined
        ' trade count.
        fTotal = (tSummary.fTotalExposureProfit + tSummary.fTotalExposureLoss) / (tSummary.lProfitTrades + tSummary.lLossTrades)
        lblTotalTradesAvePosition.Text = Format(fTotal, g_sFormatPrice)

        lblConsProfitTrades.Text = CStr(tSummary.lConsProftTrades)
        lblConsLossTrades.Text = CStr(tSummary.lConsLossTrades)

        ' Win rate, for example 6 profit trades and 4 loss trades give 0.6, shown as 60.00%.
        lblProfitToTolalTrades.Text = Format(tSummary.lProfitTrades / (tSummary.lProfitTrades + tSummary.lLossTrades), "percent")
        ' For example, an average profit of 300 and an average loss of -150 give 2.000. When
        ' fAvgLoss is zero the label is left empty.
        If tSummary.fAvgLoss <> 0 Then lblProfitRatio.Text = Format(Math.Abs(tSummary.fAvgProft / tSummary.fAvgLoss), "0.000") Else lblProfitRatio.Text = ""
        ' lblPessRR is blanked on every call and is not filled anywhere in this method.
        lblPessRR.Text = ""

        lblTotalBrok.Text = Format(tCosts.fTotalBrokerage, g_sFormatPrice)
        ' Brokerage is averaged per transaction here (lTotalTransactions), but per trade further
        ' down (lTotalTrades), so the two labels use different divisors.
        fTotal = tCosts.fTotalBrokerage / tCosts.lTotalTransactions
        lblAvgBrok.Text = Format(fTotal, g_sFormatPrice)
        fTotal = tCosts.fTotalBrokerage / (tSummary.fTotalExposureProfit + tSummary.fTotalExposureLoss)
        lblAvgBrokPer.Text = Format(fTotal, "percent")

        lblTotalInterest.Text = Format(tCosts.fTotalInterest, g_sFormatPrice)
        lblAvgInterest.Text = Format(tCosts.fTotalInterest / tCosts.lTotalTransactions, g_sFormatPrice)
        fTotal = tCosts.fTotalInterest / (tSummary.fTotalExposureProfit + tSummary.fTotalExposureLoss)
        lblInterestPer.Text = Format(fTotal, "percent")

        fTotal = tCosts.fTotalBrokerage + tCosts.fTotalInterest
        lblCostsTotal.Text = Format(fTotal, g_sFormatPrice)
        Dim fAvg1 As Double
        Dim fAvg2 As Double
        fAvg1 = CnvtTextToDouble((lblAvgBrok.Text))
        fAvg2 = CnvtTextToDouble(lblAvgInterest.Text)
        fTotal = fAvg1 + fAvg2
        lblCostsTotalAvg.Text = Format(fTotal, g_sFormatPrice)
        ' fTotal was overwritten by the average above, so total costs are summed again from tCosts
        ' before dividing by exposure.
        fTotal = tCosts.fTotalBrokerage + tCosts.fTotalInterest
        fTotal = fTotal / (tSummary.fTotalExposureProfit + tSummary.fTotalExposureLoss)
        lblCostsTotalPer.Text = Format(fTotal, "percent")

        fTotal = tCosts.fTotalBrokerage / tCosts.lTotalTrades
        lblAvgTrans.Text = Format(fTotal, g_sFormatPrice)
        ' This ratio divides by tCosts.fTotalExposure, not by the summary's profit-plus-loss
        ' exposure used for the other cost percentages.
        fTotal = tCosts.fTotalBrokerage / tCosts.fTotalExposure
        lblPerTrans.Text = Format(fTotal, "percent")

        lblFilterTrades.Text = CStr(tSummary.lProfitTrades + tSummary.lLossTrades)
        ' lblPTotalP mirrors the net total text; its colour is copied at the end, after the
        ' total's colour has been decided.
        lblPTotalP.Text = lblTotalTradesAmt.Text
        lblMaxDrawdown.Text = Format(tSummary.fMaxDDAmt, g_sFormatPrice)
        ' The explicit negative section keeps a leading minus sign, so -0.125 displays as -12.50%.
        lblPMaxDDPerc.Text = Format(tSummary.fMaxDDAmtPerc, "#,##0.00%;-#,##0.00%")
        ' Drawdown dates go through CStr, so they appear in the current culture's date format.
        lblMaxDrawdownDate.Text = CStr(tSummary.dMaxDDAmtDate)
        lblMaxDrawdownPerc.Text = Format(tSummary.fMaxDDPer, "#,##0.00%;-#,##0.00%")
        lblPMaxDDPercDate.Text = CStr(tSummary.dMaxDDPercDate)
        lblPMaxDDPercAmt.Text = Format(tSummary.fMaxDDPercAmt, g_sFormatPrice)

        ' Drawdown labels are always red, whatever their value.
        lblMaxDrawdown.ForeColor = RGB_RED
        lblPMaxDDPerc.ForeColor = RGB_RED
        lblPMaxDDPercAmt.ForeColor = RGB_RED
        lblMaxDrawdownPerc.ForeColor = RGB_RED

        'ensure tabel colors are consistent
        If tSummary.fTotalProfit + tSummary.fTotalLoss > 0 Then
            ' A net result of exactly zero goes to the red branch, because the test is strictly
            ' greater than zero.
            lblTotalTradesAmt.ForeColor = RGB_GREEN
            lblTotalTradesAmtAve.ForeColor = RGB_GREEN
            lblTotalTradesAmtPerc.ForeColor = RGB_GREEN
        Else
            lblTotalTradesAmt.ForeColor = RGB_RED
            lblTotalTradesAmtAve.ForeColor = RGB_RED
            lblTotalTradesAmtPerc.ForeColor = RGB_RED
        End If

        lblHeadProfitTrades.ForeColor = RGB_GREEN
        lblHeadLossTrades.ForeColor = RGB_RED

        lblProfTradesAmt.ForeColor = RGB_GREEN
        lblProfTradesAmtAve.ForeColor = RGB_GREEN
        lblProfTradesAmtPerc.ForeColor = RGB_GREEN

        lblLossTradesAmt.ForeColor = RGB_RED
        lblLossTradesAmtAve.ForeColor = RGB_RED
        lblLossTradesAmtPerc.ForeColor = RGB_RED

        ' Must follow the If block above, so it picks up the colour just chosen for the net total.
        lblPTotalP.ForeColor = lblTotalTradesAmt.ForeColor
    End Sub


    ''' <summary>
    ''' Builds the same ten buttons on both toolstrips, pairing an icon index, tooltip and Tag per
    ''' position; the Tag strings are the keys that ToolStrip1_ItemClicked matches, so renaming one
    ''' here breaks its action there.
    ''' </summary>
    Sub AddToolbarItems()
        Dim i As Short
        Dim sTip As String
        Dim sTag As String
        Dim intIndex As Integer

        sTip = ""
        sTag = ""

        ' Icon indices below refer to frmSplash.ImageList2, so reordering that list changes every
        ' button's picture; they are not in button order (print uses 1, save uses 11).
        ToolStrip1.ImageList = frmSplash.ImageList2
        ToolStrip2.ImageList = frmSplash.ImageList2

        For i = 1 To 10
            ' Items are appended and then addressed as i - 1, which only lines up if both
            ' toolstrips start empty.
            ToolStrip1.Items.Add("")
            ToolStrip2.Items.Add("")
            Select Case i
                Case 1
                    intIndex = 1
                    ToolStrip1.Items(i - 1).ImageIndex = intIndex
                    ToolStrip2.Items(i - 1).ImageIndex = intIndex
                    sTip = "Print Chart"
                    sTag = "print_chart"
                Case 2
                    intIndex = 11
                    ToolStrip1.Items(i - 1).ImageIndex = intIndex
                    ToolStrip2.Items(i - 1).ImageIndex = intIndex
                    sTip = "Save Chart"
                    sTag = "save_chart"
                Case 3
                    intIndex = 2
                    ToolStrip1.Items(i - 1).ImageIndex = intIndex
                    ToolStrip2.Items(i - 1).ImageIndex = intIndex
                    sTip = "Zoom In"
                    sTag = "zoom_in"
                Case 4
                    intIndex = 3
                    ToolStrip1.Items(i - 1).ImageIndex = intIndex
                    ToolStrip2.Items(i - 1).ImageIndex = intIndex
                    sTip = "Zoom Out"
                    sTag = "zoom_out"
                Case 5
                    intIndex = 0
                    ToolStrip1.Items(i - 1).ImageIndex = intIndex
                    ToolStrip2.Items(i - 1).ImageIndex = intIndex
                    sTip = "Zoom Special"
                    sTag = "zoom_special"
                Case 6
                    intIndex = 4
                    ToolStrip1.Items(i - 1).ImageIndex = intIndex
                    ToolStrip2.Items(i - 1).ImageIndex = intIndex
                    sTip = "Zoom Reset"
                    sTag = "zoom_reset"
                Case 7
                    intIndex = 6
                    ToolStrip1.Items(i - 1).ImageIndex = intIndex
                    ToolStrip2.Items(i - 1).ImageIndex = intIndex
                    sTip = "Cross Hair"
                    sTag = "cross_hair"
                Case 8
                    intIndex = 8
                    ToolStrip1.Items(i - 1).ImageIndex = intIndex
                    ToolStrip2.Items(i - 1).ImageIndex = intIndex
                    sTip = "Quick Info"
                    sTag = "quick_info"
                Case 9
                    intIndex = 10
                    ToolStrip1.Items(i - 1).ImageIndex = intIndex
                    ToolStrip2.Items(i - 1).ImageIndex = intIndex
                    sTip = "Theme Manager"
                    sTag = "themes"
                Case 10
                    intIndex = 5
                    ToolStrip1.Items(i - 1).ImageIndex = intIndex
                    ToolStrip2.Items(i - 1).ImageIndex = intIndex

                    sTip = "Export Values To CSV"
                    sTag = "export_excel"
            End Select
            ' Applied after the Select so every button gets its tooltip and Tag; each of the ten
            ' cases sets both strings.
            ToolStrip1.Items(i - 1).ToolTipText = sTip
            ToolStrip1.Items(i - 1).Tag = sTag
            ToolStrip2.Items(i - 1).ToolTipText = sTip
            ToolStrip2.Items(i - 1).Tag = sTag
        Next i

    End Sub

    ''' <summary>
    ''' Each array slot is a fixed position in the export, so the array must hold at least 42
    ''' entries and inserting a value shifts every later slot; lblExpectancy is not written by
    ''' WriteSummaryStats, so slot 23 carries whatever that label already holds.
    ''' </summary>
    Sub SetExcelValues()
        'alters the contents of the array to save values to excel csv

        '***** Summary values *****

        m_sExcel(0) = lblProfTradesNumber.Text
        m_sExcel(1) = lblLossTradesNumber.Text
        m_sExcel(2) = lblTotalTradesNumber.Text
        m_sExcel(3) = lblProfTradesAmt.Text
        m_sExcel(4) = lblLossTradesAmt.Text
        m_sExcel(5) = lblTotalTradesAmt.Text
        m_sExcel(6) = lblProfTradesAmtAve.Text
        m_sExcel(7) = lblLossTradesAmtAve.Text
        m_sExcel(8) = lblTotalTradesAmtAve.Text
        m_sExcel(9) = lblProfTradesAmtPerc.Text
        m_sExcel(10) = lblLossTradesAmtPerc.Text
        m_sExcel(11) = lblTotalTradesAmtPerc.Text
        m_sExcel(12) = lblProfTradesAveHold.Text
        m_sExcel(13) = lblLossTradesAveHold.Text
        m_sExcel(14) = lblTotalTradesAveHold.Text
        m_sExcel(15) = lblProfTradesAvePosition.Text
        m_sExcel(16) = lblLossTradesAvePosition.Text
        m_sExcel(17) = lblTotalTradesAvePosition.Text
        m_sExcel(18) = lblProfitToTolalTrades.Text
        m_sExcel(19) = lblConsProfitTrades.Text
        m_sExcel(20) = lblProfitRatio.Text
        m_sExcel(21) = lblConsLossTrades.Text
        ' Slot 22 is deliberately exported as an empty value.
        m_sExcel(22) = ""
        m_sExcel(23) = lblExpectancy.Text
        m_sExcel(24) = lblPTotalP.Text
        m_sExcel(25) = lblMaxDrawdown.Text
        m_sExcel(26) = lblPMaxDDPerc.Text
        m_sExcel(27) = lblMaxDrawdownPerc.Text
        m_sExcel(28) = lblPMaxDDPercAmt.Text
        m_sExcel(29) = lblMaxDrawdownDate.Text
        m_sExcel(30) = lblPMaxDDPercDate.Text


        '***** Costs values *****
        m_sExcel(31) = ""
        ' Cost values start at slot 31 and run in the same order as the cost labels are filled in
        ' WriteSummaryStats.
        m_sExcel(31) = lblTotalBrok.Text
        m_sExcel(32) = lblTotalInterest.Text
        m_sExcel(33) = lblCostsTotal.Text
        m_sExcel(34) = lblAvgBrok.Text
        m_sExcel(35) = lblAvgInterest.Text
        m_sExcel(36) = lblCostsTotalAvg.Text
        m_sExcel(37) = lblAvgBrokPer.Text
        m_sExcel(38) = lblInterestPer.Text
        m_sExcel(39) = lblCostsTotalPer.Text
        m_sExcel(40) = lblAvgTrans.Text
        m_sExcel(41) = lblPerTrans.Text
    End Sub

    ''' <summary>
    ''' One handler serves both toolstrips and dispatches on the clicked item's Tag; menu-backed
    ''' actions are run by calling the menu click handlers directly with the menu item as sender.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked, ToolStrip2.ItemClicked
        'process the toolstrip buttons on the form (toolstrips 1 and 2 are on the same form)

        Select Case e.ClickedItem.Tag
            Case "zoom_in"
                ' Both zoom buttons step by 5 on each click.
                SCX.ZoomIn(5)
            Case "zoom_out"
                SCX.ZoomOut(5)
            Case "zoom_special"
                SCX.ZoomUserDefined()
            Case "zoom_reset"
                SCX.ResetZoom()
            Case "cross_hair"
                ' The crosshair button only switches crosshairs on; nothing here switches them
                ' off.
                SCX.CrossHairs = True
            Case "quick_info"
                mnuQuickInfo_Click(mnuQuickInfo, New System.EventArgs)
            Case "export_excel"
                mnuExportValues_Click(mnuExportValues, New EventArgs())
            Case "themes"
                mnuThemeManager_Click(mnuThemeManager, New EventArgs())
            Case "print_chart"
                SCX.PrintChart()
            Case "save_chart"
                Dim sFileName As String
                ' The saved chart's base name depends on the tab: index 5 gives "Charts By Time"
                ' and any other tab gives "Charts By Trade".
                If TabControl1.SelectedIndex = 5 Then
                    sFileName = "Charts By Time"
                Else
                    sFileName = "Charts By Trade"
                End If
                SaveChart(SCX, sFileName)
        End Select

    End Sub


    ''' <summary>
    ''' Translates a period choice into the two date pickers: 0 uses the portfolio's first buy and
    ''' last sell, 2 and 3 the current and previous financial year for the portfolio's exchange, 5
    ''' and 6 the current and previous calendar year. Any other index keeps the pickers as they are.
    ''' For example, index 6 run on any day of year Y sets 1 January to 31 December of Y-1.
    ''' </summary>
    Private Sub cboPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged

        Dim dDTFrom As Date
        Dim dDTTo As Date

        If Not m_FormLoad Then
            ' Raising m_UpdatingCombo before the picker assignments below stops
            ' DTPFrom_ValueChanged from switching the combo to index 8 while it is being applied.
            m_UpdatingCombo = True
            Select Case cboPeriod.SelectedIndex
                Case 0
                    dDTFrom = dFirstBuy
                    dDTTo = dLastSell
                Case 2
                    Functions.SetPeriodRangeFinancialYear(Functions.tPortSettings.Exchange, dDTFrom, dDTTo, Functions.PeriodType.CurrentYear)
                Case 3
                    Functions.SetPeriodRangeFinancialYear(Functions.tPortSettings.Exchange, dDTFrom, dDTTo, Functions.PeriodType.PreviousYear)
                Case 5
                    dDTFrom = New Date(Year(Today()), 1, 1)
                    dDTTo = New Date(Year(Today()), 12, 31)
                Case 6
                    dDTFrom = New Date(Year(Today()) - 1, 1, 1)
                    dDTTo = New Date(Year(Today()) - 1, 12, 31)
                Case Else
                    dDTFrom = DTPFrom.Value
                    dDTTo = DTPTo.Value
            End Select
            DTPFrom.Value = dDTFrom
            DTPTo.Value = dDTTo
            cmdApply.Enabled = True
        End If
        ' Cleared outside the If, so the flag is always false after this handler, even during form
        ' load.
        m_UpdatingCombo = False
    End Sub


    ''' <summary>
    ''' Opens the edit dialog that matches the selected row of lvTradeSeq, so a row must be selected
    ''' there. The data is reloaded only when the dialog reports it was not cancelled.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        'show the relevant ShareInv transaction
        Dim vTranNum As Integer
        Dim vTranList As Integer
        Dim sTranType As String

        ' Editing is abandoned before any state changes when the transaction cannot be edited.
        If Not clsGALDEVIOLite.CanEditTransaction() Then Return

        '********* get index of the trade to be edited ****************
        b_ReloadData = False
        vTranNum = Functions.GetBuyID(lvTradeSeq)
        vTranList = GetSelectedLVIndex(lvTradeSeq)

        ' Column 1 decides the form: "Buy" and "Pyramid" get their own forms, and any other text
        ' opens frmSell.
        sTranType = lvTradeSeq.Items(vTranList).SubItems(1).Text

        Select Case sTranType
            Case "Buy"
                Dim frmB As New frmBuy(EntityLayerTM.Enumerators.TransactionType.Closed, vTranNum)
                frmB.ShowDialog()
                b_ReloadData = frmB.CancelPressed
            Case "Pyramid"
                Dim frmB As New frmPyramid(vTranNum, EntityLayerTM.Enumerators.TransactionType.Closed)
                frmB.ShowDialog()
                b_ReloadData = frmB.CancelPressed
            Case Else
                Dim frmB As New frmSell(EntityLayerTM.Enumerators.TransactionType.Closed, -1, vTranNum, -1)
                frmB.ShowDialog()
                b_ReloadData = frmB.CancelPressed
        End Select
        ' b_ReloadData holds CancelPressed, so reloading happens only when the dialog was not
        ' cancelled.
        If Not b_ReloadData Then ReloadInformation(vTranNum)
    End Sub


    Private Sub frmStatistics1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim eKeyCode As Integer = eventArgs.KeyCode

        ' Only F1 is handled, and it opens the help.
        If eKeyCode = System.Windows.Forms.Keys.F1 Then GetGALDEVIOHelp()
    End Sub


    ''' <summary>
    ''' Clicking a closed trade refreshes the linked transactions in lvTradeSeq and disables cmdEdit
    ''' until a row there is chosen again.
    ''' </summary>
    Private Sub lvClosedTrades_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvClosedTrades.Click
        'display the linked record in the upper listview
        Functions.ShowLinkedTransactions(lvClosedTrades, lvTradeSeq, #1/1/2099#)
        cmdEdit.Enabled = False
    End Sub


    ''' <summary>
    ''' Keeps the three analysis lists on the same row: it reads the clicked list's selected text,
    ''' clears every list, then selects the first row with matching text in each. A list with no
    ''' match is left unselected.
    ''' </summary>
    Private Sub lvAnAllTrades_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvAnAllTrades.Click, lvAnProfitTrades.Click, lvAnLossTrades.Click
        Dim objControl As ListView = sender
        Dim sSelected As String

        Dim n As Integer
        Dim nIndex As Integer

        sSelected = GetSelectedLVItem(objControl)

        For n = 0 To 2
            Select Case n
                Case 0
                    objControl = lvAnAllTrades
                    ClearLVSelection(objControl)
                Case 1
                    objControl = lvAnProfitTrades
                    ClearLVSelection(objControl)
                Case 2
                    objControl = lvAnLossTrades
                    ClearLVSelection(objControl)
            End Select
            Dim bFound As Boolean = False
            For nIndex = 0 To objControl.Items.Count - 1
                ' Any text containing "Trades" matches the first row containing "Trades" in each
                ' list, so summary rows line up even if their wording differs between lists.
                If VB.InStr(1, sSelected, "Trades") > 0 Then
                    If VB.InStr(1, objControl.Items(nIndex).Text, "Trades") > 0 Then
                        bFound = True
                        Exit For
                    End If
                Else
                    If objControl.Items(nIndex).Text = sSelected Then
                        bFound = True
                        Exit For
                    End If
                End If
            Next nIndex
            ' bFound is needed because after an unbroken loop nIndex equals the item count, which
            ' is not a valid row.
            If bFound Then
                objControl.Items(nIndex).Selected = True
                objControl.Items(nIndex).EnsureVisible()
            End If
        Next n

    End Sub


    Private Sub lvClosedTrades_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvAnAllTrades.ColumnClick, lvAnProfitTrades.ColumnClick, lvAnLossTrades.ColumnClick, lvClosedTrades.ColumnClick
        ' All four list views share this sort handler and the m_SortingColumn state.
        Functions.SortListView(eventArgs.Column, eventSender, m_SortingColumn)

    End Sub


    ''' <summary>
    ''' A user edit to either picker switches cboPeriod to index 8. That raises its handler, which
    ''' falls to Case Else, writes the pickers their own values under m_UpdatingCombo, and so does
    ''' not come back here.
    ''' </summary>
    Private Sub DTPFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPTo.ValueChanged, DTPFrom.ValueChanged
        If Not m_UpdatingCombo Then
            cboPeriod.SelectedIndex = 8
            cmdApply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the first selected item's text, or an empty string when nothing is selected; a
    ''' selected row with empty text looks the same as no selection.
    ''' </summary>
    Private Function GetSelectedLVItem(ByVal lv As ListView) As String
        'get the selected item from a listview
        Dim i As Integer

        For i = 0 To lv.Items.Count - 1
            If lv.Items(i).Selected Then
                Return lv.Items(i).Text
            End If
        Next i
        Return ""
    End Function

    ''' <summary>
    ''' Arrow keys move all three analysis lists together, using the row index from the list that
    ''' had focus. For example, with row 3 selected, Down moves every list that has at least five
    ''' rows to row 4, and shorter lists are left unchanged.
    ''' </summary>
    Private Sub lvAnAllTrades_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvAnAllTrades.KeyDown, lvAnProfitTrades.KeyDown, lvAnLossTrades.KeyDown
        Dim eKeyCode As Integer = eventArgs.KeyCode
        Dim iCurrentItem As Integer
        Dim n As Integer

        Dim objControl As ListView = eventSender


        iCurrentItem = GetSelectedLVIndex(objControl)

        For n = 0 To 2
            Select Case n
                Case 0
                    objControl = lvAnAllTrades
                Case 1
                    objControl = lvAnProfitTrades
                Case 2
                    objControl = lvAnLossTrades
            End Select

            If eKeyCode = System.Windows.Forms.Keys.Down And iCurrentItem < objControl.Items.Count - 1 Then
                ClearLVSelection(objControl)
                objControl.Items(iCurrentItem + 1).Selected = True
                objControl.Items(iCurrentItem + 1).EnsureVisible()
            ElseIf eKeyCode = System.Windows.Forms.Keys.Up And iCurrentItem > 0 Then
                ClearLVSelection(objControl)
                objControl.Items(iCurrentItem - 1).Selected = True
                objControl.Items(iCurrentItem - 1).EnsureVisible()
            End If
        Next n

    End Sub


    ''' <summary>
    ''' Up and Down move the closed-trade selection and refresh the linked transactions in
    ''' lvTradeSeq, passing the same fixed date as the click handler. Nothing happens at either end
    ''' of the list.
    ''' </summary>
    Private Sub lvClosedTrades_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvClosedTrades.KeyDown
        'display the linked record in the upper listview
        Dim objControl As ListView = eventSender
        Dim iCurrentItem As Integer
        Dim eKeyCode As Integer = eventArgs.KeyCode

        iCurrentItem = GetSelectedLVIndex(objControl)

        If eKeyCode = System.Windows.Forms.Keys.Down And iCurrentItem < objControl.Items.Count - 1 Then
            objControl.Items(iCurrentItem + 1).Selected = True
            Functions.ShowLinkedTransactions(lvClosedTrades, lvTradeSeq, #1/1/2099#)
        ElseIf eKeyCode = System.Windows.Forms.Keys.Up And iCurrentItem > 0 Then
            objControl.Items(iCurrentItem - 1).Selected = True
            Functions.ShowLinkedTransactions(lvClosedTrades, lvTradeSeq, #1/1/2099#)
        End If

    End Sub

    ''' <summary>
    ''' Returns the first selected row's index, or -1 when no row is selected.
    ''' </summary>
    Private Function GetSelectedLVIndex(ByVal lv As ListView) As Integer
        'get the selected item from a listview
        Dim i As Integer

        For i = 0 To lv.Items.Count - 1
            If lv.Items(i).Selected Then
                Return i
            End If
        Next i
        Return -1
    End Function


    ''' <summary>
    ''' Option changes only enable Apply, so nothing is recalculated until it is pressed; changes
    ''' made during form load are ignored.
    ''' </summary>
    Private Sub optCategory_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCategory_0.CheckedChanged, optCategory_1.CheckedChanged, optCategory_2.CheckedChanged, optCategory_3.CheckedChanged, optDisplay_0.CheckedChanged, optDisplay_1.CheckedChanged, optDisplay_2.CheckedChanged, optVol_0.CheckedChanged, optVol_1.CheckedChanged, optVol_2.CheckedChanged
        If Not m_FormLoad Then cmdApply.Enabled = True
    End Sub

    ''' <summary>
    ''' When the entry-method option becomes checked, the three analysis lists are cleared and
    ''' refilled from the entry analysis arrays, and the first row of each is selected. Unchecking
    ''' it does nothing here.
    ''' </summary>
    Private Sub opyAnalyse_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opyAnalyse_1.CheckedChanged
        If m_FormLoad Then Return

        If opyAnalyse_1.Checked = True Then
            'by entry method
            lvAnAllTrades.Items.Clear()
            lvAnProfitTrades.Items.Clear()
            lvAnLossTrades.Items.Clear()

            DisplayAllAnalysis(tAllEntryAnalysis, tProfitEntryAnalysis, tLossEntryAnalysis, lvAnAllTrades)
            ' The trade count from the first element of tAllEntryAnalysis is passed to both the
            ' profit and the loss list.
            DisplayProfitLossAnalysis(tProfitEntryAnalysis, tAllEntryAnalysis(0).lTrades, lvAnProfitTrades)
            DisplayProfitLossAnalysis(tLossEntryAnalysis, tAllEntryAnalysis(0).lTrades, lvAnLossTrades)

            ' Selecting row 0 requires each list to have at least one row after the display calls
            ' above.
            lvAnAllTrades.Items(0).Selected = True
            lvAnProfitTrades.Items(0).Selected = True
            lvAnLossTrades.Items(0).Selected = True
        End If
    End Sub

End Class
