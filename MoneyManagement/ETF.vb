Namespace ETF

    ''' <summary>
    ''' Money-management rules of an ETF position: an equal part of the portfolio for each of the
    ''' open positions (see GenericMethods for the rules).
    ''' </summary>
    Public Class ETFLongEntry

        Public Function ValidateSignal() As ValidationResponse
            Return New ValidationResponse With {.ValidationPassed = True, .ValidationFailedMessage = ""}
        End Function

        Public Function CalculatePositionSize(ByVal Parameters As List(Of Parameters), ByVal AutoCalcBrok As Boolean, ByVal Brokerage As Double,
                                              ByVal MaxOpenPositions As Integer, ByVal MVRPerc As Double, ByVal Exposure As Double) As PositionSizeResponse
            Dim Settings As PortfolioSettings = GenericMethods.Param(Parameters, "Settings")
            Dim Price As Double = GenericMethods.Param(Parameters, "Price")
            Dim Percentage As Object = GenericMethods.Param(Parameters, "PyramidPercentage")
            Dim Response As New PositionSizeResponse With {.Message = ""}

            If MaxOpenPositions <= 0 OrElse Price <= 0 OrElse MVRPerc <= 0 Then
                Response.Message = "A price, an MVR and a maximum number of open positions are needed to size the trade"
                Return Response
            End If
            Dim Part As Double = GenericMethods.Param(Parameters, "PortfolioValue") / MaxOpenPositions * If(Percentage Is Nothing, 100, Percentage) / 100
            Dim TradeBrokerage As Double = CalculateExactBrokerage(AutoCalcBrok, Brokerage, Part / (MVRPerc / 100), Settings, MVRPerc)
            Response.PositionSizeQuantity = Math.Max(0, Fix((Part - TradeBrokerage) / (MVRPerc / 100) / Price))
            Response.Message = GenericMethods.DoLiquidityCheck(GenericMethods.Param(Parameters, "Liquidity"), Response.PositionSizeQuantity, Price, Settings.LiquidityMultiple)
            Return Response
        End Function

        ''' <summary>
        ''' The trade's brokerage when it is calculated, otherwise the brokerage entered.
        ''' </summary>
        Public Function CalculateExactBrokerage(ByVal AutoCalcBrok As Boolean, ByVal Brokerage As Double, ByVal TradeValue As Double,
                                                ByVal Settings As PortfolioSettings, ByVal MVRPerc As Double) As Double
            Return If(AutoCalcBrok, GenericMethods.GetTradeBrokerage(TradeValue, Settings, MVRPerc), Brokerage)
        End Function

    End Class

    ''' <summary>
    ''' ETF pyramid: sized as an ETF entry, times the pyramid percentage when one is given.
    ''' </summary>
    Public Class ETFLongPyramid
        Inherits ETFLongEntry
    End Class

End Namespace
