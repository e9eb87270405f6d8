' Scan import rows and position-sizing inputs and results.
Public Class ScanImportItem
    Public Property SecurityCode As String
    Public Property SecurityId As Integer
    Public Property SecurityName As String
    Public Property ATRVE As Double
    Public Property ActionDate As Date
    Public Property Database As Integer
    Public Property MarketRisk As Boolean
    Public Property SectorRisk As Boolean
    Public Property Sector As String
    Public Property Signal As String
    Public Property SignalPrice As Double
    Public Property ActionPrice As Double
    Public Property Liquidity As Double
End Class

Public Class GALDEVIOEntryExitSignals
    Public Property ID As Integer
    Public Property SignalName As String
End Class

''' <summary>
''' Value is an Object so that one list can carry settings, numbers and lists. The rule classes read
''' it by Name through GenericMethods.Param, and a name that is missing gives Nothing, which becomes
''' 0 or False when assigned to a Double or Boolean.
''' </summary>
Public Class Parameters
    Public Property Name As String
    Public Property Value As Object
End Class

Public Class ATRVEAndSignals
    Public Property RiskTableID As Integer
    Public Property EntrySignal As String
    ''' <summary>
    ''' FindRiskRow takes the first row in list order whose band holds the ATRVE. For example, with
    ''' bands 0 to 2 and 2 to 4 for the same signal, an ATRVE of 2 matches the 0 to 2 row.
    ''' </summary>
    Public Property ATRVEFrom As Double
    Public Property ATRVETo As Double
    Public Property TradeRisk As Double
End Class

Public Class Coefficients
    ''' <summary>
    ''' ID is filled from tblCoefficients.ID, which GetListCoefficients filters by the risk table's
    ''' ID. It therefore identifies the risk table, not the row, and RiskPerTradingUnit uses the
    ''' first row whose signal matches.
    ''' </summary>
    Public Property ID As Integer
    Public Property EntrySignal As String
    Public Property Coefficient1 As Double
    Public Property Coefficient2 As Double
    Public Property Coefficient3 As Double
End Class

Public Class ValidationResponse
    Public Property ValidationPassed As Boolean
    Public Property ValidationFailedMessage As String
End Class

Public Class PositionSizeResponse
    Public Property PositionSizeQuantity As Double
    Public Property Message As String
End Class
