' Builds watch-list files from the current portfolio's open buys or from rows selected in a list
' view, and sorts sell records into full sells and lightens. Each watch list is first written to a
' temporary file in one detected application's data folder. Any existing target is then deleted,
' and the file is copied or moved into the WatchLists folder under roaming AppData for each
' detected application. The routines share globals: tPortSettings gives the portfolio, series,
' market and exchange, dbRalsaVel is the open DAO database, and g_GPSFound and g_BCFound decide
' which destinations apply. CheckDivPaidDate only picks up buys whose ExDivFlag was already set,
' which CheckDividends does in its ex-date mode.
Option Strict Off
Option Explicit On

Imports DAO
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports EntityLayerTM
Imports System.Linq
Imports pdu
Imports pdu.dataapi
Imports RalsaVel.Functions

Partial Module modUtil

    ''' <summary>
    ''' Exchange codes that SetAppFormats compares with tPortSettings.Exchange and GetMarketID
    ''' compares with the requested exchange.
    ''' </summary>
    Public Const JSX_EXCHANGE As String = "JSX"
    Public Const USA_EXCHANGE As String = "USA"


    ''' <summary>
    ''' Writes the AssetID of every open buy in the current portfolio to 'SPATM -
    ''' &lt;SeriesName&gt;.watch'. bShowMessage only controls the confirmation box. PortfolioDeleted
    ''' picks the value written under [GENERAL]: 1 when True and 2 when False, while CreateWatchList
    ''' writes 3.
    ''' </summary>
    Public Sub CreateSeriesCurrentHoldings(ByVal bShowMessage As Boolean, ByVal PortfolioDeleted As Boolean)

        ' Purpose : Create a watch list based on a portfolio.

        Dim rs As DAO.Recordset
        Dim StrSQL As String
        Dim sCopyFileName As String
        Dim sGPSWatchList, sGPSWatchListPath As String
        Dim sBCWatchList, sBCWatchListPath As String
        Dim sWatchListName As String

        ' The final destinations sit under the user's roaming AppData folder, one per application.
        ' The temporary file goes into the folder held in g_GPSApplicationDataFolder or
        ' g_BCApplicationDataFolder instead.
        sGPSWatchListPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GPS\WatchLists\"
        sBCWatchListPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\BeyondCharts\WatchLists\"
        ' Each folder is created only for an application that was detected, so the later write,
        ' copy and move do not fail on a missing directory.
        If g_GPSFound = True And System.IO.Directory.Exists(sGPSWatchListPath) = False Then My.Computer.FileSystem.CreateDirectory(sGPSWatchListPath)
        If g_BCFound = True And System.IO.Directory.Exists(sBCWatchListPath) = False Then My.Computer.FileSystem.CreateDirectory(sBCWatchListPath)
        If g_GPSFound = True And System.IO.Directory.Exists(g_GPSApplicationDataFolder & "\WatchLists\") = False Then My.Computer.FileSystem.CreateDirectory(g_GPSApplicationDataFolder & "\WatchLists\")
        If g_BCFound = True And System.IO.Directory.Exists(g_BCApplicationDataFolder & "\WatchLists\") = False Then My.Computer.FileSystem.CreateDirectory(g_BCApplicationDataFolder & "\WatchLists\")

        sGPSWatchList = sGPSWatchListPath & "SPATM - " & tPortSettings.SeriesName & ".watch"
        sBCWatchList = sBCWatchListPath & "SPATM - " & tPortSettings.SeriesName & ".watch"
        ' GPS takes priority when both applications are found, so the temporary file lands in the
        ' GPS data folder. If neither is found, the sub returns before any file is written.
        If g_GPSFound = True Then
            sCopyFileName = g_GPSApplicationDataFolder & "\WatchLists\SPATM - " & tPortSettings.SeriesName & ".tmp"
            sWatchListName = tPortSettings.SeriesName & ".watch"
        ElseIf g_BCFound = True Then
            sCopyFileName = g_BCApplicationDataFolder & "\WatchLists\SPATM - " & tPortSettings.SeriesName & ".tmp"
            sWatchListName = tPortSettings.SeriesName & ".watch"
        Else
            Return
        End If

        Dim sw As System.IO.StreamWriter = Nothing
        ' Passing False as the append flag truncates any temporary file left from an earlier run.
        sw = New System.IO.StreamWriter(sCopyFileName, False)  'Overwrite mode
        sw.WriteLine("------------------------ Watch List --------------------------")
        sw.WriteLine("[SECURITIES]")

        ' AllSold = False keeps only open buys. One line is written per open tblBuys row, so an
        ' asset with two open buy rows appears twice, ordered by ShareCode.
        StrSQL = "SELECT AssetID FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND AllSold = False ORDER BY ShareCode"
        rs = dbRalsaVel.OpenRecordset(StrSQL)
        Do While Not rs.EOF
            sw.WriteLine(rs.Fields("AssetID").Value)
            rs.MoveNext()
        Loop
        rs.Close()

        'Check hedge
        Dim clsHedge As New HedgeCalculations
        ' HedgeCalculations is given the full database path built from the location and the file
        ' name.
        clsHedge.DBName = g_sDBLocation & g_sDBName
        ' While a hedge trade is open, an index asset is added to the list: JSE_ALSH when MarketID
        ' is 20, and AllOrdsAssetID for any other market.
        If clsHedge.IsHedgeTradeOpen(False) = True Then
            Dim nAssetId As Integer = clsHedge.GetHedgeAssetID()
            Select Case tPortSettings.MarketID
                Case 20
                    sw.WriteLine(JSE_ALSH)
                Case Else
                    sw.WriteLine(AllOrdsAssetID)
            End Select
        End If

        ' The section headers and their order match those written by CreateWatchList; only
        ' [SECURITIES] and [GENERAL] get content.
        sw.WriteLine("[SECTORS]")
        sw.WriteLine("[WATCHLIST]")
        sw.WriteLine("[GENERAL]")
        If PortfolioDeleted Then
            sw.WriteLine(1)
        Else
            sw.WriteLine(2)
        End If

        ' Closing the writer flushes the file before it is copied or moved.
        sw.Close()

        ' Existing targets are deleted first, because File.Copy without the overwrite flag and
        ' File.Move both throw when the destination already exists.
        If g_GPSFound = True Then
            If File.Exists(sGPSWatchList) = True Then File.Delete(sGPSWatchList)
        End If
        If g_BCFound = True Then
            If File.Exists(sBCWatchList) = True Then File.Delete(sBCWatchList)
        End If
        ' With both applications present, the copy leaves the temporary file in place so the move
        ' can deliver it to the second folder and remove it.
        If g_GPSFound = True And g_BCFound = True Then
            File.Copy(sCopyFileName, sGPSWatchList)
            File.Move(sCopyFileName, sBCWatchList)
        ElseIf g_GPSFound = True Then
            File.Move(sCopyFileName, sGPSWatchList)
        ElseIf g_BCFound = True Then
            File.Move(sCopyFileName, sBCWatchList)
        End If

        If bShowMessage = True Then
            MessageBox.Show("A watch list called 'SPATM - " & tPortSettings.SeriesName & "' has been created.", "Watch List Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Writes the first-column text of each selected row in lv to 'SPATM -
    ''' Prospects_&lt;ProspectType&gt;.watch' and always shows a confirmation. Unselected rows are
    ''' skipped, so with no selection the [SECURITIES] section stays empty.
    ''' </summary>
    Public Sub CreateWatchList(ByVal lv As ListView, ByVal ProspectType As String)
        ' Purpose : Create a watch list based on a listview

        Dim i As Integer
        Dim sCopyFileName As String
        Dim sGPSWatchList, sGPSWatchListPath As String
        Dim sBCWatchList, sBCWatchListPath As String

        sGPSWatchListPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GPS\WatchLists\"
        sBCWatchListPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\BeyondCharts\WatchLists\"
        If g_GPSFound = True And System.IO.Directory.Exists(sGPSWatchListPath) = False Then My.Computer.FileSystem.CreateDirectory(sGPSWatchListPath)
        If g_BCFound = True And System.IO.Directory.Exists(sBCWatchListPath) = False Then My.Computer.FileSystem.CreateDirectory(sBCWatchListPath)
        If g_GPSFound = True And System.IO.Directory.Exists(g_GPSApplicationDataFolder & "\WatchLists\") = False Then My.Computer.FileSystem.CreateDirectory(g_GPSApplicationDataFolder & "\WatchLists\")
        If g_BCFound = True And System.IO.Directory.Exists(g_BCApplicationDataFolder & "\WatchLists\") = False Then My.Computer.FileSystem.CreateDirectory(g_BCApplicationDataFolder & "\WatchLists\")

        sGPSWatchList = sGPSWatchListPath & "SPATM - Prospects_" & ProspectType & ".watch"
        sBCWatchList = sBCWatchListPath & "SPATM - Prospects_" & ProspectType & ".watch"
        ' When both applications are found, the second assignment wins and the temporary file goes
        ' in the BeyondCharts folder. Unlike CreateSeriesCurrentHoldings, the temporary file keeps
        ' the .watch extension.
        If g_GPSFound = True Then sCopyFileName = g_GPSApplicationDataFolder & "\WatchLists\SPATM - Prospects_" & ProspectType & ".watch"
        If g_BCFound = True Then sCopyFileName = g_BCApplicationDataFolder & "\WatchLists\SPATM - Prospects_" & ProspectType & ".watch"
        ' This return comes after both assignments, so sCopyFileName is always set whenever
        ' writing continues.
        If g_GPSFound = False And g_BCFound = False Then Return

        Dim sw As System.IO.StreamWriter = Nothing
        sw = New System.IO.StreamWriter(sCopyFileName, False)  'Overwrite mode
        sw.WriteLine("------------------------ Watch List --------------------------")
        sw.WriteLine("[SECURITIES]")
        For i = 0 To lv.Items.Count - 1
            If lv.Items(i).Selected = True Then
                sw.WriteLine(lv.Items(i).SubItems(0).Text)
            End If
        Next i
        sw.WriteLine("[SECTORS]")
        sw.WriteLine("[WATCHLIST]")
        sw.WriteLine("[GENERAL]")
        sw.WriteLine(3)
        sw.Close()

        If g_GPSFound = True Then
            If File.Exists(sGPSWatchList) = True Then File.Delete(sGPSWatchList)
        End If

        If g_BCFound = True Then
            If File.Exists(sBCWatchList) = True Then File.Delete(sBCWatchList)
        End If

        ' Same delivery as in CreateSeriesCurrentHoldings: copy to GPS, then move to BeyondCharts,
        ' which removes the temporary file.
        If g_GPSFound = True And g_BCFound = True Then
            File.Copy(sCopyFileName, sGPSWatchList)
            File.Move(sCopyFileName, sBCWatchList)
        ElseIf g_GPSFound = True Then
            File.Move(sCopyFileName, sGPSWatchList)
        ElseIf g_BCFound = True Then
            File.Move(sCopyFileName, sBCWatchList)
        End If

        MessageBox.Show("A watch list called 'SPATM - Prospects_" & ProspectType & "' has been created.", "Watch List Created", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    ''' <summary>
    ''' Sets six global format strings: dollar versions by default, replaced by "R "-prefixed
    ''' versions when the exchange is JSX. The negative sections differ: -1234.5 shows as
    ''' "-$1,234.50" in the dollar form but "R -1,234.50" in the JSX form.
    ''' </summary>
    Public Sub SetAppFormats()

        'This Sub sets the format of the currency used throughout the app, depending on the market
        'being traded from

        Dim sCurrency, sPound As String

        sCurrency = "R "
        sPound = Chr(163)
        g_sFormatCurrency = "$#,##0.00;-$#,##0.00"
        g_sFormatCurrNoDecimals = "$#,###,##0;-$#,###,##0"
        g_sFormatPrice = "$#,##0.00;-$#,##0.00"
        ' The trailing "#" digits are optional. With "$#,##0.00#", 1234.5 shows as "$1,234.50" and
        ' 1234.567 as "$1,234.567". The 7Dec variant keeps at least two and at most seven
        ' decimals.
        g_sFormatPrice3Dec = "$#,##0.00#;-$#,##0.00#"
        g_sFormatPrice4Dec = "$#,##0.0000;-$#,##0.0000"
        g_sFormatPrice7Dec = "$#,##0.00#####;-$#,##0.00#####"
        If tPortSettings.Exchange = JSX_EXCHANGE Then
            g_sFormatCurrency = "R #,##0.00;R -#,##0.00"
            g_sFormatCurrNoDecimals = "R #,###,##0;R -#,###,##0"
            g_sFormatPrice = "R #,##0.00;R -#,##0.00"
            g_sFormatPrice3Dec = "R #,##0.00#;R -#,##0.00#"
            g_sFormatPrice4Dec = "R #,##0.0000;R -#,##0.0000"
            g_sFormatPrice7Dec = "R #,##0.00#####;R -#,##0.00#####"
        End If

    End Sub

    ''' <summary>
    ''' Returns True and sets lBuyID to the ID of the first open buy row returned for AssetID in the
    ''' current portfolio. On False, lBuyID is left as the caller passed it. The query has no ORDER
    ''' BY, so when several rows match, the database decides which one comes first.
    ''' </summary>
    Public Function IsAnOpenTrade(ByVal AssetID As Integer, ByRef lBuyID As Integer) As Boolean

        'This function wil check whether the asset is an open trade in the portfolio.
        '/ If TRUE the function will return the BuyID of the open trade

        Dim StrSQL As String
        Dim rst As DAO.Recordset
        Dim bRecords As Boolean = False

        StrSQL = "SELECT * FROM tblBuys WHERE AssetID = " & AssetID & " And PortfolioID = " & tPortSettings.PortfolioID & " And AllSold = False"
        rst = dbRalsaVel.OpenRecordset(StrSQL)

        If rst.EOF Then
            bRecords = False
        Else
            bRecords = True
            lBuyID = rst.Fields("ID").Value
        End If
        rst.Close()
        rst = Nothing

        Return bRecords

    End Function

    ''' <summary>
    ''' Starts Excel through late-bound COM and quits it at once. Any exception counts as "not
    ''' installed", and the user sees a warning before False is returned.
    ''' </summary>
    Public Function IsExcelInstalled() As Boolean

        '-------------------------------------------------------
        ' Purpose: Function to test if Excel is installed.
        '
        ' Inputs:  none
        ' Returns: Boolean (True if Excel installed, otherwise False)
        '-------------------------------------------------------
        Dim objXL As Object
        Dim e As Exception

        Try
            objXL = VB.CreateObject("excel.application")
            objXL.Quit()
            objXL = Nothing
            IsExcelInstalled = True
        Catch e
            MsgBox("Microsoft Excel is required to export your data.", MsgBoxStyle.Exclamation)
            IsExcelInstalled = False
        End Try

    End Function

    ''' <summary>
    ''' KeyCode is late-bound under Option Strict Off and compared with Keys.Escape. frm is closed
    ''' only for Escape; every other key is ignored.
    ''' </summary>
    Public Sub CloseCurrentForm(ByRef frm As System.Windows.Forms.Form, ByRef KeyCode As Object)

        If KeyCode = System.Windows.Forms.Keys.Escape Then
            frm.Close()
        End If

    End Sub

    ''' <summary>
    ''' Uses the first market whose Exchange equals the argument exactly, with a case-sensitive
    ''' String.Equals. When nothing matches, the function returns the Integer default of 0.
    ''' </summary>
    Public Function GetMarketID(ByVal Exchange As String) As Integer

        'Purpose :  This function fetches the MarketID tblMarkets table for a Specified Exchange

        Dim ex As String = Exchange
        Dim gm As List(Of Markets) = GetListOfAllMarkets()
        If ex = USA_EXCHANGE Then ex = USA_EXCHANGE


        Dim result = gm.Find(Function(s As Markets) s.Exchange.Equals(ex))
        If result IsNot Nothing Then
            GetMarketID = result.MarketID
        End If
    End Function
    ''' <summary>
    ''' All six menu items on frmSplash get the same enabled state.
    ''' </summary>
    Public Sub MenuItemsDisplayed(ByVal ShowMenu As Boolean)

        'This Sub show the menu items if they are used

        frmSplash.mmuPort.Enabled = ShowMenu
        frmSplash.mmuAct.Enabled = ShowMenu
        frmSplash.mmuTrans.Enabled = ShowMenu
        frmSplash.mmuAdjust.Enabled = ShowMenu
        frmSplash.mmuFileChangePort.Enabled = ShowMenu
        frmSplash.mmuHedge.Enabled = ShowMenu

    End Sub
    ''' <summary>
    ''' Returns one line, "StockCode on date" plus vbLf, so callers can join results, or an empty
    ''' string. Both UPDATE statements flag every tblBuys row for the asset in the current
    ''' portfolio, not just one buy.
    ''' </summary>
    Public Function CheckDividends(ByVal AssetID As Integer, ByVal dBuyDate As Date, ByVal ExDivFlagSet As Boolean, ByVal CheckPaidDate As Boolean, ByVal ListDividends As List(Of dataapi.DividendInfo), ByVal StockCode As String) As String

        'Purpose : To show the dividends in the portfolio that are to be paid

        Dim dExDivDate As Date
        Dim dPaidDate As Date
        Dim sMessage As String = String.Empty
        Dim ld As New List(Of dataapi.DividendInfo)

        ' Only the last matching entry in ListDividends is used. List order decides which entry
        ' that is; dates are not compared.
        ld = ListDividends.FindAll(Function(s As dataapi.DividendInfo) s.AssetId.Equals(AssetID))
        ' An asset with no dividend entry returns an empty string and changes nothing.
        If ld.Count = 0 Then
            Return sMessage
        End If
        dExDivDate = ld(ld.Count - 1).ExDate
        dPaidDate = ld(ld.Count - 1).PaidDate

        If CheckPaidDate = False Then
            ' Ex-date mode works like this: with a buy on day 1, an ex-date on day 10, today day
            ' 15 and the flag not yet set, ExDivFlag is set and a message line is returned. An
            ' ex-date on or before the buy date produces nothing.
            If dExDivDate > dBuyDate And dExDivDate <= Today.Date And ExDivFlagSet = False Then
                dbRalsaVel.Execute("UPDATE tblBuys SET ExDivFlag = -1 WHERE AssetID = " & AssetID & " AND PortfolioID = " & tPortSettings.PortfolioID)
                sMessage = StockCode & " on " & dExDivDate & vbLf
            End If
        Else
            ' Paid-date mode fires once today reaches the paid date and sets both flags, which
            ' drops the row from CheckDivPaidDate's query on later calls.
            If Today.Date >= dPaidDate Then
                sMessage = StockCode & " on " & dPaidDate & vbLf
                dbRalsaVel.Execute("UPDATE tblBuys SET ExDivFlag = -1, DivPaidFlag = -1 WHERE AssetID = " & AssetID & " AND PortfolioID = " & tPortSettings.PortfolioID)
            End If
        End If

        Return sMessage

    End Function
    ''' <summary>
    ''' Walks the buys flagged ex-dividend but not yet paid and calls CheckDividends in paid-date
    ''' mode. The Today and True arguments passed for buy date and flag are not consulted in that
    ''' mode. The returned lines are gathered into one message box, which appears only if at least
    ''' one dividend was paid.
    ''' </summary>
    Public Sub CheckDivPaidDate(ByVal ListDividends As List(Of dataapi.DividendInfo))

        Dim RstTrades As DAO.Recordset
        Dim StrSQL As String
        Dim sMessage As String = ""

        StrSQL = "SELECT * FROM tblBuys WHERE PortfolioID =  " & tPortSettings.PortfolioID & " AND ExDivFlag = -1 AND DivPaidFlag = 0"
        RstTrades = dbRalsaVel.OpenRecordset(StrSQL)
        While Not RstTrades.EOF
            sMessage = sMessage & CheckDividends(RstTrades.Fields("AssetID").Value, Today.Date, True, True, ListDividends, RstTrades.Fields("ShareCode").Value)
            RstTrades.MoveNext()
            ' DoEvents lets the UI repaint between rows while the loop runs.
            System.Windows.Forms.Application.DoEvents()
        End While
        RstTrades.Close()

        If sMessage <> "" Then
            Dim sGlobalText As String = "The following stock(s) in your portfolio have paid a dividend:" & vbLf & vbLf
            MessageBox.Show(sGlobalText & sMessage, "Dividends", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Returns "Lighten" when the buy still has shares held. For a fully sold buy, it returns
    ''' "Sell" only if SellID is its latest sell. For example, sells 7 on day 1 and 9 on day 5 give
    ''' "Sell" for 9 and "Lighten" for 7. Any error shows a message and returns an empty string.
    ''' </summary>
    Public Function SellOrLighten(ByVal BuyID As Integer, ByVal SellID As Integer) As String

        Dim RstTrades As DAO.Recordset
        Dim StrSQL As String

        Try
            StrSQL = "SELECT * FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND ID = " & BuyID
            RstTrades = dbRalsaVel.OpenRecordset(StrSQL)

            If RstTrades.Fields("AllSold").Value = False Then
                SellOrLighten = "Lighten"
                RstTrades.Close()
                Exit Function
            End If
            RstTrades.Close()

            StrSQL = "SELECT * FROM tblSells WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND BuyID = " & BuyID & " ORDER BY TransactionDate ASC"
            RstTrades = dbRalsaVel.OpenRecordset(StrSQL)

            ' After sorting ascending by TransactionDate, MoveLast lands on the latest sell. When
            ' two sells share a date, the query does not fix their order.
            RstTrades.MoveLast()
            If RstTrades.Fields("ID").Value = SellID Then
                SellOrLighten = "Sell"
            Else
                SellOrLighten = "Lighten"
            End If
            RstTrades.Close()

            Return SellOrLighten

        Catch ex As Exception
            MessageBox.Show("Error getting Sell and Lighten information" & vbLf & vbLf & ex.Message)
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Applies the same rule as SellOrLighten to stored sells and sets islighten to True for each
    ''' lighten. It never resets the flag to False. With bImporter False it scans sells from all
    ''' portfolios; with True it scans only the current portfolio.
    ''' </summary>
    Public Sub ConvertSellToLighten(ByRef bImporter As Boolean)

        'This Sub to flag Lighten Transactions

        Dim rs As DAO.Recordset
        Dim rs2 As DAO.Recordset
        Dim bRst2 As Boolean
        Dim l As Integer
        Dim lTotalRecords As Integer
        Dim sMessage As String = ""
        Dim StrSQL As String
        Dim Ind As Integer

        Try
            If bImporter = False Then
                StrSQL = "SELECT * FROM tblSells"
            Else
                Ind = 50
                StrSQL = "SELECT * FROM tblSells WHERE PortfolioID = " & tPortSettings.PortfolioID
            End If
            rs = dbRalsaVel.OpenRecordset(StrSQL)

            Ind = 80
            ' MoveLast makes DAO count every record so RecordCount is complete; MoveFirst then
            ' returns to the first row for the loop.
            If rs.EOF = False And bImporter = True Then
                Ind = 90
                rs.MoveLast()
                Ind = 100
                lTotalRecords = rs.RecordCount
                rs.MoveFirst()
                sMessage = "Saving Lighten Transactions....."
            End If

            Ind = 150
            Do While Not rs.EOF
                bRst2 = False
                StrSQL = "SELECT * FROM tblBuys WHERE ID = " & rs.Fields("BuyID").Value
                Ind = 180
                rs2 = dbRalsaVel.OpenRecordset(StrSQL)
                Ind = 190
                ' A sell whose BuyID has no tblBuys row raises on this field access. The Catch
                ' then ends processing of all remaining sells.
                If rs2.Fields("AllSold").Value = False Then   'Buy is lighten as it is still held open
                    Ind = 200
                    bRst2 = True
                End If
                rs2.Close()
                rs2 = Nothing

                If bRst2 = False Then
                    'Check whether this transaction is the last sell for this buy transaction. If not, then it is
                    'automatically a lighten
                    Ind = 250
                    ' This lookup filters by BuyID only, not by PortfolioID as SellOrLighten does.
                    StrSQL = "SELECT * FROM tblSells WHERE BuyID = " & rs.Fields("BuyID").Value & " ORDER BY TransactionDate ASC"
                    rs2 = dbRalsaVel.OpenRecordset(StrSQL)
                    rs2.MoveLast()
                    Ind = 280
                    If rs2.Fields("ID").Value = rs.Fields("ID").Value Then
                        Ind = 290
                        bRst2 = False  'Last sell transaction on the buy transaction
                        Ind = 300
                    Else
                        bRst2 = True
                    End If
                    rs2.Close()
                    rs2 = Nothing
                    Ind = 350
                End If

                If bRst2 = True Then   'Lighten transaction
                    ' Edit and Update on the outer recordset write the flag into the current
                    ' tblSells row in place.
                    rs.Edit()
                    Ind = 380
                    rs.Fields("islighten").Value = True
                    Ind = 390
                    rs.Update()
                    Ind = 400
                    Application.DoEvents()
                End If

                If bImporter = True Then
                    l = l + 1
                    Ind = 4
                    Ind = 450
                End If

                rs.MoveNext()

            Loop

            Ind = 480
            rs.Close()

            Ind = 490
            rs = Nothing

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure ConvertSellToLighten of Module modUtil" & vbLf & vbLf & "Please contact PrideTec with this error message.", MsgBoxStyle.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Creates tblEntryRiskTurbo with the four tblEntryRisk columns plus PortfolioID, and copies
    ''' every old row with PortfolioID 0. The sub does nothing when the table already exists, so
    ''' repeated calls are harmless. Because the table is appended before copying, a copy that fails
    ''' part way leaves the table in place, and later calls will not copy again.
    ''' </summary>
    Private Sub AddEntryRiskTurboTable()
        '
        'Create a new table - tblEntryRiskTurbo
        'To cater for the new PortfolioID field, we need to create a new table and copy the data from
        'tblEntryRisk to tblEntryRiskTurbo

        Dim tdf As TableDef
        Dim tdfNew As TableDef
        Dim bExists As Boolean

        Dim rstOld As DAO.Recordset
        Dim rstNew As DAO.Recordset

        Dim ind As Integer

        Try
            bExists = False
            ' Existence is checked by comparing each table name exactly with "tblEntryRiskTurbo".
            For Each tdfNew In dbRalsaVel.TableDefs
                With tdfNew
                    If .Name = "tblEntryRiskTurbo" Then
                        ind = 50
                        bExists = True
                        Exit For
                    End If
                    ind = 80
                End With
            Next tdfNew
            ind = 90
            If bExists = False Then
                ind = 100
                tdf = dbRalsaVel.CreateTableDef("tblEntryRiskTurbo")
                With tdf
                    .Fields.Append(.CreateField("HighVolatility", DAO.DataTypeEnum.dbBoolean))
                    .Fields.Append(.CreateField("ShareCategory", DAO.DataTypeEnum.dbLong))
                    .Fields.Append(.CreateField("EntrySignal", DAO.DataTypeEnum.dbText, 20))
                    .Fields.Append(.CreateField("EntryRisk", DAO.DataTypeEnum.dbText, 10))
                    ind = 150
                    .Fields.Append(.CreateField("PortfolioID", DAO.DataTypeEnum.dbLong))

                End With
                dbRalsaVel.TableDefs.Append(tdf)
                rstOld = dbRalsaVel.OpenRecordset("tblEntryRisk")
                ind = 180
                rstNew = dbRalsaVel.OpenRecordset("tblEntryRiskTurbo")
                ind = 190
                ' An empty tblEntryRisk skips the loop and leaves the new table empty.
                If rstOld.BOF = False Then
                    ind = 200
                    While rstOld.EOF = False
                        rstNew.AddNew()
                        rstNew.Fields("HighVolatility").Value = rstOld.Fields("HighVolatility").Value
                        rstNew.Fields("ShareCategory").Value = rstOld.Fields("ShareCategory").Value
                        rstNew.Fields("EntrySignal").Value = rstOld.Fields("EntrySignal").Value
                        ind = 250
                        rstNew.Fields("EntryRisk").Value = rstOld.Fields("EntryRisk").Value
                        ' Copied rows get PortfolioID 0, since the old table has no such column.
                        rstNew.Fields("PortfolioID").Value = 0
                        rstNew.Update()
                        ind = 280
                        rstOld.MoveNext()
                        ind = 290
                    End While
                    ind = 300
                End If
                rstOld.Close()
                rstNew.Close()
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure AddEntryRiskTurboTable of Module modUtil" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try

    End Sub
End Module
