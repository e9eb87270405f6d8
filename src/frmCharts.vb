' Displays a portfolio's daily history as StockChartX panels and lets the user add, overlay,
' average, annotate and remove series. Series are keyed by strings of the form id:name.close, and
' overlays and moving averages add one more key:name level under their parent. Those keys drive
' panel placement, removal and layout saving. The constructor fills tDefaultCharts from a saved
' layout file or from built-in defaults, then Load calls Plot_Graph, which rebuilds every series
' from the shared tCharts rows. Many handlers set iEnumType and call EnumSeries. The
' EnumSeriesEvent handler then does the chosen job for each series and leaves its result in form
' fields, which the caller reads as soon as EnumSeries returns.
Imports STOCKCHARTXLib
Imports System.Math
Imports System.IO
Imports System.Runtime.InteropServices

Friend Class frmCharts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One layout entry: the full series key, the panel it sits on, and whether it is an overlay (a
    ''' key with two colons).
    ''' </summary>
    Private Structure UDTCharts
        Public sSeriesName As String
        Public iPanel As Short
        Public bIsOverlay As Boolean
    End Structure

    Private Structure UDTChartsAdded
        Public bAllocated As Boolean
        Public bCollateral As Boolean
        Public bOverlay As Boolean
    End Structure

    ''' <summary>
    ''' Keys of the market-risk symbols drawn on one panel; "-1" marks a file date that had no
    ''' matching chart record.
    ''' </summary>
    Private Structure UDTSymbolKeys
        Public sKeys() As String
    End Structure

    ''' <summary>
    ''' One index close matched to a chart date, built by AddOveraly and passed to CalcIndexValues.
    ''' </summary>
    Private Structure IndexData
        Public CloseDate As Date
        Public ClosePrice As Double
    End Structure
    Private iPanel As Short
    Private bEMAAdded As Boolean
    Private sAllocatedSeriesName As String
	Const bOnLoad As Boolean = True
	Private dLastDate As Date
	Private dFirstDate As Date
	Private lPlotPoints As Integer
	Private sIndex As String
	Private iPreviousPanel As Short
	Private iChartCount As Short
	Private iCurrentPanel As Short
	Private fMaxDDAmount As Double
	Private dMaxDDDateAmount As Date
	Private fMaxDDPerc As Double
	Private dMaxDDDatePerc As Date
	Private iChartsOnPanel As Short
	Private sSelectedStock As String
	Private bChartExists As Boolean
	Private sIndices As String
	''' <summary>
	''' Indexed by panel number; Load creates 11 slots, so panels 0 to 10 can hold market-risk
	''' symbols.
	''' </summary>
	Private tKeys() As UDTSymbolKeys
	''' <summary>
	''' Filled from index 1 by mRemoveChart and by enumeration modes 6 and 11; slot 0 is never used.
	''' </summary>
	Private sSeriesToRemove() As String
	Private tChartsAdded As UDTChartsAdded
	''' <summary>
	''' Full key of the series last selected or left-clicked; overlay, moving average and remove
	''' actions refuse to run while it is empty.
	''' </summary>
	Private sSelectedSeries As String
	''' <summary>
	''' iChartID, iChartLevel, iNewChartKey and sStartKey together build the key of a new overlay or
	''' EMA: sStartKey is the parent's prefix through its last colon, and iNewChartKey is the next
	''' free number under that parent.
	''' </summary>
	Private iChartID As Short
	Private iChartLevel As Short
	Private iNewChartKey As Short
	Private sStartKey As String
	Private lTotalCharts As Integer
	Private bIsPrimary As Boolean
	Private bFirstSeries As Boolean
	''' <summary>
	''' Every series seen by EnumSeries is appended here from index 1, whatever iEnumType is;
	''' SaveChartLayout resets it before enumerating.
	''' </summary>
	Private tCurrentCharts() As UDTCharts
	''' <summary>
	''' Layout that Plot_Graph builds, read from index 1; slot 0 is the placeholder made in the
	''' constructor.
	''' </summary>
	Private tDefaultCharts() As UDTCharts
	Private m_PopupMenuClosed As Boolean = False
	''' <summary>
	''' Wrapper passed to the theme and panel-height helpers; Plot_Graph points it at StockChartX1.
	''' </summary>
	Private objSCX As New clsStockChartX

    ''' <summary>
    ''' tDefaultCharts needs slot 0 before LoadChartLayout or AddDefaultCharts can grow it with
    ''' ReDim Preserve. A saved layout file for this portfolio takes precedence over the built-in
    ''' defaults.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ReDim tDefaultCharts(0)
        If FileExists(g_sDBLocation & "\Charts\" & tPortSettings.PortfolioName & "_layout.scx") Then
            LoadChartLayout()
        Else
            AddDefaultCharts()
        End If
    End Sub

	''' <summary>
	''' Returns the text after the last colon, e.g. "1:0:XAO.close" gives "XAO.close"; a name with
	''' no colon comes back whole.
	''' </summary>
	Public Function GetSeriesNameOnly(ByRef sSeriesName As String) As String
		Dim tName() As String
		tName = Split(sSeriesName, ":")
		GetSeriesNameOnly = tName(UBound(tName))
	End Function
	''' <summary>
	''' Each tKeys slot gets one element so MarketRiskSymbolsExsist sees UBound 0 (no symbols) on
	''' every panel. tCurrentCharts gets slot 0 so EnumSeries can grow it. Plot_Graph runs last,
	''' after the toolbar exists.
	''' </summary>
	Private Sub frmCharts_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Integer

		tChartsAdded.bOverlay = False
        tChartsAdded.bAllocated = True
        tChartsAdded.bCollateral = True
        sSelectedSeries = ""
        ReDim tKeys(10)
        ReDim tCurrentCharts(0)
        For i = 0 To 10
            ReDim tKeys(i).sKeys(0)
		Next i
		CheckForXML()
		AddToolbarItems()


        ' One-shot timer: its Tick handler disables it straight away.
        Timer1.Enabled = True

        Plot_Graph()
    End Sub

    Private Sub frmCharts_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Dim blChanged As Boolean = False
	End Sub

	''' <summary>
	''' Clears the shared adjustment data and the form tag, then disposes the form.
	''' </summary>
	Private Sub frmCharts_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		tAdjust_Renamed = Nothing
		Me.Tag = ""
		Me.Dispose(True)
    End Sub

    Public Sub mmuCloseQuickInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuCloseQuickInfo.Click
        UcQuickView1.Visible = False
        mQuickInfo.Checked = False

    End Sub

    ''' <summary>
    ''' Two entry paths. With OnLoad False the user picks an index in frmInsertChart (mode 3), and a
    ''' chart must already be selected as parent. With OnLoad True a saved overlay key is rebuilt.
    ''' Both paths fetch the index closes from the portfolio start date and rebase them with
    ''' CalcIndexValues. The line is drawn on iCurrentPanel, under the sStartKey left by the latest
    ''' GetChartLevel or GetSeriesDetails call.
    ''' </summary>
    Public Sub AddOveraly(ByRef OnLoad As Boolean, Optional ByRef sSeries As String = "")
        Dim iDone As Boolean
        Dim lPos As Integer
        Dim sIndexSeries As String
        Dim tSeries() As String
        Dim lIndexID As Integer
        Dim tAssetInfo As pdu.dataapi.AssetInfo
        Dim dPortfolioDate As Date
        Dim lIssueCount As Integer
        Dim tData As List(Of pdu.dataapi.RecOHLC)
        Dim tCloseData As New ArrayList
        Dim tIndexData As IndexData
        Dim lDataCount As Integer
        Dim tChartData As ArrayList
        Dim lCount As Integer

        Try
            If OnLoad = False Then
                If sSelectedSeries = "" Then
                    MsgBox("Please select a chart before overlaying an indice", MsgBoxStyle.Information)
                    Exit Sub
                End If

                frmInsertChart.PreOpen(iDone, sIndex, 3, lIndexID)
                If iDone = True Then Exit Sub
            Else
                tSeries = Split(sSeries, ":")
                ' Drops the 6-character ".close" from the last key part, so "1:0:XAO.close" gives
                ' sIndex "XAO".
                sIndex = Microsoft.VisualBasic.Left(tSeries(UBound(tSeries)), Len(tSeries(UBound(tSeries))) - 6)
                lIndexID = GetAssetID(sIndex)
            End If

            ' tAssetInfo starts as a new object, so the Nothing test below only catches
            ' GetAssetInfo returning Nothing.
            tAssetInfo = New pdu.dataapi.AssetInfo
            dPortfolioDate = GetPortfolioStartDate

            For lCount = 0 To g_IndicesList.Count - 1
                If g_IndicesList.Item(lCount).AssetID = lIndexID Then
                    tAssetInfo = ngDB.GetAssetInfo(lIndexID, g_IndicesList.Item(lCount).DB)
                    Exit For
                End If
            Next

            If tAssetInfo Is Nothing Then Exit Sub

            tData = ngDB.GetData(tAssetInfo.AssetID, tAssetInfo.DB)
            If tData.Count = 0 Then Exit Sub

            ' The index must have data on or before the portfolio start date, or there would be no
            ' opening price to rebase from.
            If tData(0).Date > dPortfolioDate Then
                MsgBox("Can not overlay the '" & tAssetInfo.Name & "' chart as the portfolio start date is before the first day of data for the '" & tAssetInfo.Name & "'.", MsgBoxStyle.Information)
                Exit Sub
            End If

            tCloseData = New ArrayList
            tData = ngDB.GetData(tAssetInfo.AssetID, dPortfolioDate, g_dPricesDate, tAssetInfo.DB)
            lDataCount = 0

            ' Aligns index closes to chart dates. The pointer moves only on an exact date match
            ' and is clamped at the last record; on a miss, the close at the pointer is used. E.g.
            ' chart Mon, Tue, Wed against index Mon, Wed: Mon matches, Tue gets Wed's close, Wed
            ' matches.
            For lCount = 0 To UBound(tCharts)
                If tCharts(lCount).dDate = tData.Item(lDataCount).Date Then
                    tIndexData.ClosePrice = tData.Item(lDataCount).Close
                    lDataCount += 1
                    If lDataCount > tData.Count - 1 Then lDataCount = tData.Count - 1
                Else
                    tIndexData.ClosePrice = tData.Item(lDataCount).Close
                End If
                tIndexData.CloseDate = tCharts(lCount).dDate
                tCloseData.Add(tIndexData)
            Next

            ' Mode 10 sets iNewChartKey one past the highest child number already used under the
            ' parent, so the overlay key is not taken.
            iEnumType = 10
            StockChartX1.EnumSeries()

            StockChartX1.AddSeries(sStartKey & iNewChartKey & ":" & sIndex & ".close", STOCKCHARTXLib.SeriesType.stLineChart, iCurrentPanel)
            StockChartX1.set_SeriesColor(sStartKey & iNewChartKey & ":" & sIndex & ".close", tThemes.OverlayColor)

            tChartData = New ArrayList
            ' The result holds one leading value and then one value per price, so chart row lCount
            ' reads item lCount + 1.
            tChartData = CalcIndexValues(tCloseData)

            For lCount = 0 To UBound(tCharts)
                ' Saturday (7) and Sunday (1) rows are skipped here, as in every plot loop, but
                ' they still took part in the alignment above.
                If Weekday(tCharts(lCount).dDate, FirstDayOfWeek.Sunday) <> 7 And Weekday(tCharts(lCount).dDate, FirstDayOfWeek.Sunday) <> 1 Then StockChartX1.AppendValue(sStartKey & iNewChartKey & ":" & sIndex & ".close", GetJDate(tCharts(lCount).dDate, StockChartX1), tChartData(lCount + 1))
            Next
            StockChartX1.Update()


        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure mmuOverlay_Click of Form frmCharts" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Uses sSeriesName from the last right-click. Apart from a series named exactly "EMA",
    ''' ".close" is stripped so the name can be compared with the portfolio key, which may not be
    ''' removed from panel 0.
    ''' </summary>
    Public Sub mnuDeleteSeries_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim sSeries As String

        If sSeriesName = "EMA" Then
            sSeries = sSeriesName
        Else
            sSeries = Microsoft.VisualBasic.Left(sSeriesName, Len(sSeriesName) - 6)
        End If

        If StockChartX1.CurrentPanel = 0 And sSeries = "1:" & tPortSettings.PortfolioName Then
            MsgBox("You can not remove the " & tPortSettings.PortfolioName & " chart", MsgBoxStyle.Critical)
            Exit Sub
        End If

        StockChartX1.RemoveSeries(sSeriesName)
        StockChartX1.Update()

    End Sub

    Private Sub StockChartX1_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockChartX1.ClickEvent

    End Sub

    ''' <summary>
    ''' Raised once for each series while EnumSeries runs. It always records the series in
    ''' tCurrentCharts, then iEnumType picks the job. Results go into form fields that the caller
    ''' reads after EnumSeries returns. An error shows a message box for that series and enumeration
    ''' goes on.
    ''' </summary>
    Private Sub StockChartX1_EnumSeriesEvent(ByVal eventSender As Object, ByVal eventArgs As AxSTOCKCHARTXLib._DStockChartXEvents_EnumSeriesEvent) Handles StockChartX1.EnumSeriesEvent
        'Add series

        Dim tName() As String
        Dim lID As Integer

        Try
            ReDim Preserve tCurrentCharts(UBound(tCurrentCharts) + 1)
            tCurrentCharts(UBound(tCurrentCharts)).sSeriesName = eventArgs.name
            tCurrentCharts(UBound(tCurrentCharts)).iPanel = eventArgs.panel

            Select Case iEnumType
                Case 1
                    UpdateChartThemes(objSCX.StockChartX, iPreviousPanel, eventArgs.panel, eventArgs.name, sIndices, iChartCount)

                ' Both modes look only at iCurrentPanel. Mode 2 keeps the first non-EMA series as
                ' sSeriesName, and callers must set bFirstSeries True first. Mode 6 queues series
                ' for removal; on panel 0 only the one equal to sSeriesName is queued, because the
                ' portfolio series shares that panel.
                Case 2, 6
                    If eventArgs.panel = iCurrentPanel Then
                        If iEnumType = 2 Then
                            If Microsoft.VisualBasic.Left(eventArgs.name, 3) <> "EMA" And bFirstSeries = True Then
                                bFirstSeries = False
                                sSeriesName = eventArgs.name
                                iChartsOnPanel += 1
                            End If
                        Else
                            If iCurrentPanel = 0 And eventArgs.name = sSeriesName Or iCurrentPanel <> 0 Then
                                ReDim Preserve sSeriesToRemove(UBound(sSeriesToRemove) + 1)
                                sSeriesToRemove(UBound(sSeriesToRemove)) = eventArgs.name
                            End If
                        End If
                    End If

                ' mInsertChart clears bChartExists, enumerates, and refuses the insert if this
                ' sets it.
                Case 3
                    If eventArgs.name = sSelectedStock Then
                        bChartExists = True
                        Exit Sub
                    End If
                ' Counts series with X and keeps the name at position iCurrentSeries, with
                ' ".close" stripped unless it is an EMA.
                Case 4
                    If iCurrentSeries = X Then
                        If InStr(1, eventArgs.name, "EMA") <> 0 Then
                            sSeriesName = eventArgs.name
                        Else
                            sSeriesName = Microsoft.VisualBasic.Left(eventArgs.name, Len(eventArgs.name) - 6)
                        End If
                    End If
                    X += 1
                ' Sets bEMAAdded when the current panel already holds a series whose name starts
                ' with "EMA".
                Case 5
                    If eventArgs.panel = iCurrentPanel And Microsoft.VisualBasic.Left(eventArgs.name, 3) = "EMA" Then
                        bEMAAdded = True
                    End If
                ' Example: parent "1:Portfolio.close" gives iChartID 1 and iChartLevel 2. Existing
                ' "1:0:XAO.close" splits into three parts (UBound 2) with part 1 equal to 0, so
                ' iNewChartKey becomes 1 and the next child is "1:1:...".
                Case 10

                    tName = Split(eventArgs.name, ":")
                    lID = CInt(Microsoft.VisualBasic.Left(eventArgs.name, InStr(1, eventArgs.name, ":") - 1))
                    If UBound(tName) = iChartLevel And lID = iChartID Then
                        If CDbl(tName(iChartLevel - 1)) >= iNewChartKey Then
                            iNewChartKey = CDbl(tName(iChartLevel - 1)) + 1
                        End If
                    End If
                ' Queues every series whose first key part equals iChartID, meaning a primary
                ' chart together with all its overlays and EMAs.
                Case 11
                    tName = Split(eventArgs.name, ":")
                    If CInt(tName(0)) = iChartID Then
                        ReDim Preserve sSeriesToRemove(UBound(sSeriesToRemove) + 1)
                        sSeriesToRemove(UBound(sSeriesToRemove)) = eventArgs.name
                    End If
                ' Any other mode only counts the series.
                Case Else
                    iTotalSeries += 1
            End Select
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure 'StockChartX1_EnumSeries of Form frmCharts" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)

        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Market-risk symbols have keys starting with HR or LR; clicking one leaves the selected
    ''' series unchanged.
    ''' </summary>
    Private Sub StockChartX1_ItemLeftClick(ByVal eventSender As System.Object, ByVal eventArgs As AxSTOCKCHARTXLib._DStockChartXEvents_ItemLeftClickEvent) Handles StockChartX1.ItemLeftClick
        If Microsoft.VisualBasic.Left(eventArgs.name, 2) = "HR" Or Microsoft.VisualBasic.Left(eventArgs.name, 2) = "LR" Then Exit Sub


        GetSeriesDetails(eventArgs.name)
    End Sub
    ''' <summary>
    ''' Takes the key without ".close" and appends it when plotting, unlike AddDefaultChartData,
    ''' which matches the full key. Both map the same ids to tCharts fields and must stay in step.
    ''' An unknown name plots nothing, and weekend rows are skipped.
    ''' </summary>
    Public Sub PlotData(ByVal sSeriesName As String)
        Dim lPos As Integer

        For lPos = 0 To UBound(tCharts)
            If Weekday(tCharts(lPos).dDate, FirstDayOfWeek.Sunday) <> 7 And Weekday(tCharts(lPos).dDate, FirstDayOfWeek.Sunday) <> 1 Then
                Select Case sSeriesName
                    Case "7:Portfolio MVR %"
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).fMVR)
                    Case "4:Invested %"
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).fInvested)
                    Case "5:Open Trades"
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).lOpenTrades)
                    Case "6:Open Trade Profit"
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).fOpenPL)
                    Case "8:Open Trade Profit %"
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).fUPAtRisk)
                    Case "3:Allocated", "3:Margin Allocated"
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).fMargin)
                    Case "2:Collateral"
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).fCollateral)
                    Case "1:" & tPortSettings.PortfolioName
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).fPortValue)
                    Case "9:Market Value"
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).fMarketValue)
                    Case "10:Open Trades - Low"

                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).lOpenTrades_Low)
                    Case "11:Open Trades - Med"
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).lOpenTrades_Med)
                    Case "12:Open Trades - High"
                        StockChartX1.AppendValue(sSeriesName & ".close", GetJDate(tCharts(lPos).dDate, StockChartX1), tCharts(lPos).lOpenTrades_High)

                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Keeps the clicked name for the popup menu; mnuDeleteSeries reads it.
    ''' </summary>
    Private Sub StockChartX1_ItemRightClick(ByVal sender As System.Object, ByVal e As AxSTOCKCHARTXLib._DStockChartXEvents_ItemRightClickEvent) Handles StockChartX1.ItemRightClick

        sSeriesName = e.name
        If Microsoft.VisualBasic.Left(e.name, 2) <> "HR" And Microsoft.VisualBasic.Left(e.name, 2) <> "LR" Then
        End If
    End Sub

    ''' <summary>
    ''' While the quick-info box is visible, shows the date, value and change of the series under
    ''' the mouse. Panel 0 always reports the portfolio series; other panels use the first non-EMA
    ''' series found by mode 2. Any exception is swallowed so mouse movement never raises an error
    ''' box.
    ''' </summary>
    Private Sub StockChartX1_MouseMoveEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxSTOCKCHARTXLib._DStockChartXEvents_MouseMoveEvent) Handles StockChartX1.MouseMoveEvent
        Dim value As Double
        Dim dPreviousValue As Double
        Dim sPercentChange As String = ""
        Dim lFormat As Short

        Try
            If UcQuickView1.Visible = True Then
                UcQuickView1.GetFormName(Me)
                iCurrentPanel = StockChartX1.CurrentPanel

                If iCurrentPanel = 0 Then
                    sSeriesName = "1:" & tPortSettings.PortfolioName & ".close"
                Else
                    bFirstSeries = True
                    iEnumType = 2
                    StockChartX1.EnumSeries()
                End If

                ' The caption drops the 6-character ".close" suffix.
                UcQuickView1.SetNameCaption(Microsoft.VisualBasic.Left(sSeriesName, Len(sSeriesName) - 6))
                Dim JDateValue As Double = StockChartX1.GetJDate(sSeriesName, eventArgs.record)
                UcQuickView1.SetDateCaption(StockChartX1.FromJulianDate(JDateValue))
                value = StockChartX1.GetValue(sSeriesName, eventArgs.record)
                UcQuickView1.SetCloseCaption(FormatClose(value, sSeriesName, sPercentChange, lFormat))
                ' Record 1 has no predecessor, so the previous value is set to the current one and
                ' the move shows no change.
                If eventArgs.record = 1 Then
                    dPreviousValue = value
                Else
                    dPreviousValue = StockChartX1.GetValue(sSeriesName, eventArgs.record - 1)
                End If
                UcQuickView1.SetMoveCaption(value, dPreviousValue, sPercentChange, lFormat)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the selection; SelectSeries and ItemLeftClick set it again through GetSeriesDetails.
    ''' </summary>
    Private Sub StockChartX1_OnLButtonUp(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles StockChartX1.OnLButtonUp
        sSelectedSeries = ""
    End Sub

    ''' <summary>
    ''' Runs on right-button down, before the popup menu is used. It records the panel clicked, and
    ''' the symbol toggle's caption and check mark show whether that panel already has market-risk
    ''' symbols.
    ''' </summary>
    Private Sub StockChartX1_OnRButtonUp(ByVal eventSender As Object, ByVal e As System.EventArgs) Handles StockChartX1.OnRButtonDown
        iCurrentPanel = StockChartX1.CurrentPanel
        If MarketRiskSymbolsExsist() = True Then
            mAddMarketRiskSymbols.Text = "&Remove Market Risk Symbols"
            mAddMarketRiskSymbols.Checked = True
        Else
            mAddMarketRiskSymbols.Text = "&Add Market Risk Symbols"
            mAddMarketRiskSymbols.Checked = False
        End If
        m_PopupMenuClosed = False

    End Sub

    Private Sub StockChartX1_SelectSeries(ByVal eventSender As System.Object, ByVal eventArgs As AxSTOCKCHARTXLib._DStockChartXEvents_SelectSeriesEvent) Handles StockChartX1.SelectSeries
        GetSeriesDetails(eventArgs.name)
    End Sub

    ''' <summary>
    ''' Moving a series between panels re-applies the theme so colours follow the new layout.
    ''' </summary>
    Private Sub StockChartX1_SeriesMoved(ByVal eventSender As System.Object, ByVal eventArgs As AxSTOCKCHARTXLib._DStockChartXEvents_SeriesMovedEvent) Handles StockChartX1.SeriesMoved
        UpdateChartTheme(objSCX.StockChartX)
    End Sub

    ''' <summary>
    ''' Fires once after load: it stops itself, removes the stored toolbar registry setting and
    ''' repaints the toolbar.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Timer1.Enabled = False
        DeleteSetting("RalsaVel", "Charts", "Toolbar")
        ToolStrip1.Refresh()
    End Sub
    ''' <summary>
    ''' Tracks the value of the portfolio's invested amount (tInvested) as if it were held in the
    ''' index. Example: 1000 invested at a first close of 10 buys 100 units. If the invested amount
    ''' rises to 1500 on a day closing at 12, 500 / 12 = 41.67 more units are added, and that day's
    ''' value is 141.67 * 12 = 1700.
    ''' </summary>
    Public Function CalcIndexValues(ByVal PriceData As System.Collections.ArrayList) As System.Collections.ArrayList
        ' Calculates the value of 1 unit invested in the specified issue
        ' Done this way so that calculation can cope with pre-portfolio start date buy/sell trades

        Dim fInvestmentValue As Double
        Dim fCurrentValue As Double
        Dim fValue As Double
        Dim fReturnedInvested As Double
        Dim lInvestedPos As Integer
        Dim lCharts As Integer
        Dim tValue As New ArrayList
        Dim dNextInvestedDate As Date
        Dim i As Integer

        Try
            ' The starting amount is the last tInvested entry dated on or before the first price
            ' date. The loop leaves lInvestedPos on the first later entry, or one past the end if
            ' none is later.
            fInvestmentValue = tInvested(0).fAmt
            dNextInvestedDate = tInvested(0).dDate
            'find date of next share buy/sell (after portfolio start date)
            For lInvestedPos = 1 To UBound(tInvested)
                dNextInvestedDate = tInvested(lInvestedPos).dDate
                If tInvested(lInvestedPos).dDate > PriceData(0).CloseDate Then Exit For

                fInvestmentValue = tInvested(lInvestedPos).fAmt
            Next

            For lCharts = 1 To UBound(tCharts)
                If tCharts(lCharts).dDate > PriceData(0).CloseDate Then Exit For
            Next

            ' fValue holds units, the invested amount divided by the first close; the first list
            ' entry is the unrebased amount.
            fCurrentValue = fInvestmentValue
            fValue = fCurrentValue / PriceData(0).ClosePrice
            tValue.Add(fCurrentValue)

            For i = 0 To PriceData.Count - 1
                ' When a price date reaches the next change date, only the difference from the
                ' previous invested amount buys or sells units, at that day's close.
                If lInvestedPos <= UBound(tInvested) And PriceData(i).CloseDate >= dNextInvestedDate Then
                    'shares bought or sold 
                    fReturnedInvested = tInvested(lInvestedPos).fAmt - fInvestmentValue
                    fValue += fReturnedInvested / PriceData(i).ClosePrice

                    fInvestmentValue = tInvested(lInvestedPos).fAmt

                    If lInvestedPos < UBound(tInvested) Then
                        lInvestedPos += 1
                        dNextInvestedDate = tInvested(lInvestedPos).dDate
                    Else
                        ' After the last change, the next date is put 10 days past dLastDate so no
                        ' price date triggers another change.
                        dNextInvestedDate = DateAdd(DateInterval.Day, 10, dLastDate)
                    End If
                End If
                tValue.Add(fValue * PriceData(i).ClosePrice)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return tValue
    End Function

    ''' <summary>
    ''' Adds the 14 toolbar buttons in order, so item i - 1 is always the one just added. Image
    ''' indices point into frmSplash.ImageList2, and each Tag string is what ToolStrip1_ItemClicked
    ''' switches on.
    ''' </summary>
    Public Sub AddToolbarItems()
        Dim i As Integer
        Dim sTooltip As String = ""
        Dim stag As String = ""


        ToolStrip1.ImageList = frmSplash.ImageList2

        For i = 1 To 14
            ToolStrip1.Items.Add("")

            Select Case i

                Case 1 'Print Chart
                    ToolStrip1.Items(i - 1).ImageIndex = 1
                    sTooltip = "Print Chart"
                    stag = "print_chart"

                Case 2 'Save Chart
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 11
                    sTooltip = "Save Chart"
                    stag = "save_chart"


                Case 3 'Zoom In
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 2
                    sTooltip = "Zoom In"
                    stag = "zoom_in"

                Case 4 'Zoom Out
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 3
                    sTooltip = "Zoom Out"
                    stag = "zoom_out"


                Case 5 'Zoom Special
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 0
                    sTooltip = "Zoom Special"
                    stag = "zoom_special"


                Case 6 'Zoom Reset
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 4
                    sTooltip = "Zoom Reset"
                    stag = "zoom_reset"

                Case 7 'Cross Hair
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 6
                    sTooltip = "Cross Hair"
                    stag = "cross_hair"

                Case 8 'Quick Info
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 8
                    sTooltip = "Quick Info"
                    stag = "quick_info"


                Case 9 'Statistics
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 7
                    sTooltip = "Statistics"
                    stag = "max_dd"


                Case 10 'Theme Manager
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 10
                    sTooltip = "Theme Manager"
                    stag = "themes"


                Case 11 'Export
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 5
                    sTooltip = "Export Portfolio Values To Excel"
                    stag = "export_excel"
                Case 12 'Save Layout
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 12
                    sTooltip = "Save Chart Layout"
                    stag = "save_layout"

                Case 13 'Reset Layout
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 14
                    sTooltip = "Restore Saved Chart Layout"
                    stag = "restore_layout"

                Case 14 'Delete Layout
                    ToolStrip1.Items.Item(i - 1).ImageIndex = 13
                    sTooltip = "Delete Saved Chart Layout"
                    stag = "delete_layout"

            End Select
            ToolStrip1.Items.Item(i - 1).ToolTipText = sTooltip
            ToolStrip1.Items.Item(i - 1).Tag = stag
        Next i
    End Sub

    ''' <summary>
    ''' Removes each symbol placed on the current panel, skipping "-1" placeholders, then resets the
    ''' panel's key list to one empty slot so MarketRiskSymbolsExsist reports none.
    ''' </summary>
    Public Sub RemoveMarketRiskImages()

        Dim i As Short

        'remove previous symbols
        For i = 0 To UBound(tKeys(iCurrentPanel).sKeys)
            If tKeys(iCurrentPanel).sKeys(i) <> "-1" Then
                StockChartX1.RemoveSymbolObject(tKeys(iCurrentPanel).sKeys(i))
                StockChartX1.Update()
            End If
        Next i
        ReDim tKeys(iCurrentPanel).sKeys(0)
    End Sub
    ''' <summary>
    ''' Reads the panel number after the "-" in each stored key, e.g. "LR&lt;date number&gt;-2"
    ''' gives 2. The panel counts as having symbols only when its list holds more than one entry and
    ''' some key names this panel.
    ''' </summary>
    Public Function MarketRiskSymbolsExsist() As Boolean
        Dim i As Short
        Dim lPanel As Short

        If UBound(tKeys(iCurrentPanel).sKeys) > 0 Then
            For i = 0 To UBound(tKeys(iCurrentPanel).sKeys)
                lPanel = CInt(Mid(tKeys(iCurrentPanel).sKeys(i), InStr(1, tKeys(iCurrentPanel).sKeys(i), "-") + 1, Len(tKeys(iCurrentPanel).sKeys(i)) - InStr(1, tKeys(iCurrentPanel).sKeys(i), "-")))
                If lPanel = iCurrentPanel Then
                    Return True
                End If
            Next i
        End If
        Return False

    End Function
    ''' <summary>
    ''' Counts colons and, as a side effect, sets the form's sStartKey to the text through the last
    ''' colon. Example: "1:Portfolio.close" returns 1 and sets sStartKey to "1:".
    ''' </summary>
    Public Function GetChartLevel(ByRef sSeriesName As String) As Integer
        Dim lCount As Integer
        Dim iChartLevel As Integer

        For lCount = 1 To Len(sSeriesName)
            If Mid(sSeriesName, lCount, 1) = ":" Then
                iChartLevel += 1
                sStartKey = Microsoft.VisualBasic.Left(sSeriesName, lCount)
            End If
        Next
        GetChartLevel = iChartLevel
    End Function

    ''' <summary>
    ''' Prepares the fields used to name a child of this series. For "1:Portfolio.close": iChartID
    ''' 1, iChartLevel 2, iNewChartKey 0 until mode 10 raises it. The key must start with a number
    ''' before a colon, or CInt throws.
    ''' </summary>
    Public Sub GetSeriesDetails(ByRef sSeriesName As String)
        sSelectedSeries = sSeriesName
        iNewChartKey = 0
        iChartID = CInt(Microsoft.VisualBasic.Left(sSeriesName, InStr(1, sSeriesName, ":") - 1))
        iChartLevel = GetChartLevel(sSeriesName) + 1

        iCurrentPanel = StockChartX1.CurrentPanel
    End Sub
	''' <summary>
	''' Rebuilds the whole chart from tDefaultCharts and tCharts. First the portfolio series goes on
	''' a new top panel, then each non-overlay entry is added, then values are appended for every
	''' weekday row. Styling follows, then overlays, and last the title and theme.
	''' </summary>
	Public Sub Plot_Graph()
        Dim lIndexes As Integer
        Dim lCharts As Integer
        Dim lPos As Integer

        Try
            lPlotPoints = 0

            StockChartX1.RemoveAllSeries()
            StockChartX1.Symbol = tPortSettings.PortfolioName

            iPanel = CShort(StockChartX1.AddChartPanel())
            StockChartX1.AddSeries("1:" & tPortSettings.PortfolioName & ".close", STOCKCHARTXLib.SeriesType.stLineChart, iPanel)

            ' lPos is the last panel's index (0 after the first AddChartPanel), so layout entries
            ' for panel 0 share the portfolio's panel.
            lPos = StockChartX1.PanelCount - 1
            lTotalCharts = 1

            For lIndexes = 1 To UBound(tDefaultCharts)

                If tDefaultCharts(lIndexes).bIsOverlay = False Then
                    ' The portfolio series is added above, so entries starting with "1:" are not
                    ' added again.
                    If InStr(1, tDefaultCharts(lIndexes).sSeriesName, "1:") <> 1 Then

                        ' A new panel is added whenever the panel index changes. Entries must
                        ' therefore be grouped by panel, as SaveChartLayout writes them. Example:
                        ' Collateral 0, Allocated 0, Invested 1 gives two panels.
                        If tDefaultCharts(lIndexes).iPanel <> lPos Then
                            lPos = tDefaultCharts(lIndexes).iPanel
                            iPanel = CShort(StockChartX1.AddChartPanel())
                        End If
                        lTotalCharts = lTotalCharts + 1

                        If InStr(1, tDefaultCharts(lIndexes).sSeriesName, "Open Trades") <> 0 Then
                            StockChartX1.AddSeries(tDefaultCharts(lIndexes).sSeriesName, STOCKCHARTXLib.SeriesType.stVolumeChart, iPanel)
                        Else
                            StockChartX1.AddSeries(tDefaultCharts(lIndexes).sSeriesName, STOCKCHARTXLib.SeriesType.stLineChart, iPanel)
                        End If

                    End If
                End If
            Next

            ' Each weekday row appends the portfolio value and each non-overlay default series, so
            ' all series share the same dates.
            For lCharts = 0 To UBound(tCharts)
                If Weekday(tCharts(lCharts).dDate, FirstDayOfWeek.Sunday) <> 7 And Weekday(tCharts(lCharts).dDate, FirstDayOfWeek.Sunday) <> 1 Then
                    StockChartX1.AppendValue("1:" & tPortSettings.PortfolioName & ".close", GetJDate(tCharts(lCharts).dDate, StockChartX1), tCharts(lCharts).fPortValue)
                    For lIndexes = 1 To UBound(tDefaultCharts)
                        If tDefaultCharts(lIndexes).bIsOverlay = False Then
                            AddDefaultChartData(tDefaultCharts(lIndexes).sSeriesName, lCharts)
                        End If
                    Next

                    ' Counts only weekday rows plotted.
                    lPlotPoints = lPlotPoints + 1
                End If

            Next lCharts
            StockChartX1.DisplayTitles = True
            StockChartX1.RightDrawingSpacePixels = 3
            StockChartX1.DisplayTitleBorder = True
            StockChartX1.ScalePrecision = 0
            StockChartX1.Gridcolor = Color.FromArgb(10461087)
            StockChartX1.HorizontalSeparatorColor = Color.White
            StockChartX1.Update()

            ' Overlays come after the data because they align against tCharts. Each is keyed under
            ' "1:" (the sStartKey from GetChartLevel), with iNewChartKey reset so mode 10
            ' recomputes the next free number.
            For lIndexes = 1 To UBound(tDefaultCharts)
                If tDefaultCharts(lIndexes).bIsOverlay = True Then
                    iNewChartKey = 0
                    GetChartLevel("1:" & tPortSettings.PortfolioName & ".close")
                    AddOveraly(True, tDefaultCharts(lIndexes).sSeriesName)
                End If
            Next
            Me.Text = tPortSettings.PortfolioName & " Chart From " & GetPortfolioStartDate() & " to " & g_dPricesDate

            ' The theme and panel-height helpers below act through objSCX, so it must point at
            ' this chart first.
            objSCX.StockChartX = StockChartX1
            GetPanelHeights(objSCX.StockChartX)
            iChartCount = 0

            UpdateChartTheme(objSCX.StockChartX)

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure Plot_Graph of Form frmCharts" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try
    End Sub
	''' <summary>
	''' Built-in layout when no file is saved. Collateral and Allocated (or Margin Allocated for a
	''' leveraged portfolio on a leverage-enabled exchange) share panel 0 with the portfolio.
	''' Invested % goes on panel 1 and Open Trades on panel 2. Only that leveraged case adds MVR %
	''' and Open Trade Profit % on panels 3 and 4.
	''' </summary>
	Public Sub AddDefaultCharts()
		Dim sCollatSeries As String
		Dim bExchangeEnabledForLeverage As Boolean

		bExchangeEnabledForLeverage = ExchangeEnabledForLeverage(tPortSettings.MarketID)


        ReDim Preserve tDefaultCharts(UBound(tDefaultCharts) + 1)
        tDefaultCharts(UBound(tDefaultCharts)).sSeriesName = "2:Collateral.close"
        tDefaultCharts(UBound(tDefaultCharts)).iPanel = 0

        If tPortSettings.Leveraged = True And bExchangeEnabledForLeverage = True Then
            sCollatSeries = "3:Margin Allocated"
        Else
            sCollatSeries = "3:Allocated"
        End If

        ReDim Preserve tDefaultCharts(UBound(tDefaultCharts) + 1)
        tDefaultCharts(UBound(tDefaultCharts)).sSeriesName = sCollatSeries & ".close"
        tDefaultCharts(UBound(tDefaultCharts)).iPanel = 0


        ReDim Preserve tDefaultCharts(UBound(tDefaultCharts) + 1)
        tDefaultCharts(UBound(tDefaultCharts)).sSeriesName = "4:Invested %.close"
        tDefaultCharts(UBound(tDefaultCharts)).iPanel = 1

        ReDim Preserve tDefaultCharts(UBound(tDefaultCharts) + 1)
        tDefaultCharts(UBound(tDefaultCharts)).sSeriesName = "5:Open Trades.close"
        tDefaultCharts(UBound(tDefaultCharts)).iPanel = 2

        If tPortSettings.Leveraged = True And bExchangeEnabledForLeverage = True Then
            ReDim Preserve tDefaultCharts(UBound(tDefaultCharts) + 1)
            tDefaultCharts(UBound(tDefaultCharts)).sSeriesName = "7:Portfolio MVR %.close"
            tDefaultCharts(UBound(tDefaultCharts)).iPanel = 3


            ReDim Preserve tDefaultCharts(UBound(tDefaultCharts) + 1)
            tDefaultCharts(UBound(tDefaultCharts)).sSeriesName = "8:Open Trade Profit %.close"
            tDefaultCharts(UBound(tDefaultCharts)).iPanel = 4

        End If

    End Sub
	''' <summary>
	''' Reads the format SaveChartLayout writes: "[Panel N]" header lines, each followed by full
	''' series keys, one per line. Every key line becomes an entry tagged with the most recent panel
	''' number.
	''' </summary>
	Public Sub LoadChartLayout()
		Dim lPanelStartPos As Integer
		Dim sLine As String
		Dim iPanelNumber As Integer
		Dim lStart As Integer
		Dim lEnd As Integer
		Dim tOverLay() As String

		Dim sLayoutFile As String = g_sDBLocation & "Charts\" & tPortSettings.PortfolioName & "_layout.scx"
		Dim oReader As New StreamReader(sLayoutFile)

		Do While oReader.Peek <> -1
			sLine = oReader.ReadLine()
			If sLine.Contains("[Panel") Then
				lStart = InStr(1, sLine, " ")
				lEnd = InStr(1, sLine, "]")

                ' Takes the text from the space to just before "]": "[Panel 3]" gives " 3", and
                ' CInt makes that 3. The line after a header is read at once, so a header is never
                ' stored as a series.
                iPanelNumber = CInt(Mid(sLine, lStart, lEnd - lStart))
				sLine = oReader.ReadLine()
			End If
            ReDim Preserve tDefaultCharts(UBound(tDefaultCharts) + 1)
            tDefaultCharts(UBound(tDefaultCharts)).sSeriesName = sLine
            tDefaultCharts(UBound(tDefaultCharts)).iPanel = iPanelNumber

            tOverLay = Split(sLine, ":")
            ' A key with two colons, such as "1:0:XAO.close", is an overlay; Plot_Graph adds it
            ' through AddOveraly instead of as a panel series.
            If UBound(tOverLay) = 2 Then tDefaultCharts(UBound(tDefaultCharts)).bIsOverlay = True

		Loop
		oReader.Close()
	End Sub
	''' <summary>
	''' Appends row lRow of tCharts to a default series, matched by its full key including ".close".
	''' A key with no case here, such as the portfolio "1:" key, appends nothing.
	''' </summary>
	Public Sub AddDefaultChartData(ByVal sSeriesName As String, ByRef lRow As Integer)

		Select Case sSeriesName
			Case "7:Portfolio MVR %.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).fMVR)
			Case "4:Invested %.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).fInvested)
			Case "5:Open Trades.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).lOpenTrades)
			Case "6:Open Trade Profit.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).fOpenPL)
			Case "8:Open Trade Profit %.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).fUPAtRisk)
			Case "3:Allocated.close", "3:Margin Allocated.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).fMargin)
			Case "2:Collateral.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).fCollateral)
			Case "9:Market Value.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).fMarketValue)
			Case "10:Open Trades - Low.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).lOpenTrades_Low)
			Case "11:Open Trades - Med.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).lOpenTrades_Med)
			Case "12:Open Trades - High.close"
				StockChartX1.AppendValue(sSeriesName, GetJDate(tCharts(lRow).dDate, StockChartX1), tCharts(lRow).lOpenTrades_High)

		End Select
	End Sub
	''' <summary>
	''' Writes the current chart as a layout file in the format LoadChartLayout reads. It starts
	''' with "[Panel 0]" and adds a header each time the panel changes.
	''' </summary>
	Public Sub SaveChartLayout()
		Dim lCount As Short
		Dim lPanelNumber As Short
        Dim oWriter As StreamWriter

        Try
			' Emptying tCurrentCharts first matters because the enumeration handler appends every
			' series to it, whatever iEnumType was left at.
			ReDim tCurrentCharts(0)
			StockChartX1.EnumSeries()

            If Not Directory.Exists(g_sDBLocation & "\Charts\") Then Directory.CreateDirectory(g_sDBLocation & "\Charts\")

            oWriter = New StreamWriter(g_sDBLocation & "\Charts\" & tPortSettings.PortfolioName & "_layout.scx")
            lPanelNumber = 0
            oWriter.WriteLine("[Panel 0]")

            For lCount = 1 To UBound(tCurrentCharts)

                ' A header is written only when the panel differs from the previous entry's, so
                ' this relies on the enumeration listing series grouped by panel.
                If lPanelNumber <> tCurrentCharts(lCount).iPanel Then
                    lPanelNumber = tCurrentCharts(lCount).iPanel
                    oWriter.WriteLine("[Panel " & tCurrentCharts(lCount).iPanel & "]")
                End If
                oWriter.WriteLine(tCurrentCharts(lCount).sSeriesName)

            Next lCount
            oWriter.Close()
            MsgBox("Chart layout successfully saved", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure SaveChartLayout of Form frmCharts" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)

        End Try

    End Sub
    ''' <summary>
    ''' Keypad + and - zoom by 5, Delete removes the selected chart, and End and Home jump to the
    ''' last and first records.
    ''' </summary>
    Private Sub frmCharts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Add Then
            StockChartX1.ZoomIn(5)
        ElseIf e.KeyCode = Keys.Subtract Then
            StockChartX1.ZoomOut(5)

        ElseIf e.KeyCode = Keys.Delete Then
            mRemoveChart_Click(mRemoveChart, New System.EventArgs())

        ElseIf e.KeyCode = Keys.End Then
            StockChartX1.LastVisibleRecord = StockChartX1.RecordCount
        ElseIf e.KeyCode = Keys.Home Then
            StockChartX1.FirstVisibleRecord = 1
        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the Tag strings set in AddToolbarItems; most buttons reuse the matching menu
    ''' handlers.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Tag
            Case "zoom_in"
                StockChartX1.ZoomIn(5)
            Case "zoom_out"
                StockChartX1.ZoomOut(5)
            Case "zoom_special"
                StockChartX1.ZoomUserDefined()
            Case "zoom_reset"
                StockChartX1.ResetZoom()
            Case "cross_hair"
                mCrossHair_Click(mCrossHair, New System.EventArgs())
            Case "quick_info"
                mQuickInfo_Click(mQuickInfo, New System.EventArgs())
            Case "export_excel"
                mExportValues_Click(mExportValues, New System.EventArgs())
            Case "create_mmd"

            Case "max_dd"
                mStatistics_Click(mStatistics, New System.EventArgs())
            Case "themes"
                mThemeManager_Click(mThemeManager, New System.EventArgs())
            Case "print_chart"
                StockChartX1.PrintChart()
            Case "save_chart"
                SaveChart(StockChartX1, "")

            Case "save_layout"
                SaveChartLayout()
            Case "delete_layout"
                ' Deleting the file only affects the next time the form opens. restore_layout
                ' re-plots from the tDefaultCharts loaded at construction and does not reread the
                ' file.
                If FileExists(g_sDBLocation & "\Charts\" & tPortSettings.PortfolioName & "_layout.scx") Then File.Delete(g_sDBLocation & "\Charts\" & tPortSettings.PortfolioName & "_layout.scx")
            Case "restore_layout"
                Plot_Graph()
        End Select
    End Sub

    ''' <summary>
    ''' Adds a chosen primary series on its own new panel. Display names from the picker are mapped
    ''' to the series names PlotData knows, the id is prefixed, and the series is refused if that
    ''' key already exists.
    ''' </summary>
    Private Sub mInsertChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mInsertChart.Click
        Dim iDone As Boolean
        Dim sIndex As String = ""
        Dim lIndexID As Integer

        frmInsertChart.PreOpen(iDone, sIndex, 1, lIndexID)
        If iDone = True Then Exit Sub
        If sIndex = "Portfolio Value" Then
            sIndex = tPortSettings.PortfolioName
        ElseIf sIndex = "UP At Risk %" Then
            sIndex = "Unrealised Profit at Risk %"
        End If

        ' E.g. id 4 and "Invested %" give "4:Invested %", which PlotData matches; ".close" is
        ' appended for the chart key.
        sIndex = lIndexID & ":" & sIndex
        sSelectedStock = sIndex & ".close"
        bChartExists = False

        iEnumType = 3
        StockChartX1.EnumSeries()
        If bChartExists = True Then
            MsgBox("'" & sIndex & "' chart already exists. Can not add it again.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Every inserted chart gets a new panel. Names containing "Open Trades" are drawn as
        ' volume bars, as in Plot_Graph.
        iPanel = CShort(StockChartX1.AddChartPanel())

        If InStr(1, sIndex, "Open Trades") <> 0 Then
            StockChartX1.AddSeries(sIndex & ".close", STOCKCHARTXLib.SeriesType.stVolumeChart, iPanel)
        Else
            StockChartX1.AddSeries(sIndex & ".close", STOCKCHARTXLib.SeriesType.stLineChart, iPanel)
        End If

        PlotData(sIndex)

        StockChartX1.Update()

        If sIndex = "Portfolio MVR" Or sIndex = "Invested %" Then
            If StockChartX1.GetMaxValue(sIndex & ".close") <= 100 Then StockChartX1.SetYScale(iPanel, 100, 0)
        End If

        StockChartX1.Update()
        UpdateChartTheme(objSCX.StockChartX)
        GetPanelHeights(objSCX.StockChartX)
        lTotalCharts = lTotalCharts + 1

        ResetMenu()

    End Sub

    ''' <summary>
    ''' Adds an index overlay under the selected series (OnLoad False path) and resets the popup
    ''' state.
    ''' </summary>
    Private Sub mOverlayIndices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mOverlayIndices.Click
        AddOveraly(False)
        ResetMenu()
    End Sub

    ''' <summary>
    ''' A primary key has one colon (UBound 1). Removing it also removes every overlay and EMA
    ''' sharing its id, and the count in lTotalCharts keeps at least one primary. Removing an
    ''' overlay or EMA removes only that series.
    ''' </summary>
    Private Sub mRemoveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mRemoveChart.Click
        Dim tSeries() As String
        Dim lCount As Short

        If Trim(sSelectedSeries) = "" Then
            MsgBox("Please select a chart to remove", MsgBoxStyle.Information)
            Exit Sub
        End If

        tSeries = Split(sSelectedSeries, ":")
        ReDim sSeriesToRemove(1)
        sSeriesToRemove(1) = sSelectedSeries

        ' "4:Invested %.close" splits into two parts and is primary; "1:0:XAO.close" splits into
        ' three and is a child.
        If UBound(tSeries) = 1 Then
            bIsPrimary = True

            If lTotalCharts <= 1 Then
                MsgBox("Selected chart can not be removed as at least 1 chart must be visible.", MsgBoxStyle.Information)
                Exit Sub
            End If
            lTotalCharts -= 1

            iEnumType = 11
            StockChartX1.EnumSeries()
        Else
            bIsPrimary = False
        End If

        For lCount = 1 To UBound(sSeriesToRemove)
            StockChartX1.RemoveSeries(sSeriesToRemove(lCount))
        Next

        StockChartX1.Update()

        GetPanelHeights(StockChartX1)
        ResetMenu()
    End Sub

    ''' <summary>
    ''' Adds an exponential moving average of the selected series on the current panel, keyed under
    ''' that series like an overlay. The period comes from an input box with a default of 5;
    ''' non-numeric or blank input cancels.
    ''' </summary>
    Private Sub mInsertMovingAverage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mInsertMovingAverage.Click
        Dim sValue As String
        Dim EMAvalue As Short

        If sSelectedSeries = "" Then
            MsgBox("Please select a chart before inserting a moving average", MsgBoxStyle.Information)
            Exit Sub
        End If

        Try
            iCurrentPanel = StockChartX1.CurrentPanel
            bEMAAdded = False

            iEnumType = 2
            StockChartX1.EnumSeries()


            iEnumType = 5
            StockChartX1.EnumSeries() 'check to see if an EMA series has been added to the current panel


            sValue = InputBox("Please enter an EMA value", "EMA Value", 5)

            If IsNumeric(sValue) And Trim(sValue) <> "" Then
                EMAvalue = CInt(sValue)
            Else
                Exit Sub
            End If

            iEnumType = 10
            StockChartX1.EnumSeries()

            ' Example key "1:0: EMA5". Indicator property 1 names the source series and property 2
            ' sets the period.
            StockChartX1.AddIndicatorSeries(STOCKCHARTXLib.Indicator.indExponentialMovingAverage, sStartKey & iNewChartKey & ": EMA" & EMAvalue, iCurrentPanel, False)
            StockChartX1.set_IndPropStr(sStartKey & iNewChartKey & ": EMA" & EMAvalue, 1, sSelectedSeries)
            StockChartX1.set_IndPropInt(sStartKey & iNewChartKey & ": EMA" & EMAvalue, 2, EMAvalue)
            sSelectedSeries = ""


            StockChartX1.Update()

            UpdateChartTheme(StockChartX1)
            ResetMenu()

        Catch ex As Exception
            ' A duplicate key raises "Key not unique" and the user is told. Error 5208 is treated
            ' as too few records for the period, so the half-added indicator series is removed
            ' first.
            If ex.Message = "Key not unique" Then
                MsgBox("A EMA" & EMAvalue & " already exists on this chart", MsgBoxStyle.Information)
            End If


            If Err.Number = 5208 Then

                StockChartX1.RemoveSeries(sStartKey & iNewChartKey & ": EMA" & EMAvalue)
                StockChartX1.Update()

                MsgBox("There are not enough plot points to add a " & EMAvalue & " day moving average", MsgBoxStyle.Information)
            End If
            ResetMenu()
        End Try

    End Sub

    ''' <summary>
    ''' Toggles market-risk markers on the panel captured at right-button down. Adding reads the
    ''' market-risk file, with lines of the form date,flag. Flag 0 draws a buy-style "Low Market
    ''' Risk" symbol and any other value a sell-style "High Market Risk" symbol. Each symbol sits at
    ''' the value of the panel's first non-EMA series on that date.
    ''' </summary>
    Private Sub mAddMarketRiskSymbols_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mAddMarketRiskSymbols.Click
        Dim DirectoryName As String
        Dim tData() As String
        Dim i As Short
        Dim lDateNum As Integer
        Dim sKey As String
        Dim sContents() As String = Nothing


        If mAddMarketRiskSymbols.Checked = True Then
            RemoveMarketRiskImages()

            mAddMarketRiskSymbols.Checked = False
            mAddMarketRiskSymbols.Text = "&Add Market Risk Symbols"
        Else
            If FileExists(g_sDBLocation & g_sMRFile) = False Then
                MsgBox("Can not locate the " & tPortSettings.Exchange & " Market Risk file", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim oReader As New StreamReader(g_sDBLocation & g_sMRFile)

            ' Lines split on line feed; carriage returns are removed per line below, so either
            ' line ending works.
            sContents = Split(oReader.ReadToEnd(), vbLf)
            oReader.Close()

            bFirstSeries = True
            iEnumType = 2
            StockChartX1.EnumSeries()

            ' The last split element is skipped and gets no slot; with a trailing line feed it is
            ' the empty text after it.
            ReDim tKeys(iCurrentPanel).sKeys(UBound(sContents) - 1)

            For i = 0 To UBound(sContents) - 1
                tData = Split(Replace(sContents(i), vbCr, ""), ",")

                ' A date with no chart record returns 0 or less and is stored as "-1", so
                ' RemoveMarketRiskImages skips it.
                lDateNum = StockChartX1.GetRecordByJDate(GetJDate(CDate(tData(0)), StockChartX1))

                If lDateNum > 0 Then
                    If CInt(tData(1)) = 0 Then
                        ' Keys carry the date and the panel, and MarketRiskSymbolsExsist reads the
                        ' panel back from the part after "-". Symbols are made unselectable so
                        ' clicks fall through to the chart.
                        sKey = "LR" & CLng(CDate(tData(0)).ToOADate) & "-" & iCurrentPanel
                        StockChartX1.AddSymbolObject(iCurrentPanel, StockChartX1.GetValue(sSeriesName, lDateNum), lDateNum, STOCKCHARTXLib.SymbolType.soBuySymbolObject, sKey, "Low Market Risk " & CDate(tData(0)))
                        tKeys(iCurrentPanel).sKeys(i) = sKey
                        StockChartX1.set_ObjectSelectable(STOCKCHARTXLib.ObjectType.otBuySymbolObject, sKey, False)
                    Else

                        sKey = "HR" & CLng(CDate(tData(0)).ToOADate) & "-" & iCurrentPanel
                        StockChartX1.AddSymbolObject(iCurrentPanel, StockChartX1.GetValue(sSeriesName, lDateNum), lDateNum, STOCKCHARTXLib.SymbolType.soSellSymbolObject, sKey, "High Market Risk " & CDate(tData(0)))
                        tKeys(iCurrentPanel).sKeys(i) = sKey
                        StockChartX1.set_ObjectSelectable(STOCKCHARTXLib.ObjectType.otSellSymbolObject, sKey, False)
                    End If
                Else
                    tKeys(iCurrentPanel).sKeys(i) = "-1"
                End If
            Next

            mAddMarketRiskSymbols.Text = "&Remove Market Risk Symbols"
            mAddMarketRiskSymbols.Checked = True
            ResetMenu()
        End If

    End Sub

    Private Sub mCrossHair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCrossHair.Click
        StockChartX1.CrossHairs = True
        ResetMenu()
    End Sub

    Private Sub mQuickInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mQuickInfo.Click
        ' Toggles the quick-info box through the shared helper, which also updates the menu check.
        DisplayQuickInfo(objSCX.StockChartX, UcQuickView1, mQuickInfo)
        ResetMenu()
    End Sub

    Private Sub mExportValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mExportValues.Click
        Dim lSeriesGrp As Integer


        ' Sets the form tag and process type before the progress dialog runs the export with this
        ' chart and the last tCharts index.
        Me.Tag = 2
        m_nProcessType = 99
        Dim frm As New frmProgress(StockChartX1, UBound(tCharts), 1)
        frm.ShowDialog()
        ResetMenu()
    End Sub

    Private Sub mStatistics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mStatistics.Click
        Dim Consol As String = ""

        ' The average daily return and downside deviation lines appear only for a leveraged
        ' portfolio on a leverage-enabled exchange; the drawdown lines always show.
        If ExchangeEnabledForLeverage(tPortSettings.MarketID) = True And tPortSettings.Leveraged Then Consol = "Average Daily Return (ADR) = " & fADR_Average & "%" & vbLf & "Downside Deviation (DSD) = " & fDownsideDeviation & "%"

        MsgBox("Portfolio Statistics:" & vbLf & vbLf & _
               "Maximum DrawDown:" & vbCr & _
                Format(tPortfolioDD.fMaxDDAmount, g_sFormatPrice) & " on " & Format(tPortfolioDD.dMaxDDDateAmount, g_sDateFormat) & vbLf & _
        Format(tPortfolioDD.fMaxDDPerc, "percent") & " on " & Format(tPortfolioDD.dMaxDDDatePerc, g_sDateFormat) & vbLf & vbLf & _
        Consol, MsgBoxStyle.Information)

        m_PopupMenuClosed = True

    End Sub

    Private Sub mThemeManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mThemeManager.Click
        ' Resets the counters that theme updates by enumeration (mode 1) step through, so the
        ' dialog starts from the first panel.
        iPreviousPanel = 0
        iChartCount = 0

        Dim frm As New frmThemes(objSCX.StockChartX)
        frm.ShowDialog()
        ResetMenu()

    End Sub

    Private Sub mLogMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mLogMode.Click

        ' Toggles between semi-log and linear scale, with the menu check tracking the mode.
        If Not mLogMode.Checked Then
            mLogMode.Checked = True
            StockChartX1.ScaleType = STOCKCHARTXLib.ScaleType.stSemiLogScale
        Else
            mLogMode.Checked = False
            StockChartX1.ScaleType = STOCKCHARTXLib.ScaleType.stLinearScale
        End If

        ResetMenu()
    End Sub
    ''' <summary>
    ''' Marks the popup menu closed and clears sSeriesName, so a handler that uses sSeriesName must
    ''' read it before calling this.
    ''' </summary>
    Private Sub ResetMenu()
        m_PopupMenuClosed = True
        sSeriesName = ""
    End Sub
    ''' <summary>
    ''' Adds, once, a panel whose series starts at 1 on the first row and adds each weekday's
    ''' percentage change in portfolio value.
    ''' </summary>
    Private Sub PlotGALDEVIOIndexToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PlotGALDEVIOIndexToolStripMenuItem.Click
        Dim lCount As Integer
        Dim dPrevValue As Double
        Dim dGALDEVIOIndex As Double = 1

        ' Added only once; if a panel already holds "GALDEVIO Index", nothing happens.
        If StockChartX1.GetPanelBySeriesName("GALDEVIO Index") = -1 Then

            Dim iGALDEVIO As Integer

            iGALDEVIO = StockChartX1.AddChartPanel()
            StockChartX1.AddSeries("GALDEVIO Index", STOCKCHARTXLib.SeriesType.stLineChart, iGALDEVIO)

            StockChartX1.AppendValue("GALDEVIO Index", GetJDate(tCharts(0).dDate, StockChartX1), dGALDEVIOIndex)

            dPrevValue = tCharts(0).fPortValue

            For lCount = 1 To UBound(tCharts)
                If Weekday(tCharts(lCount).dDate, FirstDayOfWeek.Sunday) <> 7 And Weekday(tCharts(lCount).dDate, FirstDayOfWeek.Sunday) <> 1 Then
                    ' Example: a value going from 100 to 102 adds 2, so an index of 1 becomes 3.
                    ' Weekend rows are skipped and do not update dPrevValue, so Monday is compared
                    ' with Friday.
                    dGALDEVIOIndex += ((tCharts(lCount).fPortValue - dPrevValue) / dPrevValue) * 100
                    StockChartX1.AppendValue("GALDEVIO Index", GetJDate(tCharts(lCount).dDate, StockChartX1), dGALDEVIOIndex)
                    dPrevValue = tCharts(lCount).fPortValue
                End If

            Next
            StockChartX1.Update()

        End If
    End Sub

  
End Class
