' Risk-table rows (tblEntryRiskTurbo, tblMoneyManagement), markets (tblMarkets) and margin ratios.
Public Class RiskTables
    ''' <summary>
    ''' These rows are carried as ListRiskTables in both PortfolioExport and PortfolioProfile, so
    ''' profile files keep them alongside the settings; Risk is held as text, not as a number.
    ''' </summary>
    Public Property Volatility As Boolean
    Public Property Category As Integer
    Public Property Risk As String
    Public Property Signal As String
End Class

''' <summary>
''' A named risk table is tied to an exchange by ExchangeID; unlike RiskTables, it carries no signal
''' or risk values of its own.
''' </summary>
Public Class RiskTablesNew
    Public Property ID As Integer
    Public Property Description As String
    Public Property RiskTableName As String
    Public Property ExchangeID As Integer
End Class

Public Class Markets
    Public Property MarketID As Integer
    Public Property Exchange As String
    Public Property MarketName As String
    Public Property Currency As String
    Public Property CurrencySymbol As String
End Class

Public Class MVR
    Public Property ShareCode As String
    Public Property MVRValue As Double
End Class

Public Class MarginInformation
    Public Property Collateral As Double
    Public Property ProfitLoss As Double
    Public Property PLAsMargin As Double
    Public Property TotalAsMargin As Double
    Public Property MarginAllocated As Double
End Class
