''' <summary>
''' Money-management rules of a new long position (see GenericMethods for the rules).
''' </summary>
Public Class LongEntry

    ''' <summary>
    ''' The checks run in a fixed order and the first failure wins, so the message names only one
    ''' reason. The last step asks RiskPerUnit only for its reason and drops the risk value.
    ''' </summary>
    Public Function ValidateSignal(ByVal Parameters As List(Of Parameters)) As ValidationResponse
        Dim Settings As PortfolioSettings = GenericMethods.Param(Parameters, "Settings")
        Dim MarketHigh As Boolean = GenericMethods.Param(Parameters, "MarketRiskHigh")
        Dim SectorHigh As Boolean = GenericMethods.Param(Parameters, "SectorRiskHigh")
        Dim ATRVE As Double = GenericMethods.Param(Parameters, "ATRVE")
        Dim Message As String = ""

        ' The both-high test comes first. When both risks are high but only Skip_Trades_High_MR is
        ' set, the next branch still refuses, so the combined flag adds a refusal rather than
        ' replacing the single tests.
        If MarketHigh AndAlso SectorHigh AndAlso Settings.Skip_Trades_High_MRSR Then
            Message = "Trades are skipped while market and sector risk are high"
        ElseIf MarketHigh AndAlso Settings.Skip_Trades_High_MR Then
            Message = "Trades are skipped while market risk is high"
        ElseIf SectorHigh AndAlso Settings.Skip_Trades_High_SR Then
            Message = "Trades are skipped while sector risk is high"
        ElseIf ATRVE < Settings.ATRVE_LOW OrElse ATRVE > Settings.ATRVE_HIGH Then
            Message = "The ATRVE of " & ATRVE & " is outside the portfolio's range of " & Settings.ATRVE_LOW & " to " & Settings.ATRVE_HIGH
        Else
            RiskPerUnit(Parameters, Message)
        End If
        Return New ValidationResponse With {.ValidationPassed = (Message = ""), .ValidationFailedMessage = Message}
    End Function

    ''' <summary>
    ''' Sizing does not repeat ValidateSignal's market, sector and ATRVE range checks; here only the
    ''' risk table, the coefficients and the price can stop it.
    ''' </summary>
    Public Function CalculatePositionSize(ByVal Parameters As List(Of Parameters)) As PositionSizeResponse
        Dim Settings As PortfolioSettings = GenericMethods.Param(Parameters, "Settings")
        Dim PortfolioValue As Double = GenericMethods.Param(Parameters, "PortfolioValue")
        Dim MarketHigh As Boolean = GenericMethods.Param(Parameters, "MarketRiskHigh")
        Dim SectorHigh As Boolean = GenericMethods.Param(Parameters, "SectorRiskHigh")
        Dim Price As Double = GenericMethods.Param(Parameters, "Price")
        Dim Response As New PositionSizeResponse With {.Message = ""}

        Dim Risk As Double = RiskPerUnit(Parameters, Response.Message)
        ' A risk of 0 means the trade is refused; the response keeps a quantity of 0 and the
        ' reason that RiskPerUnit wrote into Message.
        If Risk = 0 Then Return Response

        ' The row is found again with the same lookup that RiskPerTradingUnit used, so after a
        ' risk above 0 it cannot be Nothing.
        Dim Row As ATRVEAndSignals = GenericMethods.FindRiskRow(GenericMethods.Param(Parameters, "ATRVEAndSignals"),
                                        GenericMethods.Param(Parameters, "EntrySignal"), GenericMethods.Param(Parameters, "ATRVE"))
        Dim Reduction As Double = 0
        ' Only one reduction applies, never a sum, so when both risks are high MarketSectorRisk is
        ' used alone.
        If MarketHigh And SectorHigh Then
            Reduction = Settings.MarketSectorRisk
        ElseIf SectorHigh Then
            Reduction = Settings.SectorRisk
        ElseIf MarketHigh Then
            Reduction = Settings.MarketRisk
        End If
        ' For example, a portfolio of 100000, Pct_Risk 2, TradeRisk 50 and high market risk with
        ' MarketRisk 25 give 100000 x 0.02 x 0.5 x 0.75 = 750 of dollar risk.
        Dim DollarRisk As Double = PortfolioValue * (Settings.Pct_Risk / 100) * (Row.TradeRisk / 100) * ((100 - Reduction) / 100)

        ' Continuing the example, a risk per unit of 0.40 gives Fix(750 / 0.40) = 1875 units. With
        ' nothing held, MaxPosSize 20 and PortfolioLev 1 at a price of 20 then cap this at 20000 /
        ' 20 = 1000 units.
        Dim Quantity As Integer = GenericMethods.CapToMaxPosition(Math.Max(0, Fix(DollarRisk / Risk)), 0, Price, PortfolioValue, Settings)
        Response.PositionSizeQuantity = Quantity
        Response.Message = GenericMethods.DoLiquidityCheck(GenericMethods.Param(Parameters, "Liquidity"), Quantity, Price, Settings.LiquidityMultiple)
        Return Response
    End Function

    Private Function RiskPerUnit(ByVal Parameters As List(Of Parameters), ByRef Message As String) As Double
        Return GenericMethods.RiskPerTradingUnit(GenericMethods.Param(Parameters, "ATRVE"), GenericMethods.Param(Parameters, "ATRVEAndSignals"),
                                                 GenericMethods.Param(Parameters, "Coefficients"), GenericMethods.Param(Parameters, "EntrySignal"),
                                                 GenericMethods.Param(Parameters, "Price"), Message)
    End Function

End Class

''' <summary>
''' Money-management rules of a pyramid on an open long position (see GenericMethods).
''' </summary>
Public Class LongPyramid

    ''' <summary>
    ''' The tests run in order and only the first failure is reported; settings, market risk and
    ''' sector risk play no part in a pyramid.
    ''' </summary>
    Public Function ValidateSignal(ByVal Parameters As List(Of Parameters)) As ValidationResponse
        Dim Message As String = ""
        If GenericMethods.Param(Parameters, "CurrentQuantity") <= 0 Then
            Message = "There are no units held to pyramid on"
        ElseIf GenericMethods.Param(Parameters, "PyramidPercentage") <= 0 Then
            Message = "The pyramid percentage must be above 0"
        ElseIf GenericMethods.Param(Parameters, "Price") <= 0 Then
            Message = "There is no price to size the trade"
        End If
        Return New ValidationResponse With {.ValidationPassed = (Message = ""), .ValidationFailedMessage = Message}
    End Function

    Public Function CalculatePositionSize(ByVal Parameters As List(Of Parameters)) As PositionSizeResponse
        Dim Settings As PortfolioSettings = GenericMethods.Param(Parameters, "Settings")
        Dim Held As Integer = GenericMethods.Param(Parameters, "CurrentQuantity")
        Dim Price As Double = GenericMethods.Param(Parameters, "Price")
        ' For example, 1000 held at a pyramid percentage of 30 gives 300 units; Fix drops the
        ' fraction, so 5 held at 30 gives 1.
        Dim Quantity As Integer = Math.Max(0, Fix(Held * GenericMethods.Param(Parameters, "PyramidPercentage") / 100))

        ' Held is passed so that the cap covers the whole position. For example, with 1000 held, a
        ' price of 20 and a limit of 20000, Fix(20000 / 20) - 1000 leaves 0 units to add.
        Quantity = GenericMethods.CapToMaxPosition(Quantity, Held, Price, GenericMethods.Param(Parameters, "PortfolioValue"), Settings)
        Return New PositionSizeResponse With {.PositionSizeQuantity = Quantity,
            .Message = GenericMethods.DoLiquidityCheck(GenericMethods.Param(Parameters, "Liquidity"), Quantity, Price, Settings.LiquidityMultiple)}
    End Function

End Class
