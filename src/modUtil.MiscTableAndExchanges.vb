' Holds database upkeep and small helpers for a trading program. It makes one-off schema changes
' on the shared DAO database dbRalsaVel and totals the quantities for a buy from the pyramid and
' sell tables. It also resets the market ID when JSX is the only enabled exchange, sets up list
' view columns according to leverage, and steps a splash progress bar. The schema routines inspect
' the current table layout first, so a change already made is not redone. Quantity totals come in
' two forms, one summing with SQL and one summing a loaded list with LINQ. ListExchanges,
' tPortSettings and clmX are read from module state rather than passed in.
Option Strict Off
Option Explicit On

Imports RalsaVel.Functions
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module modUtil

    ''' <summary>
    ''' Also used as the ordinal position of the rebuilt HedgeFactor field in
    ''' ModifyHedgeFactorField.
    ''' </summary>
    Public Const PROCESS_STATS_PARTIAL_SELLS As Integer = 11
    Public Const PROCESS_FINANCIAL_STATEMENT As Integer = 12
    ''' <summary>
    ''' Codes matched in ConvertExchangeToDatabase, where the last four all map to the same data
    ''' source.
    ''' </summary>
    Public Const ASE_EXCHANGE As String = "XASX"
    Public Const XNAS_EXCHANGE As String = "XNAS"
    Public Const XNYS_EXCHANGE As String = "XNYS"
    Public Const XASE_EXCHANGE As String = "XASE"
    Public Const ARCX_EXCHANGE As String = "ARCX"

    Public Enum WatchListEnum
        DoNothing = 0
        Delete
        Portfolio
        Prospects
    End Enum

    ''' <summary>
    ''' Migrates tblMiscEntries on the first run and prunes it on later runs. If TheNewText is
    ''' missing, it is added and filled from TheText, then TheText is dropped; no rows are deleted
    ''' on that call. Once the column exists, each call deletes the rows whose ID is in the fixed
    ''' list below, and deleting an ID already gone does nothing.
    ''' </summary>
    Public Sub CleanMiscTable()

        Dim bExists As Boolean
        Dim i As Short
        Dim lMiscKey() As Short
        Dim sSQL As String
        Dim TBD As DAO.TableDef

        ' Sixteen slots, indices 0 to 15, one for each ID deleted below.
        ReDim lMiscKey(15)

        TBD = dbRalsaVel.TableDefs("tblMiscEntries")
        With TBD
            For i = 0 To .Fields.Count - 1
                If .Fields(i).Name = "TheNewText" Then
                    bExists = True
                    Exit For
                End If
            Next
        End With
        TBD = Nothing

        If bExists = False Then
            ' These three statements must run in this order. The copy needs both columns present,
            ' and dropping TheText before the copy would lose its text.
            dbRalsaVel.Execute("ALTER TABLE tblMiscEntries ADD COLUMN TheNewText Text(255)")
            dbRalsaVel.Execute("UPDATE tblMiscEntries SET TheNewText = TheText")
            dbRalsaVel.Execute("ALTER TABLE tblmiscEntries DROP COLUMN TheText")
        Else

            lMiscKey(0) = 30
            lMiscKey(1) = 40
            lMiscKey(2) = 41
            lMiscKey(3) = 42
            lMiscKey(4) = 43
            lMiscKey(5) = 44
            lMiscKey(6) = 60
            lMiscKey(7) = NEW_BUY_PROSPECT
            lMiscKey(8) = NEW_PYRAMID_PROSPECT
            lMiscKey(9) = NEW_SELL_PROSPECT
            lMiscKey(10) = 350
            lMiscKey(11) = 450
            lMiscKey(12) = 500
            lMiscKey(13) = 21
            lMiscKey(14) = 22
            lMiscKey(15) = 23

            ' UBound keeps the loop in step with the ReDim size, so this issues 16 DELETE
            ' statements.
            For i = 0 To UBound(lMiscKey)
                sSQL = "DELETE FROM tblMiscEntries WHERE ID = " & lMiscKey(i)
                dbRalsaVel.Execute(sSQL)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Totals Quantity over every tblPyramids row for the buy, so rows of 100 and 50 give 150. SUM
    ''' over no matching rows returns one row holding Null, which becomes 0.
    ''' </summary>
    Public Function GetPyramidQty(ByVal lBuyID As Integer) As Integer

        Dim SQLStr As String
        Dim rs As DAO.Recordset

        SQLStr = "SELECT SUM(Quantity) AS Qty FROM tblPyramids WHERE BuyID = " & lBuyID
        rs = dbRalsaVel.OpenRecordset(SQLStr)
        If IsDBNull(rs.Fields("Qty").Value) = False Then
            ' With Option Strict Off the field value is converted to Integer at run time.
            GetPyramidQty = rs.Fields("Qty").Value
        Else
            GetPyramidQty = 0
        End If

        rs.Close()

    End Function
    ''' <summary>
    ''' In-memory counterpart of GetPyramidQty over an already loaded list. Sum of no matches is 0,
    ''' and the result is Long.
    ''' </summary>
    Private Function GetPyramidQuantity(ListPyramids As List(Of DDPyramids), BuyID As Integer) As Long
        Return (From p In ListPyramids Where p.BuyID = BuyID Select p.Quantity).Sum
    End Function

    ''' <summary>
    ''' Same pattern as GetPyramidQty but over tblSells; no matching rows gives Null and so 0.
    ''' </summary>
    Public Function GetLightenQty(ByVal lBuyID As Integer) As Integer

        Dim SQLStr As String
        Dim rs As DAO.Recordset

        SQLStr = "SELECT SUM(Quantity) AS Qty FROM tblSells WHERE BuyID = " & lBuyID
        rs = dbRalsaVel.OpenRecordset(SQLStr)
        If IsDBNull(rs.Fields("Qty").Value) = False Then
            GetLightenQty = rs.Fields("Qty").Value
        Else
            GetLightenQty = 0
        End If

        rs.Close()

    End Function

    ''' <summary>
    ''' In-memory counterpart of GetLightenQty; no matching sells gives 0.
    ''' </summary>
    Private Function GetLightenQuantity(ListSells As List(Of DDSells), BuyID As Integer) As Long
        Return (From p In ListSells Where p.BuyID = BuyID Select p.Quantity).Sum
    End Function

    ''' <summary>
    ''' Makes HedgeFactor in tblHedgeBuys a Double and does nothing if it already is one. Otherwise
    ''' the type changes by copy and swap: a Double column is added, the values are copied in, the
    ''' old column is deleted, and the new one takes the old name.
    ''' </summary>
    Public Sub ModifyHedgeFactorField()

        Dim TBD As DAO.TableDef
        Dim Fld As DAO.Field

        TBD = dbRalsaVel.TableDefs("tblHedgeBuys")

        For Each Fld In TBD.Fields
            If Fld.Name = "HedgeFactor" Then
                ' Exit Sub ends the routine with no change. Exit For only leaves the scan and goes
                ' on to rebuild the field.
                If Fld.Type = DAO.DataTypeEnum.dbDouble Then
                    Exit Sub
                Else
                    Exit For
                End If
            End If
        Next
        Fld = Nothing

        Fld = TBD.CreateField("MyFieldNew", DAO.DataTypeEnum.dbDouble)
        Fld.OrdinalPosition = PROCESS_STATS_PARTIAL_SELLS
        TBD.Fields.Append(Fld)
        ' The copy runs before the delete so the values survive the swap.
        dbRalsaVel.Execute("Update tblHedgeBuys Set MyFieldNew=HedgeFactor")
        TBD.Fields.Delete("HedgeFactor")
        ' Refresh makes Fields reflect the delete before MyFieldNew is looked up and renamed, and
        ' again after the rename.
        TBD.Fields.Refresh()
        TBD.Fields("MyFieldNew").Name = "HedgeFactor"
        TBD.Fields.Refresh()
        TBD = Nothing
        Fld = Nothing

    End Sub

    ''' <summary>
    ''' Sets MarketID to 20 on every portfolio when at least one enabled exchange is JSX and no
    ''' enabled exchange is anything else; disabled exchanges are ignored. With JSX enabled and XNAS
    ''' disabled, the update runs. With both enabled, or with none enabled, nothing changes.
    ''' </summary>
    Public Sub UpdateJSXMarketID()

        Dim JSXFound As Boolean
        Dim AllJSX As Boolean = True
        Dim SQLStr As String

        AllJSX = True
        For Each exch In ListExchanges

            If exch.ExchangeEnabled And exch.ExchangeName = JSX_EXCHANGE Then JSXFound = True
            ' Leaving at the first enabled non-JSX exchange is enough, because one such exchange
            ' already rules out the update.
            If exch.ExchangeEnabled And exch.ExchangeName <> JSX_EXCHANGE Then
                AllJSX = False
                Exit For
            End If

        Next

        If JSXFound And AllJSX Then
            SQLStr = "UPDATE tblPortfolios SET MarketID = 20"
            dbRalsaVel.Execute(SQLStr)
        End If

    End Sub

    ''' <summary>
    ''' Appends headings to both views without clearing them, so they should start with no columns;
    ''' widths are given in twips and converted to pixels. Leverage columns appear only when the
    ''' portfolio is leveraged and its market allows leverage. Trade details then has 16 columns
    ''' instead of 13 (plus 2 with weighting), and transactions has 11 instead of 8.
    ''' </summary>
    Public Sub SetLVColumnHeadings(lvTradeDetails As ListView, lvTransactions As ListView, bShowWeighting As Boolean)

        Dim bLeverageAvailable As Boolean
        bLeverageAvailable = Functions.ExchangeEnabledForLeverage(tPortSettings.MarketID)

        ' Stock details column headings
        clmX = lvTradeDetails.Columns.Add("", "", VB6.TwipsToPixelsX(300))
        clmX = lvTradeDetails.Columns.Add("", "Date", VB6.TwipsToPixelsX(1050))
        clmX = lvTradeDetails.Columns.Add("", "Code", VB6.TwipsToPixelsX(625), HorizontalAlignment.Center, "")
        clmX = lvTradeDetails.Columns.Add("", "Name", VB6.TwipsToPixelsX(1200))
        clmX = lvTradeDetails.Columns.Add("", "Sector", VB6.TwipsToPixelsX(1950))
        clmX = lvTradeDetails.Columns.Add("Risk", "Risk", VB6.TwipsToPixelsX(600))
        clmX = lvTradeDetails.Columns.Add("", "Qty ", VB6.TwipsToPixelsX(900), HorizontalAlignment.Right, "")
        clmX = lvTradeDetails.Columns.Add("", "Avg Price", VB6.TwipsToPixelsX(875), HorizontalAlignment.Right, "")
        ' The same test guards every leverage-only heading in both views, so the two layouts stay
        ' consistent.
        If tPortSettings.Leveraged And bLeverageAvailable Then
            clmX = lvTradeDetails.Columns.Add("", "Margin Allocated", VB6.TwipsToPixelsX(1200), HorizontalAlignment.Right, "")
            clmX = lvTradeDetails.Columns.Add("", "Current MVR", VB6.TwipsToPixelsX(1100), HorizontalAlignment.Center, "")
        Else
            clmX = lvTradeDetails.Columns.Add("", "Allocated", VB6.TwipsToPixelsX(1375), HorizontalAlignment.Right, "")
        End If
        clmX = lvTradeDetails.Columns.Add("", "Current Price", VB6.TwipsToPixelsX(1100), HorizontalAlignment.Right, "")
        clmX = lvTradeDetails.Columns.Add("", "Market Value", VB6.TwipsToPixelsX(1200), HorizontalAlignment.Right, "")
        clmX = lvTradeDetails.Columns.Add("", "Profit", VB6.TwipsToPixelsX(1200), HorizontalAlignment.Right, "")
        If tPortSettings.Leveraged And bLeverageAvailable Then
            clmX = lvTradeDetails.Columns.Add("", "Profit %(R)", VB6.TwipsToPixelsX(950), HorizontalAlignment.Right, "")
            clmX = lvTradeDetails.Columns.Add("", "Profit %(L)", VB6.TwipsToPixelsX(950), HorizontalAlignment.Right, "")
            clmX = lvTradeDetails.Columns.Add("", "Profit %(M)", VB6.TwipsToPixelsX(950), HorizontalAlignment.Right, "")
        Else
            clmX = lvTradeDetails.Columns.Add("", "Profit %", VB6.TwipsToPixelsX(900), HorizontalAlignment.Right, "")
        End If

        If bShowWeighting Then
            clmX = lvTradeDetails.Columns.Add("", "Move %", VB6.TwipsToPixelsX(900), HorizontalAlignment.Right, "")
            clmX = lvTradeDetails.Columns.Add("", "Weighting", VB6.TwipsToPixelsX(900), HorizontalAlignment.Right, "")
        End If

        ' Set up the Transactions list view column headings
        clmX = lvTransactions.Columns.Add("", "Date", VB6.TwipsToPixelsX(1000))
        clmX = lvTransactions.Columns.Add("", "Transaction", VB6.TwipsToPixelsX(1100), HorizontalAlignment.Center, "")
        clmX = lvTransactions.Columns.Add("", "Signal", VB6.TwipsToPixelsX(1600))
        clmX = lvTransactions.Columns.Add("", "Qty", VB6.TwipsToPixelsX(900))
        clmX = lvTransactions.Columns.Add("", "Price", VB6.TwipsToPixelsX(950), HorizontalAlignment.Right, "")
        clmX = lvTransactions.Columns.Add("", "Costs", VB6.TwipsToPixelsX(875), HorizontalAlignment.Right, "")
        clmX = lvTransactions.Columns.Add("", "Trade Value", VB6.TwipsToPixelsX(1100), HorizontalAlignment.Right, "")
        If tPortSettings.Leveraged And bLeverageAvailable Then
            clmX = lvTransactions.Columns.Add("", "MVR", VB6.TwipsToPixelsX(600), HorizontalAlignment.Center, "")
            clmX = lvTransactions.Columns.Add("", "Margin Value", VB6.TwipsToPixelsX(1200), HorizontalAlignment.Right, "")
            clmX = lvTransactions.Columns.Add("", "Margin Balance", VB6.TwipsToPixelsX(1300), HorizontalAlignment.Right, "")
        End If
        clmX = lvTransactions.Columns.Add("", "Comments", VB6.TwipsToPixelsX(4750))

    End Sub

    ''' <summary>
    ''' Steps the bar by one and stops at Maximum, since a ProgressBar rejects a Value above it.
    ''' DoEvents lets the splash repaint while the caller keeps the UI thread busy.
    ''' </summary>
    Public Sub UpdateMainSplashProgressBar(ByRef pb As ProgressBar)

        If pb.Value + 1 > pb.Maximum Then Exit Sub
        pb.Value += 1
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Maps an exchange code to a data source. A code not listed falls through and returns the
    ''' enum's default value.
    ''' </summary>
    Private Function ConvertExchangeToDatabase(Exchange As String) As pdu.dataapi.Database

        Select Case Exchange
            Case ASE_EXCHANGE
                Return pdu.dataapi.Database.ASE
            Case JSX_EXCHANGE
                Return pdu.dataapi.Database.JSX
            Case XNAS_EXCHANGE, XNYS_EXCHANGE, XASE_EXCHANGE, ARCX_EXCHANGE
                Return pdu.dataapi.Database.NASDAQAMEXNYSE
        End Select

    End Function

End Module
