' Roots of the portfolio export file and of the profile/defaults files (XmlSerializer).
Public Class PortfolioExport
    Public Property Version As String
    ''' <summary>
    ''' FileType is a plain Integer, so XmlSerializer writes it as a number, while
    ''' PortfolioProfile.FileType is an XMLType and is written by the enum value's name.
    ''' </summary>
    Public Property FileType As Integer
    Public Property ListPortfolioSettings As PortfolioSettings
    Public Property ListAdjustments As List(Of Adjustments)
    Public Property ListBuys As List(Of Buys)
    Public Property ListPyramids As List(Of Pyramids)
    Public Property ListSells As List(Of Sells)
    Public Property ListProspects As List(Of Prospects)
    Public Property ListHedgeBuys As List(Of HedgeBuys)
    Public Property ListHedgeSells As List(Of HedgeSells)
    Public Property ListRiskTables As List(Of RiskTables)
End Class

''' <summary>
''' The root has the same shape as PortfolioExport but carries no transaction lists, so a profile or
''' defaults file holds only the settings and the risk-table rows.
''' </summary>
Public Class PortfolioProfile
    Public Property Version As String
    Public Property FileType As Enumerators.XMLType
    Public Property ListPortfolioSettings As PortfolioSettings
    Public Property ListRiskTables As List(Of RiskTables)
End Class
