' Declares plain value structures for trade, slippage, theme and adjustment records, and adds
' helpers that read the module's shared state. GetTotalSells and GetListOfAllMarkets query
' dbRalsaVel through DAO recordsets, with GetTotalSells limited to tPortSettings.PortfolioID.
' SkipColumn reads tPortSettings.MoneyManagementRules, and ExchangeEnabledForLeverage searches
' ListExchanges, so that state must be loaded before these are called.
Imports beyondcharts.data.api4
Imports EntityLayerTM

Partial Module Functions

    ''' <summary>
    ''' Because these are Structures, assignment copies every field, so editing an element read from
    ''' a list or loop variable changes only the copy.
    ''' </summary>
    Public Structure UDTAllTransactions

        Public dDate As Date
        Public sCode As String
        Public lQty As Integer
        Public fPrice As Double
        Public fMVR As Double
        Public fMargin As Double
        Public fBrokerage As Double
        Public fInterest As Double
        Public sTransType As String
        Public fExposure As Double
        Public lBuyID As Integer
        Public lEntryRiskID As Integer
    End Structure

    Public Structure UDTOpenTrades

        Public sCode As String
        Public lQty As Integer
        Public fMVR As Double
        Public sSector As String
        Public fRisked As Double
        Public lBuyQty As Integer
        Public sShareName As String
        Public fCosts As Double
        Public fInterest As Double
        Public fBuyPrice As Double
        Public fPriceAdjustment As Double
        Public bCalcAdjustment As Boolean
        Public lBuyID As Integer
        Public dBuyDate As Date
        Public fPrevPL As Double
        Public fpcosts As Double
        Public lEntryRiskID As Integer
        Public AssetID As Integer
        Public DB As pdu.dataapi.Database
        Public PreviousClosePrice As Double
        Public HedgeTrade As Boolean

    End Structure

    Public Structure UDTSlippage

        Public dDate As Date
        Public sCode As String
        Public sComments As String
        Public sType As String
        Public fPrice As Double
        Public fClosePrice As Double
        Public fSlippage As Double

    End Structure

    Public Structure UDTSlippageTotals

        Public lTotalTrades As Integer
        Public fToalSlipapgePerc As Double

    End Structure

    Public Enum PeriodType

        CurrentYear
        PreviousYear

    End Enum

    Public Structure UDTThemes

        Public PrimaryColor As String
        Public SecondaryColor As String
        Public TertiaryColor As String
        Public OverlayColor As String
        Public ChartBackgroundColor As Color
        Public ChartForeColor As Color
        Public LineWidth As Integer
        Public MAColor As String

    End Structure

    Public Structure UDTAdjustments

        Public dDate As Date
        Public fAmount As Double
        Public iTypeID As Short

    End Structure

    ''' <summary>
    ''' Sums quantity times price minus brokerage over sells whose buy has AllSold equal to
    ''' ClosedTrades. For example, a sell of 100 at 2.50 with 10 brokerage adds 240. When no rows
    ''' match, SUM gives NULL and the result stays 0.
    ''' </summary>
    Private Function GetTotalSells(ByVal ClosedTrades As Boolean) As Double 'e.g. Pyramids
        Dim rec As DAO.Recordset
        Dim sSQL As String
        GetTotalSells = 0.0
        ' ClosedTrades is concatenated into the WHERE clause as its text, True or False.
        sSQL = "SELECT SUM((tblSells.Quantity *  tblSells.Price) - tblSells.Brokerage) as TotalPyramids " & _
              "FROM tblSells INNER JOIN tblBuys on tblBuys.ID = tblSells.BuyID " &
              "WHERE tblBuys.AllSold = " & ClosedTrades & " AND tblSells.PortfolioID = " & tPortSettings.PortfolioID
        rec = dbRalsaVel.OpenRecordset(sSQL)

        If IsDBNull(rec.Fields("TotalPyramids").Value) = False Then
            GetTotalSells = GetTotalSells + rec.Fields("TotalPyramids").Value
        End If

        rec.Close()
    End Function

    ''' <summary>
    ''' Returns True when the grid column with this header should be skipped. AssetID and Market Cap
    ''' are always skipped. Risk, Entry Risk and Cat are skipped only when MoneyManagementRules is
    ''' negative. Matching is exact and case-sensitive.
    ''' </summary>
    Private Function SkipColumn(ByVal HeaderText As String) As Boolean

        Dim ShowColsInAllCases() As String = New String() {"AssetID", "Market Cap"}
        Dim ShowColsInMMOnly() As String = New String() {"Risk", "Entry Risk", "Cat"}

        If Array.IndexOf(ShowColsInAllCases, HeaderText) <> -1 Then Return True

        If tPortSettings.MoneyManagementRules < 0 And Array.IndexOf(ShowColsInMMOnly, HeaderText) <> -1 Then _
            Return True

        Return False

    End Function

    ''' <summary>
    ''' Returns False when no exchange has this MarketID, and also when the first match has
    ''' LeveragedEnabled off.
    ''' </summary>
    Public Function ExchangeEnabledForLeverage(ByVal MarketID As Integer) As Boolean

        Dim FoundExchange As ExchangeInformation = ListExchanges.Find(Function(x) x.MarketID = MarketID)
        If FoundExchange Is Nothing Then Return False

        If Not FoundExchange.LeveragedEnabled Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Builds one Markets per tblMarkets row, setting Exchange to the same text as MarketName. An
    ''' empty table gives an empty list.
    ''' </summary>
    Public Function GetListOfAllMarkets() As List(Of Markets)

        Dim rec As DAO.Recordset = dbRalsaVel.OpenRecordset("SELECT * FROM tblMarkets")
        Dim lMarkets As New List(Of Markets)
        Dim m As Markets

        While Not rec.EOF

            m = New Markets
            m.Currency = rec.Fields("Currency").Value
            m.CurrencySymbol = rec.Fields("CurrencySymbol").Value
            m.MarketID = rec.Fields("MarketID").Value
            m.MarketName = rec.Fields("MarketName").Value
            m.Exchange = m.MarketName
            lMarkets.Add(m)
            rec.MoveNext()

        End While

        rec.Close()

        Return lMarkets

    End Function

End Module
