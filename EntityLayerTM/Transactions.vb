' Rows of the transaction tables as carried in the portfolio export file.
Public Class Buys
    ''' <summary>
    ''' Pyramids and Sells rows point back to this row through BuyID, and GetCurrentQuantity works
    ''' out the units held from this row's Quantity and theirs.
    ''' </summary>
    Public Property BuyID As Integer
    ''' <summary>
    ''' GetCurrentQuantity does not read this flag; it works from the quantities alone.
    ''' </summary>
    Public Property AllSold As Boolean
    Public Property AssetID As Integer
    Public Property ATRVE As Double
    Public Property Brokerage As Double
    Public Property Comments As String
    Public Property Database As Integer
    Public Property DividendPaidFlag As Boolean
    Public Property DollarRisk As Double
    Public Property ExchangeID As Integer
    Public Property ExDividendFlag As Boolean
    Public Property Interest As Double
    Public Property LeverageFactor As Double
    Public Property MarketCap As Double
    Public Property MarketHighRisk As Boolean
    Public Property MSPercentage As Double
    Public Property MVR As Double
    Public Property PortfolioLeverage As Double
    Public Property Price As Double
    ''' <summary>
    ''' Quantity holds whole units, which matches the rule classes, since they round their results
    ''' down with Fix.
    ''' </summary>
    Public Property Quantity As Integer
    Public Property SectorHighRisk As Boolean
    Public Property SectorName As String
    Public Property ShareCapCategory As Integer
    Public Property ShareCode As String
    Public Property ShareName As String
    Public Property SignalID As Integer
    Public Property StockRisk As Double
    Public Property TradeRiskID As Integer
    Public Property TransactionDate As Date
End Class

Public Class Pyramids
    ''' <summary>
    ''' GetCurrentQuantity adds every pyramid with this BuyID to the buy. For example, a buy of
    ''' 1000, pyramids of 200 and 300 and sells of 400 leave 1100 held.
    ''' </summary>
    Public Property BuyID As Integer
    Public Property Brokerage As Double
    Public Property Comments As String
    Public Property Price As Double
    Public Property PyramidSignalID As Integer
    Public Property Quantity As Integer
    Public Property TransactionDate As Date
End Class

Public Class Sells
    ''' <summary>
    ''' Sells are subtracted from the units held, but only when the buy itself sums above 0 for that
    ''' portfolio; otherwise GetCurrentQuantity returns without reading the sells.
    ''' </summary>
    Public Property BuyID As Integer
    Public Property Brokerage As Double
    Public Property Comments As String
    Public Property ExitSignalID As Integer
    Public Property IsLighten As Boolean
    Public Property Price As Double
    Public Property Quantity As Integer
    Public Property TransactionDate As Date
End Class

Public Class Prospects
    Public Property AssetID As Integer
    ''' <summary>
    ''' The property is spelt ATVRE, unlike ATRVE in Buys and ProspectInformation. XmlSerializer
    ''' names the element after the property, so the file holds it under ATVRE.
    ''' </summary>
    Public Property ATVRE As Double
    Public Property Brokerage As Double
    Public Property BuyID As Integer
    Public Property Comments As String
    Public Property Database As Integer
    Public Property EntrySignalID As Integer
    Public Property ExitSignalID As Integer
    Public Property Interest As Double
    Public Property LeverageFactor As Double
    Public Property Liquidity As Double
    Public Property MarketCap As Double
    Public Property MarketHighRisk As Boolean
    Public Property MVR As Double
    Public Property Price As Double
    Public Property Quantity As Integer
    Public Property SectorHighRisk As Boolean
    Public Property ShareCapCategory As Integer
    Public Property TradeRiskID As Integer
    ''' <summary>
    ''' TradeType is a plain Integer here, where ProspectInformation types the same field as
    ''' Enumerators.TradeType, so the file carries the number (100, 200 or 300 for those enum
    ''' values) rather than a name.
    ''' </summary>
    Public Property TradeType As Integer
    Public Property TransactionDate As Date
    Public Property ZeroVolumeDays As Integer
End Class

Public Class HedgeBuys
    Public Property BuyID As Integer
    Public Property AllSold As Boolean
    Public Property AssetID As Integer
    Public Property Brokerage As Double
    Public Property Comments As String
    Public Property Database As Integer
    Public Property FixedMargin As Double
    Public Property HedgeCycle As Integer
    Public Property HedgeFactor As Double
    Public Property InstrumentType As String
    Public Property Interest As Double
    Public Property MarginCalculation As String
    Public Property MinValuePerContract As Double
    Public Property MVR As Double
    Public Property Price As Double
    Public Property Quantity As Integer
    Public Property ShareCode As String
    Public Property ShareName As String
    Public Property SignalID As Integer
    Public Property TransactionDate As Date
End Class

''' <summary>
''' This class mirrors Sells but has no IsLighten.
''' </summary>
Public Class HedgeSells
    Public Property BuyID As Integer
    Public Property Brokerage As Double
    Public Property Comments As String
    Public Property ExitSignalID As Integer
    Public Property Price As Double
    Public Property Quantity As Integer
    Public Property TransactionDate As Date
End Class

''' <summary>
''' Adjustments are not tied to a buy: each row carries a ShareCode and a TransactionTypeID instead
''' of a BuyID.
''' </summary>
Public Class Adjustments
    Public Property TransactionTypeID As Integer
    Public Property TransactionDate As Date
    Public Property Amount As Double
    Public Property Imputation As Double
    Public Property ShareCode As String
    Public Property Comments As String
    Public Property TaxWithheld As Double
End Class
