' Totals a portfolio's value from its adjustments, buys, pyramids, sells and hedges, and adds
' adjustment and closed-hedge rows to a transaction recordset supplied by the caller. All queries
' and list loads are scoped by tPortSettings (its PortfolioID or Exchange), and DAO queries run
' through dbRalsaVel. DoCalculatePortfolioValue works like a cash ledger: money paid out is
' subtracted, money received is added, and open positions are then valued at their latest close
' price. Its results go only into the globals g_fHedgePL, g_fPortfolioValue and g_bReloadMargins.
' Option Strict Off allows the late-bound field comparisons and arithmetic on DAO Field values
' used throughout.
Option Strict Off
Option Explicit On

Imports EntityLayerTM
Imports pdu.dataapi

Partial Module modUtil

    Public Const BROKERAGE As String = "Brokerage"
    Public Const NEW_PYRAMID_PROSPECT As Integer = 200
    Public Const NEW_SELL_PROSPECT As Integer = 300


    ''' <summary>
    ''' Appends one row to rsTrans for each adjustment of the current portfolio, joined to its type
    ''' name; the caller must pass an open, updatable recordset with the fields written below.
    ''' </summary>
    Private Sub TransAddAdjustments(ByRef rsTrans As DAO.Recordset)
        Dim sSQL As String
        Dim rsAdjustments As DAO.Recordset
        Dim nProgress As Integer
        Try
            'Build the SQL
            sSQL = "SELECT tblAdjustments.TypeID as TypeID, tblAdjustments.Date as AdjDate, tblAdjustments.Amount as Amount, tblAdjustments.[Share Code] as SXCode, tblAdjustments.Comments as Comments, tblAdjustType.Name AS AdjName " & "FROM tblAdjustments, tblAdjustType " & "WHERE tblAdjustType.ID = tblAdjustments.TypeID AND tblAdjustments.PortfolioID = " & tPortSettings.PortfolioID
            'Open the query
            rsAdjustments = dbRalsaVel.OpenRecordset(sSQL)

            'Go through the recordset
            Do While Not rsAdjustments.EOF
                nProgress = 50
                ' Type 50 adjustments produce no row at all. Types outside 10, 20, 30, 40, 60 and
                ' 70 still get a row, but its Type field is left unset.
                If rsAdjustments.Fields("TypeID").Value <> 50 Then
                    'Add a new record
                    rsTrans.AddNew()
                    'Add the date
                    rsTrans.Fields("Date").Value = rsAdjustments.Fields("AdjDate").Value
                    nProgress = 80
                    If rsAdjustments.Fields("TypeID").Value = 10 Then
                        nProgress = 90
                        rsTrans.Fields("Type").Value = rsAdjustments.Fields("AdjName").Value
                        nProgress = 100
                    ElseIf rsAdjustments.Fields("TypeID").Value = 20 Then
                        rsTrans.Fields("Type").Value = rsAdjustments.Fields("AdjName").Value
                    ElseIf rsAdjustments.Fields("TypeID").Value = 30 Then
                        rsTrans.Fields("Type").Value = rsAdjustments.Fields("AdjName").Value
                    ElseIf rsAdjustments.Fields("TypeID").Value = 40 Then
                        nProgress = 150
                        rsTrans.Fields("Type").Value = rsAdjustments.Fields("AdjName").Value
                    ElseIf rsAdjustments.Fields("TypeID").Value = 60 Then
                        rsTrans.Fields("Type").Value = rsAdjustments.Fields("AdjName").Value
                        nProgress = 180
                    ElseIf rsAdjustments.Fields("TypeID").Value = 70 Then
                        nProgress = 190
                        rsTrans.Fields("Type").Value = rsAdjustments.Fields("AdjName").Value
                        nProgress = 200
                    End If
                    ' Price and Total both take the amount and Qty is 1, so Price times Qty equals
                    ' Total; an adjustment of 500 becomes Price 500, Qty 1, Total 500.
                    rsTrans.Fields("Total").Value = rsAdjustments.Fields("Amount").Value
                    'The price is the same as the total
                    rsTrans.Fields("Price").Value = rsAdjustments.Fields("Amount").Value
                    'And the qty is 1
                    rsTrans.Fields("Qty").Value = 1
                    'Is there a Share Code
                    If rsAdjustments.Fields("SXCode").Value = "" Then
                        nProgress = 250
                        ' An empty share code is stored as a single space, the same filler used
                        ' for the other text fields below.
                        rsTrans.Fields("ShareCode").Value = " "
                    Else
                        rsTrans.Fields("ShareCode").Value = rsAdjustments.Fields("SXCode").Value
                        nProgress = 280
                    End If
                    nProgress = 290
                    'set default
                    rsTrans.Fields("Sectorname").Value = " "
                    nProgress = 300
                    'Set the GALDEVIOCode to nothing
                    rsTrans.Fields("GALDEVIOCode").Value = " "
                    rsTrans.Fields("ShareName").Value = " "
                    'Add the comment
                    rsTrans.Fields("Comments").Value = rsAdjustments.Fields("Comments").Value
                    'Update the table
                    rsTrans.Update()
                End If
                nProgress = 350
                'Move to the next record
                rsAdjustments.MoveNext()
            Loop
        Catch ex As Exception
            ' An error ends the loop early, and rows already written by Update stay in rsTrans.
            MessageBox.Show("Error getting Adjustments information" & vbLf & vbLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on both success and failure, so the adjustments query is always closed.
            If rsAdjustments IsNot Nothing Then rsAdjustments.Close()
        End Try
    End Sub



    ''' <summary>
    ''' Adds one "Hedge" row to rsTrans for each fully sold hedge buy of the current portfolio;
    ''' brokerage, interest and margin are written as 0, and the whole result goes into Total.
    ''' </summary>
    Public Sub TransAddAHedge(ByRef rsTrans As DAO.Recordset)
        Dim rsHedgeBuys As DAO.Recordset = Nothing
        Dim rsHedgeSells As DAO.Recordset = Nothing
        Try
            Dim sSQL As String
            Dim nTotal As Double

            'Build the SQL
            sSQL = "SELECT * " & "FROM tblHedgeBuys " & "WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND AllSold = true"
            'make sure we only include closed positions

            'Open the Recordset
            rsHedgeBuys = dbRalsaVel.OpenRecordset(sSQL)

            Do While Not rsHedgeBuys.EOF
                sSQL = "SELECT tblHedgeSells.TransDate as TransDate, tblHedgeSells.Price as Price, tblHedgeSells.Quantity as Quantity, tblHedgeExitSignals.ExitName As ExitName " & "FROM tblHedgeSells, tblHedgeExitSignals " & "WHERE tblHedgeSells.BuyID = " & rsHedgeBuys.Fields("ID").Value & " AND " & "tblHedgeSells.ExitSignalID = tblHedgeExitSignals.ID"
                ' Only the current (first) row of this sell query is read below, so a buy with
                ' several sells still produces a single transaction row.
                rsHedgeSells = dbRalsaVel.OpenRecordset(sSQL)

                'Add a new record
                rsTrans.AddNew()
                'Add the date
                rsTrans.Fields("Date").Value = rsHedgeSells.Fields("TransDate").Value
                'Add the type
                rsTrans.Fields("Type").Value = "Hedge"

                'Add the galdevio code
                rsTrans.Fields("GALDEVIOCode").Value = rsHedgeSells.Fields("ExitName").Value

                'Add the stockcode
                rsTrans.Fields("ShareCode").Value = rsHedgeBuys.Fields("ShareCode").Value
                'Add the sharename
                rsTrans.Fields("ShareName").Value = rsHedgeBuys.Fields("ShareName").Value
                'Add the sector
                rsTrans.Fields("Sectorname").Value = " "
                'Add the price
                rsTrans.Fields("Price").Value = rsHedgeSells.Fields("Price").Value
                'Add the quantity
                rsTrans.Fields("Qty").Value = rsHedgeSells.Fields("Quantity").Value
                'Add the brokerage
                rsTrans.Fields("BROKERAGE").Value = 0
                'Add the total = (buyqty * buyprice) - (sellqty * sellprice) + buyinterest
                nTotal = rsHedgeBuys.Fields("Quantity").Value * rsHedgeBuys.Fields("Price").Value
                ' Buy cost minus sell proceeds plus buy interest; for example, buying 100 at 2.00
                ' (200), selling 100 at 1.80 (180) with 5 interest gives 200 - 180 + 5 = 25.
                nTotal = nTotal - (rsHedgeSells.Fields("Quantity").Value * rsHedgeSells.Fields("Price").Value) + rsHedgeBuys.Fields("Interest").Value
                rsTrans.Fields("Total").Value = nTotal
                'Add the interest
                rsTrans.Fields("Interest").Value = 0
                'Add the margin
                rsTrans.Fields("Margin").Value = 0

                'Add the comment
                rsTrans.Fields("Comments").Value = " "

                'Update the table
                rsTrans.Update()

                'Close the Recordset
                rsHedgeSells.Close()
                ' Set to Nothing after closing so that the Finally block does not close this
                ' recordset a second time.
                rsHedgeSells = Nothing

                'Move to the next record
                rsHedgeBuys.MoveNext()
            Loop

            'Close the recordset
            rsHedgeBuys.Close()
            ' Cleared for the same reason as the sells recordset, leaving the Finally block to
            ' close only what an exception left open.
            rsHedgeBuys = Nothing
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure " & "TransAddAHedge" & " of Module " & "modUtil" & vbLf & vbLf & "Please contact Fabrikam Support with this error message", MsgBoxStyle.Exclamation)
        Finally
            If rsHedgeSells IsNot Nothing Then rsHedgeSells.Close()
            If rsHedgeBuys IsNot Nothing Then rsHedgeBuys.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets the shared process type before showing frmProgress modally; ShowDialog blocks until the
    ''' progress form closes.
    ''' </summary>
    Public Sub CalculatePortfolioValue()
        m_nProcessType = ProcessType.PortfolioValue
        Dim f As New frmProgress
        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' Computes the portfolio value and moves pb through nine steps. If ShowNoPriceMessage is True,
    ''' a missing close price is reported and that position is left out of the total.
    ''' </summary>
    Public Sub DoCalculatePortfolioValue(pb As ProgressBar, Optional ShowNoPriceMessage As Boolean = False)

        Dim fHoldingValue As Double
        Dim fCashValue As Double
        Dim closeValue As Double
        Dim shares As Double
        Dim nTotalShares As Integer

        Dim MsgDividends As String = ""
        Dim sw As New Stopwatch
        Try

            ' Matches the nine pb.Value increments below, so the bar ends exactly full when every
            ' step succeeds.
            pb.Maximum = 9
            pb.Value = 0

            Dim Adjs As New List(Of DDAdjustments)
            Adjs = clsDrawdown.GetListAdjustments()


            ' Adjustment types 10, 30 and 40 add to cash and types 20, 60 and 70 subtract; with
            ' 10,000 in and 1,000 out, the cash starts at 9,000.
            fCashValue = Adjs.Where(Function(a) a.AdjustmentTypeID = 10 Or a.AdjustmentTypeID = 30 Or a.AdjustmentTypeID = 40).Sum(Function(a) a.Amount)
            fHoldingValue = fCashValue
            pb.Value += 1
            fCashValue -= Adjs.Where(Function(a) a.AdjustmentTypeID = 20 Or a.AdjustmentTypeID = 60 Or a.AdjustmentTypeID = 70).Sum(Function(a) a.Amount)
            fHoldingValue = Adjs.Where(Function(a) a.AdjustmentTypeID = 20 Or a.AdjustmentTypeID = 60 Or a.AdjustmentTypeID = 70).Sum(Function(a) a.Amount)
            pb.Value += 1
            Dim Buys As New List(Of DDBuys)
            Buys = clsDrawdown.GetListBuys()
            ' Every buy is charged, including fully sold ones, because their sales are credited
            ' separately through Sells below.
            fCashValue -= Buys.Sum(Function(b) b.Price * b.Quantity + b.Brokerage + b.Interest)
            fHoldingValue = Buys.Sum(Function(b) b.Price * b.Quantity)
            pb.Value += 1
            Dim Pyramids As New List(Of DDPyramids)
            Pyramids = clsDrawdown.GetListPyramids()

            fCashValue -= Pyramids.Sum(Function(p) p.Price * p.Quantity + p.Brokerage)
            fHoldingValue = Pyramids.Sum(Function(p) p.Price * p.Quantity)
            pb.Value += 1
            Dim Sells As New List(Of DDSells)
            Sells = clsDrawdown.GetListSells()
            ' Sale proceeds are credited net of brokerage, so selling 100 at 3.00 with 10
            ' brokerage adds 290.
            fCashValue += Sells.Sum(Function(s) s.Price * s.Quantity - s.Brokerage)
            fHoldingValue = Sells.Sum(Function(s) s.Price * s.Quantity - s.Brokerage)
            fHoldingValue = Sells.Sum(Function(s) s.Price * s.Quantity)
            fHoldingValue = Sells.Sum(Function(s) s.Brokerage)
            pb.Value += 1


            Dim dividends As New List(Of DividendInfo)
            Dim db = ConvertExchangeToDatabase(tPortSettings.Exchange)
            ' Dividends are fetched only when the exchange's database is available; otherwise an
            ' empty list reaches CheckDividends and CheckDivPaidDate.
            If ngDB.DBAvailable(db) Then
                ' Covers dividends from one year before today up to today.
                Dim fromDate = DateAdd(DateInterval.Year, -1, Date.Today)
                dividends = ngDB.GetDividendInfo(db, fromDate, Date.Today)
            End If

            Dim OpenBuys As New List(Of DDBuys)
            OpenBuys = (From b In Buys Where b.AllSold = False Select b).ToList()

            fHoldingValue = 0
            For Each ob As DDBuys In OpenBuys
                ' Remaining shares for a buy: 1,000 bought plus 500 pyramided minus 300 lightened
                ' gives 1,200, and at a 2.50 close 3,000 is added to the cash figure.
                nTotalShares = ob.Quantity + GetPyramidQuantity(Pyramids, ob.BuyID) - GetLightenQuantity(Sells, ob.BuyID)
                If nTotalShares > 0 Then
                    closeValue = modNorgate.GetClosePrice(ob.AssetID, ob.DB, False, Date.MinValue)
                    ' A zero price is skipped only when the message is requested; otherwise the
                    ' position is still added, contributing 0.
                    If closeValue = 0 And ShowNoPriceMessage = True Then
                        MessageBox.Show("Unable to locate the current close price for " & ob.Code, "Price Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        fHoldingValue += nTotalShares * closeValue
                        fCashValue += nTotalShares * closeValue
                        shares += nTotalShares * closeValue
                    End If
                End If

                'Check if the share has gone ex-div and if so add it to the list
                If ob.ExDivFlag = False And ob.AllSold = False Then
                    MsgDividends = MsgDividends & CheckDividends(ob.AssetID, ob.BuyDate, ob.ExDivFlag, False, dividends, ob.Code)
                End If

            Next

            pb.Value += 1

            '***********Hedge entries
            Dim ListHedgeEntries As New List(Of DDBuys)
            ListHedgeEntries = clsDrawdown.GetListHedgeEntries(ListHedgeEntries)

            ' Hedge entries work in reverse to buys: entry proceeds plus interest are credited,
            ' and exits are charged with brokerage.
            fCashValue += ListHedgeEntries.Sum(Function(b) b.Price * b.Quantity + b.Interest)
            pb.Value += 1
            '**************Hedge Exits
            Dim ListHedgeExits As New List(Of DDSells)

            ListHedgeExits = clsDrawdown.GetListHedgeExits(ListHedgeExits)

            fCashValue -= ListHedgeExits.Sum(Function(s) (s.Price * s.Quantity + s.Brokerage))
            pb.Value += 1
            '*************close out all the open hedges
            Dim ListOpenHedges As New List(Of DDBuys)
            ListOpenHedges = (From b In ListHedgeEntries Where b.AllSold = False Select b).ToList()
            'see if any hedge is currently open and adjust for these
            For Each h As DDBuys In ListOpenHedges
                If h.Quantity > 0 Then
                    closeValue = modNorgate.GetClosePrice(h.AssetID, h.DB, False, Date.MinValue)
                    If closeValue = 0 And ShowNoPriceMessage = True Then
                        MessageBox.Show("Unable to locate the current close price for " & h.Code, "Price Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ' An open hedge is charged its current cost to close; entering 100 at 10
                        ' (+1,000) and closing at 9 (-900) leaves +100.
                        fCashValue = fCashValue - (h.Quantity * closeValue)
                        ' shares accumulates the positive market value of both long holdings and
                        ' open hedges; it is passed to CheckMaximumMarketValue.
                        shares += h.Quantity * closeValue
                    End If
                End If
            Next
            pb.Value += 1

            g_fHedgePL = OpenHedgePL()
            ' The stored portfolio value is the cash figure minus whatever OpenHedgePL returns,
            ' which is also kept in g_fHedgePL.
            g_fPortfolioValue = fCashValue - g_fHedgePL

            If MsgDividends <> "" Then
                Dim HoldingMsg As String
                HoldingMsg = "The following stock(s) in your portfolio have gone Ex-Dividend:" & vbLf & vbLf & MsgDividends
                MessageBox.Show(HoldingMsg, "Dividends", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            CheckDivPaidDate(dividends)
            ' Set only after a successful run, together with the two values above.
            g_bReloadMargins = True

            clsGALDEVIOLite.CheckMaximumMarketValue(shares)
            sw.Stop()
        Catch ex As Exception
            ' On an error before the assignments above, the globals keep their previous values and
            ' pb stops partway.
            MessageBox.Show("There was an error calculating the Portfolio Value" & vbLf & vbLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Module
