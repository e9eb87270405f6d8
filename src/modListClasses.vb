' Field-only classes that carry capital adjustments, buy, pyramid, sell and open-trade records,
' and drawdown results, between the routines that fill and read them. They have no behaviour, so
' every rule about their values lives in the code that uses them. Option Strict On here means any
' assignment into these fields that narrows a type needs an explicit conversion.
Option Strict On
Option Explicit On

''' <summary>
''' Nested in a module, these classes can be named without the modListClasses prefix. As reference
''' types they pass by reference, so a callee's changes to a field are seen by the caller.
''' </summary>
Public Module modListClasses

    Public Class DDAdjustments

        Public AdjustmentDate As DateTime
        Public Amount As Double
        Public AdjustmentType As String
        Public AdjustmentTypeID As Integer

    End Class

    Public Class DDBuys

        Public BuyID As Integer
        Public BuyDate As Date
        ''' <summary>
        ''' Quantity is Long in the buys, pyramids, sells and open trades, while the structures in
        ''' modStructures use Integer quantities, so values taken from those structures widen here
        ''' without a cast.
        ''' </summary>
        Public Quantity As Long
        Public Price As Double
        Public Brokerage As Double
        Public Interest As Double
        Public AssetID As String
        Public DB As pdu.dataapi.Database
        Public Code As String
        Public IsHedgeTrade As Boolean
        Public MVR As Double
        Public AllSold As Boolean
        Public ExDivFlag As Boolean
        Public DivPaidFlag As Boolean

    End Class

    Public Class DDPyramids

        Public BuyID As Integer
        Public PyramidDate As DateTime
        Public Quantity As Long
        Public Price As Double
        Public Brokerage As Double

    End Class

    Public Class DDSells

        Public BuyID As Integer
        Public SellDate As Date
        Public Quantity As Long
        Public Price As Double
        Public Brokerage As Double
        Public TradeComplete As Boolean
        Public IsHedgeTrade As Boolean
        Public Interest As Double
        Public MVR As Double

    End Class

    Public Class DDOpenTrades

        Public BuyID As Integer
        Public BuyPrice As Double
        Public BuyDate As Date
        Public Quantity As Long
        Public AssetID As String
        Public DB As pdu.dataapi.Database
        Public UseAlgorithm As Boolean
        Public AlgorithmMultipler As Double
        Public Code As String
        Public PreviousClose As Double
        Public IsHedgeTrade As Boolean
        Public MVR As Double

    End Class

    Public Class DrawDownInformation

        ''' <summary>
        ''' Until set, the date fields hold DateTime.MinValue (1 January 0001) and the values hold
        ''' 0, never Nothing.
        ''' </summary>
        Public PortfolioMaxDrawDownDate As DateTime
        Public PortfolioMaxDrawDownValue As Double
        Public PeriodStartDate As DateTime
        Public PeriodEndDate As DateTime
        Public PeriodMaxDrawDownValue As Double
        Public PeriodMaxDrawDownDate As DateTime
        Public PortfolioMaxValue As Double
        Public PeriodMaxValue As Double

    End Class

End Module
