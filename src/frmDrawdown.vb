''' <summary>
''' Replays a portfolio day by day, from the first adjustment date up to g_dPricesDate, on a
''' BackgroundWorker and records its deepest drawdown overall and within the latest stretch of open
''' trades. Load fills the pyramid, sell and hedge lists, sizes the progress bar and starts the
''' worker. Each day's value is the cash to date (adjustments, buys, pyramids, sells, hedge entries
''' and exits) plus priced open non-hedge trades, minus priced open hedge trades. The open-trade
''' list grows and shrinks only through the AddTodays methods, so days must be processed in date
''' order. DDInfo is filled by the worker and read by RunWorkerCompleted to set the labels.
''' </summary>
Public Class frmDrawdown

#Region " Variables and Constants "

  ''' <summary>
  ''' Supplied by the constructor; Load reads its first entry as the start date, so it must not be
  ''' empty.
  ''' </summary>
  Private ListAdjustments As New List(Of DDAdjustments)
  Private ListBuys As New List(Of DDBuys)
  ''' <summary>
  ''' Empty until Load replaces it with what clsDrawdown returns.
  ''' </summary>
  Private ListPyramids As New List(Of DDPyramids)
  Private ListSells As New List(Of DDSells)
  ''' <summary>
  ''' Running drawdown state, updated once per replayed day by CalculateDrawDown and shown when the
  ''' worker completes.
  ''' </summary>
  Private DDInfo As New DrawDownInformation

#End Region

#Region " Windows Form Designer generated code "

  Public Sub New(ByVal _listAdjustments As List(Of DDAdjustments), ByVal _listBuys As List(Of DDBuys))

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    ListAdjustments = _listAdjustments
    ListBuys = _listBuys
  End Sub

#End Region

#Region " Drawdown Calculations "

  ''' <summary>
  ''' Cumulative, not daily: every adjustment of a listed type dated on or before CurrentDate is
  ''' summed again each day. For example, an Inject of 10000 and a Dividend of 50, both on earlier
  ''' days, give 10050 for the add list.
  ''' </summary>
  Private Function GetTotalAdjustments(ByVal AdjustmentTypes() As String, ByVal CurrentDate As Date) As Double
    Dim dblTotalAdjustments As Double

    For Each strAdjustmentType As String In AdjustmentTypes
      dblTotalAdjustments += ListAdjustments.Where(Function(p) p.AdjustmentType = strAdjustmentType And p.AdjustmentDate <= CurrentDate).Select(Function(p) p.Amount).Sum
    Next

    Return dblTotalAdjustments
  End Function

  Private Function GetTotalBuys(ByVal CurrentDate As Date) As Double
    ' Hedge buys are left out here and counted by GetTotalHedgeEntries instead; the cost of each
    ' buy includes its brokerage.
    Dim dblTotalBuys As Double = Me.ListBuys.Where(Function(p) p.BuyDate <= CurrentDate And p.IsHedgeTrade = False).Select(Function(p) p.Quantity * p.Price + p.Brokerage).Sum
    Return dblTotalBuys
  End Function

  Private Sub AddTodaysBuysToOpenTradesList(ByRef ListOpenTrades As List(Of DDOpenTrades), ByVal CurrentDate As Date)
    Dim ListTodaysBuys As New List(Of DDBuys)
    ' Only buys dated exactly on CurrentDate are added, so a day skipped by the loop would never
    ' open its trades.
    ListTodaysBuys = ListBuys.FindAll(Function(buys As DDBuys) buys.BuyDate = CurrentDate)

    For Each TodaysBuy As DDBuys In ListTodaysBuys
      Dim NewOpenTrade As New DDOpenTrades

      NewOpenTrade.AssetID = TodaysBuy.AssetID
      NewOpenTrade.BuyID = TodaysBuy.BuyID
      NewOpenTrade.BuyPrice = TodaysBuy.Price
      NewOpenTrade.DB = TodaysBuy.DB
      NewOpenTrade.Quantity = TodaysBuy.Quantity
      NewOpenTrade.BuyDate = TodaysBuy.BuyDate
      NewOpenTrade.Code = TodaysBuy.Code
      NewOpenTrade.IsHedgeTrade = TodaysBuy.IsHedgeTrade
      NewOpenTrade.MVR = TodaysBuy.MVR

      ListOpenTrades.Add(NewOpenTrade)
    Next
  End Sub

  Private Function GetTotalPyramids(ByVal CurrentDate As Date) As Double
    Dim dblTotalPyramids As Double = Me.ListPyramids.Where(Function(p) p.PyramidDate <= CurrentDate).Select(Function(p) p.Quantity * p.Price + p.Brokerage).Sum
    Return dblTotalPyramids
  End Function

  Private Sub AddTodaysPyramidsToOpenTradesList(ByRef ListOpenTrades As List(Of DDOpenTrades), ByVal CurrentDate As Date)
    Dim ListTodaysPyramids As New List(Of DDPyramids)
    ' Only pyramids dated exactly on CurrentDate are applied, because earlier ones have already
    ' been added to the open trades' quantities.
    ListTodaysPyramids = ListPyramids.FindAll(Function(p As DDPyramids) p.PyramidDate = CurrentDate)

    If ListTodaysPyramids.Count > 0 Then
      ' The FindAll predicate is run for its side effect: for each open trade it adds the quantity
      ' of every pyramid with the same BuyID to that trade's Quantity.
      Dim ListTradesPyramided As List(Of DDOpenTrades) = ListOpenTrades.FindAll(Function(ss As DDOpenTrades)
                                                                                  Dim ListPyramided As List(Of DDPyramids) = ListTodaysPyramids.FindAll(Function(obj As DDPyramids) obj.BuyID = ss.BuyID)
                                                                                  If ListPyramided IsNot Nothing Then
                                                                                    For Each i As DDPyramids In ListPyramided
                                                                                      ss.Quantity = ss.Quantity + i.Quantity
                                                                                    Next
                                                                                    Return True
                                                                                  Else
                                                                                    Return False
                                                                                  End If
                                                                                End Function)
    End If
  End Sub

  Private Function GetTotalSells(ByVal CurrentDate As Date) As Double
    ' Sell proceeds are net of brokerage, and hedge sells are left to GetTotalHedgeExits.
    Dim dblTotalSells As Double = Me.ListSells.Where(Function(p) p.SellDate <= CurrentDate And p.IsHedgeTrade = False).Select(Function(p) p.Quantity * p.Price - p.Brokerage).Sum
    Return dblTotalSells
  End Function

  Private Sub AddTodaysSellsToOpenTradesList(ByRef ListOpenTrades As List(Of DDOpenTrades), ByVal CurrentDate As Date)
    Dim ListTodaysSells As New List(Of DDSells)
    ListTodaysSells = ListSells.FindAll(Function(s As DDSells) s.SellDate = CurrentDate)

    If ListTodaysSells.Count > 0 Then
      ' As with pyramids, the predicate does the work: each sale with a matching BuyID is
      ' subtracted from the open trade's Quantity. A trade that reaches zero or below is dropped
      ' later by RemoveAll in DoWork.
      Dim ListTradesSold As List(Of DDOpenTrades) = ListOpenTrades.FindAll(Function(ss As DDOpenTrades)
                                                                             Dim ListSold As List(Of DDSells) = ListTodaysSells.FindAll(Function(obj As DDSells) obj.BuyID = ss.BuyID)
                                                                             If ListSold IsNot Nothing Then
                                                                               For Each i As DDSells In ListSold
                                                                                 ss.Quantity = ss.Quantity - i.Quantity
                                                                               Next
                                                                               Return True
                                                                             Else
                                                                               Return False
                                                                             End If
                                                                           End Function)
    End If
  End Sub

  Private Function GetTotalHedgeEntries(ByVal CurrentDate As Date) As Double
    ' Hedge entries add cash, including Interest, with no brokerage term. DoWork later subtracts
    ' the market value of the same open hedge positions.
    Dim dblTotalHedgeEntries As Double = Me.ListBuys.Where(Function(p) p.BuyDate <= CurrentDate And p.IsHedgeTrade = True).Select(Function(p) p.Quantity * p.Price + p.Interest).Sum
    Return dblTotalHedgeEntries
  End Function

  Private Function GetTotalHedgeExits(ByVal CurrentDate As Date) As Double
    Dim dblTotalHedgeExits As Double = Me.ListSells.Where(Function(p) p.SellDate <= CurrentDate And p.IsHedgeTrade = True).Select(Function(p) p.Quantity * p.Price).Sum
    Return dblTotalHedgeExits
  End Function

  ''' <summary>
  ''' Called twice per day, once with HedgeTrade False and once with True, so each open trade is
  ''' priced in exactly one of the two calls.
  ''' </summary>
  Private Function GetOpenTradeValues(ByVal ListOpenTrades As List(Of DDOpenTrades), ByVal CurrentDate As Date, ByVal HedgeTrade As Boolean) As Double
    Dim dblOpenTradeValue As Double
    Dim lngAssetID As Integer
    Dim strDB As pdu.dataapi.Database
    Dim ListData As New List(Of pdu.dataapi.RecOHLC)
    Dim dblLastPrice As Double

    For Each ot As DDOpenTrades In ListOpenTrades
      If HedgeTrade = False And ot.IsHedgeTrade = True Then 'Initial calc, not a hedge position
        GoTo SkipTrade
      ElseIf HedgeTrade = True And ot.IsHedgeTrade = False Then 'Hedge position
        GoTo SkipTrade
      End If

      ' Reset per trade so that a price or data list from the previous trade cannot leak into this
      ' one.
      lngAssetID = CInt(ot.AssetID)
      strDB = ot.DB
      dblLastPrice = 0
      ListData = New List(Of pdu.dataapi.RecOHLC)

      If ot.UseAlgorithm = False Then
        'Get close price from Norgate for asset on CurrentDate
        If ngDB.DBAvailable(strDB) Then ListData = ngDB.GetData(lngAssetID, CurrentDate, CurrentDate, strDB)
        ' An empty result, including when the database is unavailable, falls back to the last
        ' price stored on the trade. A zero fallback makes GetClosePriceUsingAlgorithm switch the
        ' trade to the algorithm.
        If ListData.Count > 0 Then
          dblLastPrice = ListData(0).Close
        Else
          dblLastPrice = ot.PreviousClose
        End If
      End If

      ' For algorithm trades dblLastPrice is still 0 here, and the price comes entirely from the
      ' linear formula.
      dblLastPrice = GetClosePriceUsingAlgorithm(CurrentDate, ot, dblLastPrice)

      ' Stored so that the next day can fall back on it when no close is found.
      ot.PreviousClose = dblLastPrice

      dblOpenTradeValue += ot.Quantity * dblLastPrice
SkipTrade:
    Next

    Return dblOpenTradeValue
  End Function

  ''' <summary>
  ''' Once UseAlgorithm is set, the price is BuyPrice plus the multiplier times the days since the
  ''' buy. A zero price, or a split-like jump on the buy date, turns the algorithm on for this and
  ''' later days.
  ''' </summary>
  Private Function GetClosePriceUsingAlgorithm(ByVal CurrentDate As Date, ByRef CurrentTrade As DDOpenTrades, ByVal CurrentPrice As Double) As Double
    Dim dblPrice As Double = CurrentPrice
    Dim lngDaysDiff As Integer

    If CurrentTrade.UseAlgorithm = True Then
      'Determine if the close price should use the parabolic algorithm instead
      lngDaysDiff = DateDiff(DateInterval.Day, CurrentTrade.BuyDate, CurrentDate) 'Get difference in days
      ' Worked example: with BuyPrice 10 and multiplier 0.1, five days after the buy the price is
      ' 10.5.
      dblPrice = CurrentTrade.AlgorithmMultipler * lngDaysDiff + CurrentTrade.BuyPrice
    Else
      Dim blnSplit As Boolean = CheckForShareSplit(CurrentPrice, CurrentTrade, CurrentDate)
      If CurrentPrice = 0 Or blnSplit = True Then
        'Setup parabolic algorithm and return price
        CurrentTrade.UseAlgorithm = True
        dblPrice = CalcaulateAlgorithmMultipler(CurrentTrade, CurrentDate)
      End If
    End If

    Return dblPrice
  End Function

  ''' <summary>
  ''' The multiplier is the daily slope from the buy price to the price of the completed sell with
  ''' the same BuyID. For example, a buy at 10 sold at 12 twenty days later gives 0.1 per day.
  ''' </summary>
  Private Function CalcaulateAlgorithmMultipler(ByRef CurrentTrade As DDOpenTrades, ByVal CurrentDate As Date) As Double
    Dim dblPrice As Double
    Dim lngDaysDiff As Integer
    Dim dblSellPrice As Double
    Dim sellTrade As New DDSells
    Dim intBuyID As Integer = CurrentTrade.BuyID

    sellTrade = ListSells.Find(Function(si As DDSells) si.BuyID = intBuyID And si.TradeComplete)

    If sellTrade IsNot Nothing Then
      dblSellPrice = sellTrade.Price
      lngDaysDiff = DateDiff(DateInterval.Day, CurrentTrade.BuyDate, sellTrade.SellDate)
    End If

    ' The slope divides by this, so it must not be zero.
    If lngDaysDiff = 0 Then lngDaysDiff = 1 'Set to one day because if position sold and bought on same day difference is zero days

    ' This is reached when no completed sell exists (dblSellPrice stays 0). The trade is then
    ' valued at its buy price and returned to market pricing on later days.
    If dblSellPrice = 0 Then
      'Unable to calculate multiplier due to sell price being zero
      dblPrice = CurrentTrade.BuyPrice
      CurrentTrade.UseAlgorithm = False
    Else
      CurrentTrade.AlgorithmMultipler = (dblSellPrice - CurrentTrade.BuyPrice) / lngDaysDiff
      ' The slope comes from the buy-to-sell span, but it is evaluated at the current day's
      ' distance from the buy.
      lngDaysDiff = DateDiff(DateInterval.Day, CurrentTrade.BuyDate, CurrentDate)
      dblPrice = CurrentTrade.AlgorithmMultipler * lngDaysDiff + CurrentTrade.BuyPrice
    End If

    Return dblPrice
  End Function

  Private Function CheckForShareSplit(ByVal CurrentPrice As Double, ByVal OpenTrade As DDOpenTrades, ByVal CurrentDate As Date) As Boolean
    ' Checked only on the buy date: a close more than 25% above or below the buy price counts.
    ' With a buy at 10.00, a close above 12.50 or below 7.50 returns True.
    If (CurrentPrice > OpenTrade.BuyPrice * 1.25) And OpenTrade.BuyDate = CurrentDate Then
      Return True
    ElseIf (CurrentPrice < OpenTrade.BuyPrice * 0.75) And OpenTrade.BuyDate = CurrentDate Then
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Drawdowns are stored as negative fractions, and a lower value is a deeper drawdown. With a
  ''' peak of 100000 and a value of 95000 the result is -0.05, shown as -5.00% by the P2 format.
  ''' </summary>
  Private Sub CalculateDrawDown(ByRef DrawDownInfo As DrawDownInformation, ByVal CurrentDate As Date, ByVal OpenTradeCount As Integer, ByVal PortfolioValue As Double)
    Dim dblDrawdownPct As Double = 0 'Portfolio's drawdown percentage

    If PortfolioValue > DrawDownInfo.PortfolioMaxValue Then
      DrawDownInfo.PortfolioMaxValue = PortfolioValue
    Else
      dblDrawdownPct = (PortfolioValue - DrawDownInfo.PortfolioMaxValue) / DrawDownInfo.PortfolioMaxValue
      If dblDrawdownPct < DrawDownInfo.PortfolioMaxDrawDownValue Then
        DrawDownInfo.PortfolioMaxDrawDownValue = dblDrawdownPct
        DrawDownInfo.PortfolioMaxDrawDownDate = CurrentDate
      End If
    End If

    ' While nothing is open, the end date keeps moving forward to the current day, closing any
    ' period that was running.
    If OpenTradeCount = 0 Then
      DrawDownInfo.PeriodEndDate = CurrentDate
    Else
      ' True only on the first day with open trades after a flat spell. Setting PeriodStartDate
      ' past PeriodEndDate then keeps later days in Case Else until trades close again.
      Select Case CurrentDate > DrawDownInfo.PeriodEndDate And DrawDownInfo.PeriodStartDate <= DrawDownInfo.PeriodEndDate
        Case Is = True
          DrawDownInfo.PeriodStartDate = CurrentDate
          DrawDownInfo.PeriodMaxDrawDownValue = 0
          DrawDownInfo.PeriodMaxDrawDownDate = CurrentDate
          DrawDownInfo.PeriodMaxValue = PortfolioValue
        Case Else
          If PortfolioValue > DrawDownInfo.PeriodMaxValue Then
            DrawDownInfo.PeriodMaxValue = PortfolioValue
          Else
            dblDrawdownPct = (PortfolioValue - DrawDownInfo.PeriodMaxValue) / DrawDownInfo.PeriodMaxValue
            If dblDrawdownPct < DrawDownInfo.PeriodMaxDrawDownValue Then
              DrawDownInfo.PeriodMaxDrawDownValue = dblDrawdownPct
              DrawDownInfo.PeriodMaxDrawDownDate = CurrentDate
            End If
          End If
      End Select
    End If

  End Sub

#End Region

#Region " Drawdown Form "

  Private Sub frmDrawdown_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    ' The worker checks CancellationPending once per replayed day, so it stops at the next day
    ' boundary.
    If bgDrawdown.IsBusy = True Then
      bgDrawdown.CancelAsync()
    End If

    'Dispose of the form
    Dispose(True)
  End Sub

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  Private Sub bgDrawdown_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgDrawdown.RunWorkerCompleted
    Me.pbDrawdown.Visible = False
    ' On error the labels are left unchanged, because DDInfo may be only partly computed.
    If e.Error IsNot Nothing Then
      Me.Cursor = Cursors.Default
      MessageBox.Show("Unable to calculate drawdown: " & e.Error.Message, "Drawdown", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If
    'Portfolio drawdown
    lblPortfolioMaxDDValue.Text = DDInfo.PortfolioMaxDrawDownValue.ToString("P2")
    lblPortfolioMaxDDDate.Text = DDInfo.PortfolioMaxDrawDownDate

    'Current period drawdown
    lblPeriodStartDate.Text = DDInfo.PeriodStartDate
    lblPeriodEndDate.Text = DDInfo.PeriodEndDate
    lblPeriodMaxDDValue.Text = DDInfo.PeriodMaxDrawDownValue.ToString("P2")
    lblPeriodMaxDDDate.Text = DDInfo.PeriodMaxDrawDownDate

    Me.Cursor = Cursors.Default
  End Sub

  Private Sub bgDrawdown_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgDrawdown.ProgressChanged
    ' Clamped because the progress value can exceed the bar's maximum, and assigning a Value above
    ' Maximum throws.
    If e.ProgressPercentage < Me.pbDrawdown.Maximum Then
      Me.pbDrawdown.Value = e.ProgressPercentage
    Else
      Me.pbDrawdown.Value = Me.pbDrawdown.Maximum
    End If
  End Sub

  Private Sub bgDrawdown_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgDrawdown.DoWork
    Try
      Dim dtCurrentDay As Date
      ' These strings must match AdjustmentType exactly; the filter in GetTotalAdjustments
      ' compares them with =.
      Dim strAddAdjustments() As String = {"Inject", "Dividend", "Interest Received"}
      Dim strLessAdjustments() As String = {"Withdraw", "Fees", "Interest Paid"}
      Dim ListOpenTrades As New List(Of DDOpenTrades)
      Dim intProgress As Long

      ' The start date passed by Load, which is the first adjustment's date.
      dtCurrentDay = e.Argument

      Do Until dtCurrentDay > g_dPricesDate
        If bgDrawdown.CancellationPending = True Then
          e.Cancel = True
          Exit Sub
        End If

        'Add all injections, dividends and interest received
        Dim dblPortfolioValue As Double = GetTotalAdjustments(strAddAdjustments, dtCurrentDay)
        'minus all withdrawals, fees and interest paid
        dblPortfolioValue -= GetTotalAdjustments(strLessAdjustments, dtCurrentDay)
        'minus all buys
        dblPortfolioValue -= GetTotalBuys(dtCurrentDay)
        'Add any buys to the open trade list if bought today
        AddTodaysBuysToOpenTradesList(ListOpenTrades, dtCurrentDay)
        'minus added pyramids
        dblPortfolioValue -= GetTotalPyramids(dtCurrentDay)
        'Add any pyramids to the open trade list if pyramided today
        AddTodaysPyramidsToOpenTradesList(ListOpenTrades, dtCurrentDay)
        'add sells to portfolio
        dblPortfolioValue += GetTotalSells(dtCurrentDay)
        'Add any sells to the open trade list if sold today
        AddTodaysSellsToOpenTradesList(ListOpenTrades, dtCurrentDay)
        'add any hedge entries to the portfolio
        dblPortfolioValue += GetTotalHedgeEntries(dtCurrentDay)
        'remove any hedge exits from the portfolio
        dblPortfolioValue -= GetTotalHedgeExits(dtCurrentDay)

        ' Runs before valuation and before the count is taken, so a trade closed today adds no
        ' value and a day ending with no open trades closes the period.
        ListOpenTrades.RemoveAll(Function(o As DDOpenTrades) o.Quantity <= 0)

        'then add the value of all open trades
        dblPortfolioValue += GetOpenTradeValues(ListOpenTrades, dtCurrentDay, False)
        'then remove the value of all open hedge trades
        dblPortfolioValue -= GetOpenTradeValues(ListOpenTrades, dtCurrentDay, True)

        'round the porfolio value to 2 decimal places
        dblPortfolioValue = Convert.ToDouble(dblPortfolioValue.ToString("N2"))

        'Calulate Drawdown values for the portfolio
        CalculateDrawDown(DDInfo, dtCurrentDay, ListOpenTrades.Count, dblPortfolioValue)

        'Increment the date to the next trading day
        dtCurrentDay = GetNextTradingDay(dtCurrentDay, intProgress)
        bgDrawdown.ReportProgress(intProgress)
      Loop

      ' A period still open when the replay ends is shown as ending on the last prices date.
      If ListOpenTrades.Count > 0 Then
        DDInfo.PeriodEndDate = g_dPricesDate
      End If

    Catch ex As Exception
      Throw
    End Try
  End Sub

  Private Sub frmDrawdown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    'Load all pyramids, sells into separate Lists for comparison
    ListPyramids = clsDrawdown.GetListPyramids
    ListSells = clsDrawdown.GetListSells
    ListBuys = clsDrawdown.GetListHedgeEntries(ListBuys)
    ListSells = clsDrawdown.GetListHedgeExits(ListSells)

    ' Throws if ListAdjustments is empty, because the replay start is taken from its first entry.
    Dim FirstBuyDate As Date = ListAdjustments(0).AdjustmentDate

    'Set the maximum value for the progress bar
    pbDrawdown.Value = 0
    ' Counts calendar days inclusive: a prices date nine days after the start gives a maximum of
    ' 10.
    pbDrawdown.Maximum = DateDiff(DateInterval.Day, FirstBuyDate, g_dPricesDate) + 1
    'Draw down values are probably going to be displayed, set the cursor to busy and display the progress bar
    Me.Cursor = Cursors.WaitCursor
    pbDrawdown.Visible = True

    'Start calculating drawdown
    bgDrawdown.RunWorkerAsync(FirstBuyDate)
  End Sub

#End Region

End Class
