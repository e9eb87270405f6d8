' A trade prospect handed to the entry forms, and the clipboard line it can come from.
Public Class ProspectInformation
    Public Property AssetID As Integer
    Public Property ATRVE As Double
    Public Property Brokerage As Double
    Public Property Comments As String
    Public Property DB As Integer
    Public Property EntryRisk As String
    Public Property GALDEVIOEntryID As Integer
    Public Property GALDEVIOEntryName As String
    Public Property HedgeCycle As Integer
    Public Property HedgeTrade As Boolean
    Public Property Interest As Double
    Public Property Liquidity As Double
    Public Property MarketCap As Double
    Public Property MarketRiskHigh As Boolean
    Public Property MVR As Double
    Public Property Price As Double
    ''' <summary>
    ''' Quantity is a Double here, while the Buys, Pyramids, Sells and Prospects rows of the export
    ''' file hold Quantity as an Integer.
    ''' </summary>
    Public Property Quantity As Double
    Public Property SectorName As String
    Public Property SectorRiskHigh As Boolean
    Public Property ShareCapCategory As Integer
    Public Property ShareCode As String
    Public Property ShareName As String
    Public Property SignalDate As Date
    ''' <summary>
    ''' TradeType is typed as the enum, so Buy, Pyramid and Sell share their values with the
    ''' t-prefixed names and with Exit (100, 200 and 300), whereas the exported Prospects row keeps
    ''' the same field as a plain Integer.
    ''' </summary>
    Public Property TradeType As Enumerators.TradeType
    Public Property ZeroVolumeDays As Integer
End Class

''' <summary>
''' This class carries fewer fields than ProspectInformation, and several have different names:
''' StockCode, StockName, Sector and Signal, and MarketRisk and SectorRisk where the prospect has
''' MarketRiskHigh and SectorRiskHigh. Any copy between the two classes has to map these fields by
''' name.
''' </summary>
Public Class ClipboardInformation
    Public Property AssetID As Integer
    Public Property DB As Integer
    Public Property SignalDate As Date
    Public Property StockCode As String
    Public Property StockName As String
    Public Property Sector As String
    Public Property Signal As String
    Public Property Price As Double
    Public Property MarketRisk As Boolean
    Public Property SectorRisk As Boolean
    Public Property ATRVE As Double
    Public Property MarketCap As Double
    Public Property Liquidity As Double
    Public Property ZeroVolumeDays As Integer
    Public Property HedgeTrade As Boolean
    Public Property HedgeCycle As Integer
End Class
