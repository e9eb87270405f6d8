''' <summary>
''' Shared helpers of the money-management rules: the database reads, the parameter lists that
''' the rule classes take, brokerage, liquidity and the risk of one unit.
''' </summary>
''' <remarks>
''' Rules chosen where the callers leave them open:
''' - A risk table (tblMoneyManagement ID, the portfolio's RiskTableID) holds rows of
'''   tblATRVERiskTables: EntrySignal, ATRVE band ATRVEFrom to ATRVETo (both included) and
'''   TradeRisk. A signal may be traded at an ATRVE only when a row of its risk table covers it
'''   with a TradeRisk above 0. TradeRisk is the percentage of the portfolio's PCT_RISK taken on
'''   the trade (100 = all of it). Signals match without regard to case.
''' - Risk per unit = Price x |C1 + C2 x ATRVE + C3 x ATRVE^2| / 100, from the signal's row of
'''   tblCoefficients for the same risk table. No row, or a result of 0, means the signal may not
'''   be traded.
''' - Entry: refused when market risk is high and Skip_Trades_High_MR is set, sector risk high and
'''   Skip_Trades_High_SR set, or both high and Skip_Trades_High_MRSR set, and when ATRVE lies
'''   outside ATRVE_LOW to ATRVE_HIGH. Dollar risk = portfolio value x PCT_RISK% x TradeRisk%,
'''   cut by MarketSectorRisk, SectorRisk or MarketRisk % as the old rules cut positions;
'''   quantity = dollar risk / risk per unit, whole units, rounded down.
''' - Pyramid: refused without units held or a pyramid percentage above 0; quantity = units held
'''   x pyramid % / 100, rounded down.
''' - Entries and pyramids are capped so the whole position stays within portfolio value x
'''   MaxPosSize% x PortfolioLev (no cap when that is 0). A quantity that fails the liquidity check
'''   is still returned, with the message.
''' - ETF: every signal may be traded. Each of MaxOpenPositions positions gets an equal part of the
'''   portfolio value (times the pyramid % for a pyramid), brokerage comes off, and the rest is
'''   grossed up by the MVR % as in AvailQty. Exposure is not used.
''' - Liquidity check: fails when quantity x price x LiquidityMultiple exceeds the liquidity; a
'''   liquidity of 0 (not known) passes.
''' - Brokerage check: as Functions.AcceptBrokerageAmount, at share rates (MVR 100), when BrokCheck
'''   is set: brokerage above BrokLimitPer % of the trade value fails.
''' - Fees: the band with FeeFrom &lt;= base value &lt;= FeeTo (an empty FeeTo has no end) gives
'''   base value x FeeMultiplier, raised to FeeMin and held to FeeMaxDollar or FeeMaxPercent % of the
'''   trade value where those are given; no band gives 0.
''' - The DAO stand-in takes no query parameters, so the reads build their SQL from Integer
'''   arguments only.
''' </remarks>
Public Class GenericMethods

    ''' <summary>
    ''' The Signal-ATRVE rows of one risk table, lowest ATRVE first.
    ''' </summary>
    Public Shared Function GetATRVEAndSignals(ByVal db As DAO.Database, ByVal RiskTableID As Integer) As List(Of ATRVEAndSignals)
        Dim List As New List(Of ATRVEAndSignals)
        Dim rs As DAO.Recordset = db.OpenRecordset("SELECT * FROM tblATRVERiskTables WHERE RiskTableID = " & RiskTableID & " ORDER BY EntrySignal, ATRVEFrom")
        Do Until rs.EOF
            List.Add(New ATRVEAndSignals With {.RiskTableID = rs.Fields("RiskTableID").Value, .EntrySignal = rs.Fields("EntrySignal").Value,
                     .ATRVEFrom = rs.Fields("ATRVEFrom").Value, .ATRVETo = rs.Fields("ATRVETo").Value, .TradeRisk = rs.Fields("TradeRisk").Value})
            rs.MoveNext()
        Loop
        rs.Close()
        Return List
    End Function

    ''' <summary>
    ''' The coefficient rows of one risk table.
    ''' </summary>
    Public Shared Function GetListCoefficients(ByVal db As DAO.Database, ByVal RiskTableID As Integer) As List(Of Coefficients)
        Dim List As New List(Of Coefficients)
        Dim rs As DAO.Recordset = db.OpenRecordset("SELECT * FROM tblCoefficients WHERE ID = " & RiskTableID)
        Do Until rs.EOF
            List.Add(New Coefficients With {.ID = rs.Fields("ID").Value, .EntrySignal = rs.Fields("EntrySignal").Value,
                     .Coefficient1 = rs.Fields("Coefficient1").Value, .Coefficient2 = rs.Fields("Coefficient2").Value, .Coefficient3 = rs.Fields("Coefficient3").Value})
            rs.MoveNext()
        Loop
        rs.Close()
        Return List
    End Function

    ''' <summary>
    ''' Units still held for a buy of the portfolio: the buy plus its pyramids less its sells.
    ''' </summary>
    Public Shared Function GetCurrentQuantity(ByVal BuyID As Integer, ByVal db As DAO.Database, ByVal PortfolioID As Integer) As Integer
        Dim Quantity As Integer = SumOfQuantity(db, "SELECT Sum(Quantity) AS Qty FROM tblBuys WHERE ID = " & BuyID & " AND PortfolioID = " & PortfolioID)
        If Quantity > 0 Then
            Quantity += SumOfQuantity(db, "SELECT Sum(Quantity) AS Qty FROM tblPyramids WHERE BuyID = " & BuyID)
            Quantity -= SumOfQuantity(db, "SELECT Sum(Quantity) AS Qty FROM tblSells WHERE BuyID = " & BuyID)
        End If
        Return Quantity
    End Function

    Public Shared Function GetBuyParameters(ByVal Settings As PortfolioSettings, ByVal PortfolioValue As Double, ByVal MarketRiskHigh As Boolean,
                                            ByVal SectorRiskHigh As Boolean, ByVal ATRVE As Double, ByVal EntrySignal As String, ByVal Price As Double,
                                            ByVal Coefficients As List(Of Coefficients), ByVal ATRVEAndSignals As List(Of ATRVEAndSignals),
                                            ByVal Liquidity As Double) As List(Of Parameters)
        Return Pack("Settings", Settings, "PortfolioValue", PortfolioValue, "MarketRiskHigh", MarketRiskHigh, "SectorRiskHigh", SectorRiskHigh,
                    "ATRVE", ATRVE, "EntrySignal", EntrySignal, "Price", Price, "Coefficients", Coefficients,
                    "ATRVEAndSignals", ATRVEAndSignals, "Liquidity", Liquidity)
    End Function

    Public Shared Function GetPyramidParameters(ByVal Settings As PortfolioSettings, ByVal PortfolioValue As Double, ByVal CurrentQuantity As Integer,
                                                ByVal PyramidPercentage As Double, ByVal Price As Double, ByVal Liquidity As Double) As List(Of Parameters)
        Return Pack("Settings", Settings, "PortfolioValue", PortfolioValue, "CurrentQuantity", CurrentQuantity,
                    "PyramidPercentage", PyramidPercentage, "Price", Price, "Liquidity", Liquidity)
    End Function

    ''' <summary>
    ''' Brokerage of a trade: share rates when MVR is 100, CFD rates otherwise, rounded to cents and
    ''' raised to the minimum (as frmScanImporter.GetSellBrokerage).
    ''' </summary>
    Public Shared Function GetTradeBrokerage(ByVal TradeValue As Double, ByVal Settings As PortfolioSettings, ByVal MVR As Double) As Double
        Dim Rate As Double = If(MVR = 100, Settings.BrokPer, Settings.BrokPerCFD)
        Dim Minimum As Double = If(MVR = 100, Settings.MinBrokerage, Settings.MinBrokerageCFD)
        Return Math.Max(Math.Round(TradeValue * (Rate / 100), 2), Minimum)
    End Function

    ''' <summary>
    ''' "" when the trade is small enough for the liquidity, otherwise the reason.
    ''' </summary>
    Public Shared Function DoLiquidityCheck(ByVal Liquidity As Double, ByVal Quantity As Double, ByVal Price As Double, ByVal LiquidityMultiple As Double) As String
        If Liquidity > 0 AndAlso Quantity * Price * LiquidityMultiple > Liquidity Then
            Return "Trade value of " & Format(Quantity * Price, "#,##0.00") & " times " & LiquidityMultiple &
                   " is more than the liquidity of " & Format(Liquidity, "#,##0")
        End If
        Return ""
    End Function

    ''' <summary>
    ''' "" when the brokerage is an acceptable share of the trade value, otherwise the reason.
    ''' </summary>
    Public Shared Function DoPositionSizeBrokerageCheck(ByVal Quantity As Integer, ByVal Price As Double, ByVal Settings As PortfolioSettings) As String
        Dim Exposure As Double = Quantity * Price
        If Settings.BrokCheck AndAlso Exposure <> 0 AndAlso GetTradeBrokerage(Exposure, Settings, 100) / Exposure * 100 > Settings.BrokLimitPer Then
            Return "The brokerage amount is greater than " & Settings.BrokLimitPer & "% of the trade value"
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Risk of one unit at this price, or 0 with the reason in ValidationMessage when the signal may
    ''' not be traded at this ATRVE.
    ''' </summary>
    Public Shared Function RiskPerTradingUnit(ByVal ATRVE As Double, ByVal ATRVEAndSignals As List(Of ATRVEAndSignals), ByVal Coefficients As List(Of Coefficients),
                                              ByVal EntrySignal As String, ByVal Price As Double, ByRef ValidationMessage As String) As Double
        Dim Row As ATRVEAndSignals = FindRiskRow(ATRVEAndSignals, EntrySignal, ATRVE)
        Dim Coefficient As Coefficients = Nothing
        If Coefficients IsNot Nothing Then Coefficient = Coefficients.Find(Function(c) SameSignal(c.EntrySignal, EntrySignal))
        ValidationMessage = ""
        If Row Is Nothing OrElse Row.TradeRisk <= 0 Then
            ValidationMessage = "The signal " & EntrySignal & " may not be traded at an ATRVE of " & ATRVE
        ElseIf Coefficient Is Nothing Then
            ValidationMessage = "The risk table has no coefficients for the signal " & EntrySignal
        ElseIf Price <= 0 Then
            ValidationMessage = "There is no price to size the trade"
        Else
            Dim Risk As Double = Price * Math.Abs(Coefficient.Coefficient1 + Coefficient.Coefficient2 * ATRVE + Coefficient.Coefficient3 * ATRVE * ATRVE) / 100
            If Risk > 0 Then Return Risk
            ValidationMessage = "The signal " & EntrySignal & " has no risk at an ATRVE of " & ATRVE & " and may not be traded"
        End If
        Return 0
    End Function

    Friend Shared Function FindRiskRow(ByVal ATRVEAndSignals As List(Of ATRVEAndSignals), ByVal EntrySignal As String, ByVal ATRVE As Double) As ATRVEAndSignals
        If ATRVEAndSignals Is Nothing Then Return Nothing
        Return ATRVEAndSignals.Find(Function(r) SameSignal(r.EntrySignal, EntrySignal) AndAlso r.ATRVEFrom <= ATRVE AndAlso ATRVE <= r.ATRVETo)
    End Function

    ''' <summary>
    ''' Value of a named parameter, Nothing when the list does not hold it.
    ''' </summary>
    Friend Shared Function Param(ByVal Parameters As List(Of Parameters), ByVal Name As String) As Object
        Dim Found As Parameters = Parameters.Find(Function(p) p.Name = Name)
        Return If(Found Is Nothing, Nothing, Found.Value)
    End Function

    ''' <summary>
    ''' Quantity reduced so that the units held plus it stay within the maximum position size.
    ''' </summary>
    Friend Shared Function CapToMaxPosition(ByVal Quantity As Double, ByVal Held As Integer, ByVal Price As Double, ByVal PortfolioValue As Double, ByVal Settings As PortfolioSettings) As Integer
        Dim MaxValue As Double = PortfolioValue * (Settings.MaxPosSize / 100) * Settings.PortfolioLev
        If MaxValue > 0 AndAlso (Held + Quantity) * Price > MaxValue Then Quantity = Math.Max(0, Fix(MaxValue / Price) - Held)
        Return Quantity
    End Function

    Private Shared Function SameSignal(ByVal A As String, ByVal B As String) As Boolean
        Return String.Equals(Trim(A), Trim(B), StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function Pack(ByVal ParamArray NamesAndValues() As Object) As List(Of Parameters)
        Dim List As New List(Of Parameters)
        For i As Integer = 0 To NamesAndValues.Length - 2 Step 2
            List.Add(New Parameters With {.Name = NamesAndValues(i), .Value = NamesAndValues(i + 1)})
        Next
        Return List
    End Function

    Private Shared Function SumOfQuantity(ByVal db As DAO.Database, ByVal Sql As String) As Integer
        Dim rs As DAO.Recordset = db.OpenRecordset(Sql)
        Dim Qty As Object = rs.Fields("Qty").Value
        rs.Close()
        Return If(IsDBNull(Qty), 0, Qty)
    End Function

End Class
