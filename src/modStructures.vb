' Structures that group WinForms controls for the position-size, leverage and trade-value
' displays, and accumulator records for closed-trade statistics, costs, holdings, pyramids and
' trade distributions. Being value types, each is copied whole on assignment or when passed ByVal,
' so a routine that fills one must return it or take it ByRef for the caller to see the totals.
' The control groups copy only references, so every copy still drives the same labels and boxes.
Option Strict Off
Option Explicit On

''' <summary>
''' With no access modifier the module is Friend, so these Public structures are reachable only
''' inside this assembly, by their own names without the module prefix.
''' </summary>
Module modStructures

    ''' <summary>
    ''' Grouping the controls lets a form hand them over as one value; every field starts as Nothing
    ''' until the form assigns a control to it.
    ''' </summary>
    Public Structure PositionSizeFields

        Public CARPositionSize As System.Windows.Forms.Label
        Public lblMarginAvail As System.Windows.Forms.Label
        Public lblMaxPosSize As System.Windows.Forms.Label
        Public lblLeverage As System.Windows.Forms.Label
        Public lblCARPerc As System.Windows.Forms.Label
        Public lblMRSRPerc As System.Windows.Forms.Label
        Public picArrowPS As System.Windows.Forms.PictureBox

    End Structure

    ''' <summary>
    ''' Several names here, such as lblExposure, lblLeverage, lblMVRPerc and lblTotalPos, also
    ''' appear in TradeValueFields; the structures are separate, so the same control must be
    ''' assigned to each group that uses it.
    ''' </summary>
    Public Structure LeveragePortfolioFields

        Public lblExposure As System.Windows.Forms.Label
        Public lblMarginValue As System.Windows.Forms.Label
        Public lblExp As System.Windows.Forms.Label
        Public lblMargin As System.Windows.Forms.Label
        Public lblTPos As System.Windows.Forms.Label
        Public lblTotalPos As System.Windows.Forms.Label
        Public lblMVRPerc As System.Windows.Forms.Label
        Public lblMVR As System.Windows.Forms.Label
        Public lblLev As System.Windows.Forms.Label
        Public lblLeverage As System.Windows.Forms.Label
        Public txtMVRPerc As System.Windows.Forms.TextBox

    End Structure

    ''' <summary>
    ''' Besides control references this group carries FormName as a plain string; copying the
    ''' structure copies that string and the references, never the controls themselves.
    ''' </summary>
    Public Structure TradeValueFields

        Public txtQuantity As System.Windows.Forms.TextBox
        Public txtBrokerage As System.Windows.Forms.TextBox
        Public lblTradeValue As System.Windows.Forms.Label
        Public txtPrice As System.Windows.Forms.TextBox
        Public lblTotalPos As System.Windows.Forms.Label
        Public txtPyrPerc As System.Windows.Forms.TextBox
        Public lblExposure As System.Windows.Forms.Label
        Public lblMargin As System.Windows.Forms.Label
        Public picArrowAvailRed As System.Windows.Forms.PictureBox
        Public picAvail As System.Windows.Forms.PictureBox
        Public picArrowAvailGreen As System.Windows.Forms.PictureBox
        Public picArrowMax As System.Windows.Forms.PictureBox
        Public picArrowTotal As System.Windows.Forms.PictureBox
        Public picArrowBrokerage As System.Windows.Forms.PictureBox
        Public picFull As System.Windows.Forms.PictureBox
        Public DTPicker1 As System.Windows.Forms.DateTimePicker
        Public lblOriginalDate As System.Windows.Forms.Label
        Public lblMaxPosSize As System.Windows.Forms.Label
        Public lblMarginAvail As System.Windows.Forms.Label
        Public FormName As String
        Public lblCompletedTrade As System.Windows.Forms.Label
        Public lblShareCode As System.Windows.Forms.Label
        Public lblEntryRisk As System.Windows.Forms.Label
        Public lblMVRPerc As System.Windows.Forms.Label
        Public lblLeverage As System.Windows.Forms.Label
        Public txtInterest As System.Windows.Forms.TextBox
        Public lblHistory As System.Windows.Forms.Label
        Public lblCurrentValue As System.Windows.Forms.Label
        Public lblMaxQty As System.Windows.Forms.Label
        Public lblCurrentQty As System.Windows.Forms.Label

    End Structure

    ''' <summary>
    ''' DivPaidDate is declared DateTime and ExDivDate Date, which are the same type in Visual
    ''' Basic, so the two compare and subtract directly.
    ''' </summary>
    Public Structure ALTALIXDividendInfo

        Public DivPaidDate As DateTime
        Public ExDivDate As Date
        Public DivAmount As Double
        Public Code As String
        Public Franking As Double

    End Structure

    Public Structure EntrySignalInfo

        Public Signal As String
        Public SignalID As Integer

    End Structure

    ''' <summary>
    ''' Inside a Structure, Dim declares a Public field, so every member from here on is as
    ''' accessible as those marked Public above. Risk, average MVR, portfolio percent and margin
    ''' fields come in Low, Med and High triples, with a single fMarginReqTotal beside them.
    ''' </summary>
    Public Structure UDTCalculateCAR
        Dim fRisk_Low As Double 'Risk
        Dim fRisk_Med As Double 'Risk
        Dim fRisk_High As Double 'Risk
        Dim fAvgMVR_Low As Double 'Average MVR
        Dim fAvgMVR_Med As Double 'Average MVR
        Dim fAvgMVR_High As Double 'Average MVR
        Dim fPortfolioPer_Low As Double 'Portfolio %
        Dim fPortfolioPer_Med As Double 'Portfolio %
        Dim fPortfolioPer_High As Double 'Portfolio %
        Dim fMarginReq_Low As Double 'Margin Required (Max Portfolio %)
        Dim fMarginReq_Med As Double 'Margin Required (Max Portfolio %)
        Dim fMarginReq_High As Double 'Margin Required (Max Portfolio %)
        Dim fMarginReqTotal As Double
    End Structure
    ''' <summary>
    ''' Counts are Integer and sums Double; dividing a Double total by an lTrades of 0 yields
    ''' Infinity or NaN in Visual Basic rather than raising an exception.
    ''' </summary>
    Public Structure UDTClosedAnalysis
        Dim lTrades As Integer
        Dim fTotalProfitLoss As Double
        Dim lHoldDays As Integer
        Dim fAvgPosSize As Double
        Dim fTotalExposure As Double
        Dim fTotalMargin As Double
        Dim sSignal As String
        Dim fTotalPosSize As Double
        Dim fDSDSum As Double
    End Structure
    ''' <summary>
    ''' The average hold-day fields are Integer, so a Double average assigned to them under Option
    ''' Strict Off is rounded to the nearest whole number, with halves going to the even value (2.5
    ''' becomes 2, 3.5 becomes 4).
    ''' </summary>
    Public Structure UDTClosedSummary
        Dim lProfitTrades As Integer
        Dim lLossTrades As Integer
        Dim fTotalProfit As Double
        Dim fTotalLoss As Double
        Dim fTotalMarginProfit As Double
        Dim fTotalMarginLoss As Double
        Dim fAvgProft As Double
        Dim fAvgLoss As Double
        Dim fProfitPer As Double
        Dim fLossPer As Double
        Dim fAvgPosSizeProfit As Double
        Dim fAvgPosSizeLoss As Double
        Dim fTotalExposureProfit As Double
        Dim fTotalExposureLoss As Double
        Dim lAvgHoldDaysProfit As Integer
        Dim lAvgHoldDaysLoss As Integer
        Dim lAvgHoldDaysAll As Integer
        Dim lConsProftTrades As Integer
        Dim lConsLossTrades As Integer
        Dim fExpectancy As Double
        Dim fMaxDDAmt As Double
        Dim fMaxDDAmtPerc As Double
        Dim dMaxDDAmtDate As Date
        Dim fMaxDDPer As Double
        Dim fMaxDDPercAmt As Double
        Dim dMaxDDPercDate As Date
    End Structure
    ''' <summary>
    ''' dDate starts at 1 January 0001 until set, so an unfilled point sorts before every real date.
    ''' </summary>
    Public Structure UDTClosedCharts
        Dim fProfitLoss As Double
        Dim fWinRate As Double
        Dim fProfitRatio As Double
        Dim dDate As Date
    End Structure
    ''' <summary>
    ''' String fields start as Nothing, not an empty string, so a record only partly filled returns
    ''' Nothing for Code, Sector, EntryRisk or ShareName.
    ''' </summary>
    Public Structure UDTClosedTrades
        Dim BuyDate As Date
        Dim SellDate As Date
        Dim Code As String
        Dim Sector As String
        Dim EntryRisk As String
        Dim ATRVE As Double
        Dim EntrySignal As String
        Dim ExitSignal As String
        Dim TotalBuys As Double
        Dim TotalSells As Double
        Dim Costs As Double
        Dim NetProfit As Double
        Dim ProfitR As Double
        Dim ProfitL As Double
        Dim ProfitM As Double
        Dim MarketCap As Double
        Dim arrPos As Integer
        Dim BuyID As Integer
        Dim HedgeCycle As Integer
        Dim HedgeFactor As Double
        Dim ShareName As String '      ASX Codes Project
    End Structure
    ''' <summary>
    ''' The Short fields hold -32,768 to 32,767, which covers every value of the enums declared
    ''' alongside, such as VolType.High at -1 and ePrint at 99.
    ''' </summary>
    Public Structure UDTClosedTradeInfo
        Dim dStartDate As Date
        Dim dEndDate As Date
        Dim bFirstLoad As Boolean
        Dim bClosedTrade As Boolean
        Dim iClosedType As Short
        Dim iCategory As Short
        Dim iVolatility As Short
        Dim bNoTrades As Boolean
    End Structure
    Public Structure UDTCosts
        Dim fTotalBrokerage As Double
        Dim fTotalInterest As Double
        Dim lTotalTrades As Integer
        Dim lTotalTransactions As Integer
        Dim fTotalExposure As Double
    End Structure
    Public Structure UDTPortfolioStatus
        Dim TotalTrades As Integer
        Dim Risked As Double
        Dim MarginAllocated As Double
        Dim Costs As Double
        Dim Received As Double
    End Structure
    ''' <summary>
    ''' Each count is paired with an amount (lCapPlusCount with fCapPlusAmt, lDivCount with fDivAmt,
    ''' and so on), while fInterestPaid stands beside fInterestAmt with no count of its own.
    ''' </summary>
    Public Structure tAdjust
        Dim fInitCap As Double
        Dim lCapPlusCount As Integer
        Dim fCapPlusAmt As Double
        Dim lCapMinusCount As Integer
        Dim fCapMinusAmt As Double
        Dim lDivCount As Integer
        Dim fDivAmt As Double
        Dim lInterestCount As Integer
        Dim fInterestAmt As Double
        Dim fInterestPaid As Double
        Dim lFeesCount As Integer
        Dim fFeesTotal As Double

    End Structure
    ''' <summary>
    ''' Quantities here are Integer while DDBuys and DDSells use Long; assigning a Long above
    ''' 2,147,483,647 into lOrigQty, lBuyQty or lSellQty throws an OverflowException under default
    ''' overflow checking.
    ''' </summary>
    Public Structure tCurrHoldings
        'currHoldings table
        Dim lBuyID As Integer
        Dim sEntrySignal As String
        Dim fAvePricePaid As Double
        Dim fAvePriceCurr As Double
        Dim lOrigQty As Integer
        Dim lBuyQty As Integer
        Dim lSellQty As Integer
        Dim sComments As String
        ' Summary Values
        Dim fMargin As Double
        Dim fBrokerage As Double
        Dim fTotalMargin As Double
        Dim fTradeValue As Double
        Dim fTotalExposure As Double
        Dim fCosts As Double
        Dim sRisk As String
        Dim fMarginAllocated As Double
        Dim fPartialSellMargin As Double
    End Structure
    Public Structure tPSellsDetails
        Dim lSellID As Integer
        Dim fAvePrice As Double
        Dim fMargin As Double
        Dim fTtradeValue As Double
        Dim fTotalMargin As Double
        Dim fExposure As Double
        Dim lTotalTransactions As Integer
        Dim TotalPosSize As Double

    End Structure
    ''' <summary>
    ''' Buy and sell sides each hold a quantity, an amount and a count, with lPyramidCount kept
    ''' apart from lBuyCount.
    ''' </summary>
    Public Structure tPyrDetails
        Dim lBuyQty As Integer
        Dim fBuyAmt As Double
        Dim lBuyCount As Integer
        Dim lSellQty As Integer
        Dim fSellAmt As Double
        Dim lSellCount As Integer
        Dim lPyramidCount As Integer
        ' Summary Values
        Dim fOrigAmount As Double
        Dim lOrigQty As Integer
        Dim fAvePricePaid As Double
        Dim fExposure As Double
        Dim fTotalMargin As Double
        Dim fTradeValue As Double
        Dim fTotalExposure As Double
        Dim fMarginAllocated As Double
        Dim fPartialSellMargin As Double

        ''' <summary>
        ''' fPartialSellExposure sits beside fPartialSellMargin, and tCurrHoldings carries a
        ''' matching fPartialSellMargin.
        ''' </summary>
        Dim fPartialSellExposure As Double
        Dim lMaxQty As Integer
        Dim lNumLightens As Integer
        Dim fTotalPositionSize As Double
    End Structure
    ''' <summary>
    ''' All three fields are Short, so no bucket bound or count can exceed 32,767.
    ''' </summary>
    Public Structure typeDistribution
        Dim nMin As Short
        Dim nMax As Short
        Dim nCount As Short
    End Structure
    ''' <summary>
    ''' nDays is Short, so a span longer than 32,767 days does not fit, and dDate defaults to 1
    ''' January 0001 until set.
    ''' </summary>
    Public Structure typeTrades
        ' Individuals
        Dim lBuyID As Integer
        Dim sShareName As String
        Dim dDate As Date
        Dim fOutAmt As Double
        Dim fInAmt As Double
        Dim fTradeAmt As Double
        Dim nDays As Short
        'entrySignals table
        Dim lGALDEVIOEntryID As Integer
        'tradeRisk table
        Dim lTradeRiskID As Integer
        Dim fATRVE As Double
        ' Summary figures
        Dim fMargin As Double
        Dim fBrokerage As Double
        Dim fTotalMargin As Double
        Dim fTradeValue As Double
        Dim fExposure As Double
        Dim fCosts As Double
        Dim fLeverage As Double
    End Structure
    ''' <summary>
    ''' The profit and loss sides mirror each other field for field: a Short count plus Double
    ''' totals for amount, out amount, trade amount, margin and exposure.
    ''' </summary>
    Public Structure typeTradesSum
        'Proft/Loss
        ' Summary Figures
        Dim nProfCount As Short
        Dim fProfAmt As Double
        Dim fProfOutAmt As Double
        Dim fProfTradeAmt As Double
        Dim nLossCount As Short
        Dim fLossAmt As Double
        Dim fLossOutAmt As Double
        Dim fLossTradeAmt As Double
        Dim fProfMargin As Double
        Dim fLossMargin As Double
        Dim fProfitExposure As Double
        Dim fLossExposure As Double
    End Structure

End Module
