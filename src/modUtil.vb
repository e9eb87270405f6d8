Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports EntityLayerTM
Imports MoneyManagement

Partial Module modUtil

    Public Const LOW As Integer = 0
    Public Const MED As Integer = 1
    Public Const HIGH As Integer = 2
    Public Const MARKET As Integer = 3
    Public Const Sector As Integer = 4
    Public Const MARKET_AND_SECTOR As Integer = 5

    Public Const PROCESS_PL_TIME_GRAPH = 1
    Public Const PROCESS_PL_TRADES_GRAPH = 2
    Public Const PROCESS_PORTFOLIO_GRAPH = 3
    Public Const PROCESS_PROF_RATIO_EXPECT_GRAPH = 4
    Public Const PROCESS_PL_COMP_GRAPH = 5
    Public Const PROCESS_CALC_PORTFOLIO_VALUE = 6
    Public Const PROCESS_STATS_ALL_DATES = 7
    Public Const PROCESS_STATS_OPEN_TO_OPEN = 8
    Public Const PROCESS_STATS_OPEN_TO_CLOSE = 9
    Public Const PROCESS_STATS_CLOSE_TO_CLOSE = 10
    ''' <summary>
    ''' This value is also the lowest ID treated as an ETF entry signal in LoadETFEntrySignals.
    ''' </summary>
    Public Const PROCESS_SLIPPAGE As Integer = 1000
    Public Const PROCESS_HEDGE_CLOSED_TRADES As Integer = 25
    Public Const PROCESS_GALDEVIO_RESULTS As Integer = 75
    Public Const PROCESS_INITAPP As Integer = 100

    Public Const CURR_HOLDINGS_DETAILS = 1
    Public Const CURR_HOLDINGS_SUMMARY = 2
    Public Const PIE_CHART_SHARES = 1
    Public Const PIE_CHART_SECTORS = 2
    Public Const PIE_CHART_RISK = 3
    ''' <summary>
    ''' ID of the tblMiscEntries row read in GetGlobalSettings.
    ''' </summary>
    Public Const PORTFOLIOKEY = 10

    ' File Properties
    Public Const FORMAT_SORT_DOLLARS = "0000000.00"
    ''' <summary>
    ''' These formats pad with leading zeros so text sorting matches numeric order. Example: 12.5
    ''' with FORMAT_SORT_DOLLARS gives "0000012.50", which sorts before "0000100.00".
    ''' </summary>
    Public Const FORMAT_SORT_NUMBERS = "0000000"
    Public Const FORMAT_SORT_PRICE = "00000.000"
    Public Const FORMAT_PERCENT As String = "#,##0.00%;-#,##0.00%"
    Public Const FORMAT_PERCENT3 As String = "#,##0.000%;-#,##0.000%"
    Public Const NO_INDEX As String = "NO INDEX"

    Public Const g_ASCENDING As Integer = 1
    Public Const g_DESCENDING As Integer = 0

    'Entry Signal new form actions
    Public Const NEW_BUY_PROSPECT = 100

    Public g_sCatFileLocation As String
    Public g_sAMSFileLocation As String
    Public g_sDateFormat As String
    Public g_sFormatCurrency As String
    Public g_sFormatCurrNoDecimals As String
    Public Const FORMAT_NUMBERS = "#,##0;-#,##0"
    Public g_sFormatPrice As String
    Public g_sFormatPrice3Dec As String
    Public g_sFormatPrice4Dec As String
    Public g_sFormatPrice7Dec As String
    Public Const g_sFormatPrice3Decimal = "$#,##0.000;-$#,##0.000"

    Public dbRalsaVel As DAO.Database

    Public g_dPricesDate As Date
    Public g_fPortfolioValue As Double
    Public g_fHedgePL As Double

    Public g_nfrmPLTradesGraphCount As Integer
    Public g_nfrmPLGraphCount As Integer
    Public g_nfrmProfRatioExpectCount As Integer


    Public sAMSLocation As String
    Public sFirstEl As String
    Public sSecondEl As String
    Public sThirdEl As String

    Public sConvertExchange As String

    Public g_bBlankDB As Boolean

    Public g_sDBLocation As String
    Public g_sDBName As String                                              'BC20031222

    Public g_MaximumMarketValueReached As Boolean

#Region "Global Constants"
    Public g_GenericEntrySignal As String = "Other"
    Public RGB_RED As System.Drawing.Color = System.Drawing.Color.Red
    Public RGB_GREEN As System.Drawing.Color = System.Drawing.Color.Green
    Public RGB_BLACK As System.Drawing.Color = System.Drawing.Color.Black
    Public RGB_BLUE As System.Drawing.Color = System.Drawing.Color.Blue
#End Region


    Public ProgressBarComplete As Boolean = False


    Public Function InitApp() As Boolean

        ' Initialises the application
        '
        ' Mod Log:
        ' BC20030422 - AddMaxPositionSizeSignal included

        Dim bSuccess As Boolean
        Try
            ' When the date setting is rejected nothing else runs and False is returned.
            If IsDateSettingAcceptable() Then
                SetDateFormat()
                ' All of these Add calls run before IsBlankDatabase and GetRestOfSettings, so the
                ' settings are read only after each of them has run.
                AddMarketsTable()
                AddAllTradesTable()
                AddMaxPositionSizeSignal() 'BC20030422
                AddEntryRiskTurboTable()
                AddFormSizeTable()                               'AC20050207
                AddNewHedgeFields()
                AddRiskWarningField()                                    'AC20060302 - ETS
                AddHedgeBrokerageField()                                'AC20060504
                AddATRVERangeField()                                    'AC20070324 - ETS
                AddPercentRiskField()
                ' Starts as blank and is cleared only once IsBlankDatabase says otherwise. If an
                ' exception occurs before that, it stays True and False is returned.
                g_bBlankDB = True   'Assume blank
                ' Menus stay hidden until a portfolio is found when the settings are read.
                MenuItemsDisplayed(False)
                If Not IsBlankDatabase() Then
                    g_bBlankDB = False
                    GetRestOfSettings()
                End If
                bSuccess = True
            End If
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure InitApp of Module modUtil" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try
        Return bSuccess
    End Function

    Public Sub LoadGALDEVIOEntrySignals(ByRef cmbCombo As ComboBox, ByVal GenericSignalName As String)
        cmbCombo.BeginUpdate()
        cmbCombo.Items.Clear()
        Dim rs As DAO.Recordset
        rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblGALDEVIOEntrySignals")
        While rs.EOF = False
            ' IDs up to 250 form the standard signal list. The signal named GenericSignalName is
            ' added whatever its ID. With no ORDER BY, items appear in recordset order.
            If rs.Fields("ID").Value <= 250 Or rs.Fields("Name").Value = GenericSignalName Then
                cmbCombo.Items.Add(rs.Fields("Name").Value)
            End If
            rs.MoveNext()
        End While
        rs.Close()
        rs = Nothing
        cmbCombo.EndUpdate()
    End Sub

    Public Sub LoadETFEntrySignals(ByRef cmbCombo As ComboBox, ByVal GenericSignalName As String)
        cmbCombo.BeginUpdate()
        cmbCombo.Items.Clear()
        Dim rs As DAO.Recordset
        rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblGALDEVIOEntrySignals")
        While rs.EOF = False
            ' PROCESS_SLIPPAGE (1000) is reused here as the lowest ETF signal ID. IDs from 251 to
            ' 999 appear in neither list unless the name matches GenericSignalName.
            If rs.Fields("ID").Value >= PROCESS_SLIPPAGE Or rs.Fields("Name").Value = GenericSignalName Then
                cmbCombo.Items.Add(rs.Fields("Name").Value)
            End If
            rs.MoveNext()
        End While
        rs.Close()
        rs = Nothing
        cmbCombo.EndUpdate()
    End Sub

    Public Sub LoadEntrySignalsCombo(ByRef cmbCombo As ComboBox, ByVal GenericSignalName As String)

        '
        ' Wrapper function to select correct list of entry signals based on MM rules selected (etfs vs optionable stocks)
        '

        Dim mmRule = tPortSettings.MoneyManagementRules

        ' Any rule other than MM_ETF gets the standard list.
        If mmRule = Enumerators.MoneyManagementRules.MM_ETF Then
            modUtil.LoadETFEntrySignals(cmbCombo, GenericSignalName)
        Else ' MM_STD
            modUtil.LoadGALDEVIOEntrySignals(cmbCombo, GenericSignalName)
        End If
    End Sub


    Public Sub SetComboSelection(ByVal cmbCombo As ComboBox, ByVal txt As String)

        ' Sets combo text / selection
        '
        ' Mod Log:
        ' BC20030106 - Error trapping inserted

        Try
            ' IndexOf returns -1 when the text is not in the list, which clears the selection.
            cmbCombo.SelectedIndex = cmbCombo.Items.IndexOf(txt)
            ' While editing, text no longer in the list is still shown, so an existing value is
            ' kept. Any exception from setting the selection or text is ignored.
            If cmbCombo.SelectedIndex = -1 And tPosSize.Editing = True Then cmbCombo.Text = txt
        Catch ex As Exception
            'If there is an error it can be ignored (BC20030106)
        End Try
    End Sub


    Public Function GetGlobalSettings() As Boolean

        ' Gets the portfolio ID and portfolio name
        ' Sets the global markets array
        '
        ' Mod Log:
        ' BC20030106 - Added call to InitMarketIndices which sets the market name array
        ' BC20031118 - InitMarketIndices moved to DeclareGlobals

        Dim rsMarkets As DAO.Recordset
        Dim bSuccess As Boolean

        Try
            ' The row with ID PORTFOLIOKEY (10) holds the current portfolio ID in thelong and its
            ' name in thenewtext.
            rsMarkets = dbRalsaVel.OpenRecordset("SELECT * FROM tblMiscEntries WHERE ID = " & PORTFOLIOKEY)
            If rsMarkets.EOF = False Then
                tPortSettings.PortfolioID = rsMarkets.Fields("thelong").Value
                tPortSettings.PortfolioName = rsMarkets.Fields("thenewtext").Value
                rsMarkets.Close()
                rsMarkets = Nothing
                ' Ajust ASX idx for id change --------------------------------------------------
                UpdateJSXMarketID()
                ' ------------------------------------------------------------------------------
                GetAllPortfolioValues(tPortSettings.PortfolioID)
                MenuItemsDisplayed(True)
            Else
                MenuItemsDisplayed(False)
            End If
            bSuccess = True
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure GetGlobalSettings of Module modUtil" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        Finally
            If rsMarkets IsNot Nothing Then rsMarkets.Close()
        End Try
        Return bSuccess
    End Function
    Public Function CnvtTextToInteger(ByVal txt As String) As Integer

        ' Converts a string to integer
        ' Ignores the dollar sign if included
        ' Ignores invalid integer strings
        '
        ' Mod Log:
        ' BC20030107 - Ignore dollar entered at start of string
        Dim nValue = 0

        ' Only a $ in the very first character is removed, before trimming, so a $ after leading
        ' spaces stays in place.
        If VB.Left(txt, 1) = "$" Then txt = VB.Right(txt, Len(txt) - 1)            'BC20030107

        If IsNumeric(Trim(txt)) Then
            ' The implicit String to Integer conversion rounds fractions to the nearest even
            ' number ("2.5" gives 2, "3.5" gives 4). A numeric value outside the Integer range
            ' throws rather than returning 0.
            nValue = Trim(txt)
        End If
        CnvtTextToInteger = nValue
    End Function

    Public Function CnvtTextToDouble(ByRef txt As String) As Double

        ' Converts a string to double
        ' Ignores any currency characters
        ' Ignores invalid double strings
        '
        ' Mod Log:
        ' BC20030729 - Allows for hyphen (-) at start of string

        Dim sCharAt1 As String
        Dim sCharAt2 As String
        Dim sStringUC As String       'BC20030729
        Dim dValue As Double

        Dim sCurrencyPound As String = Chr(163)
        Dim sCurrencyRand = "R"

        ' Works on a trimmed copy, so the caller's text is left unchanged even though it is passed
        ' ByRef.
        sStringUC = Trim(txt)        'BC20030729

        ' Only one marker is removed per call because the branches are ElseIf. A leading $, pound
        ' sign or R is removed, or else a trailing %, or else a currency sign after a leading
        ' minus. A percent is not scaled: "12.5%" gives 12.5, not 0.125. "-$5" becomes "-5" and
        ' gives -5.
        sCharAt1 = VB.Left(sStringUC, 1)        'BC20030729 - Changed to SC (for String Characer)

        'BC20030729 - Added following if statement to cater for negative numbers as well as positive
        If sCharAt1 = "$" Or sCharAt1 = sCurrencyPound Or sCharAt1 = sCurrencyRand Then
            sStringUC = VB.Right(sStringUC, Len(sStringUC) - 1)
        ElseIf VB.Right(sStringUC, 1) = "%" Then
            sStringUC = VB.Left(sStringUC, Len(sStringUC) - 1)
        ElseIf VB.Left(sCharAt1, 1) = "-" Then
            sCharAt2 = Mid(sStringUC, 2, 1)                             'BC20031118
            If sCharAt2 = "$" Or sCharAt2 = sCurrencyPound Or sCharAt2 = sCurrencyRand Then
                sStringUC = "-" & VB.Right(sStringUC, Len(sStringUC) - 2)
            End If
        End If

        ' Text that is still not numeric after stripping, including an empty string, gives 0.
        If IsNumeric(sStringUC) Then
            dValue = sStringUC
        End If

        CnvtTextToDouble = dValue
    End Function


    ''' <summary>
    ''' Rebuilds tblTransactions from scratch on every call, so repeated calls never duplicate rows.
    ''' Rows go in as sells, buys, pyramids, adjustments, then hedge adjustments. Each TransAdd step
    ''' catches and reports its own errors. A failure inside one step shows its message, the
    ''' remaining steps still run, and this function still returns True.
    ''' </summary>
    Function CalcTransactions() As Boolean

        '
        ' Loads the Transactions table
        ' Used for the financial statement

        Dim rsTrans As DAO.Recordset

        Try
            ' Removes every row, not just those of the current portfolio. The table only ever
            ' holds the transactions of the portfolio being reported on.
            dbRalsaVel.Execute("Delete FROM tblTransactions")
            rsTrans = dbRalsaVel.OpenRecordset("tblTransactions")
            'Add the sells
            modUtil.TransAddSells(rsTrans)
            'Add the buys
            modUtil.TransAddBuys(rsTrans)
            'Add the pyramids
            modUtil.TransAddPyramids(rsTrans)
            'Add the adjustments
            modUtil.TransAddAdjustments(rsTrans)
            'Add the hedge adjustments
            modUtil.TransAddAHedge(rsTrans)
        Catch ex As Exception
            MessageBox.Show("Error generating Financial Statement" & vbLf & vbLf & _
                            ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        Finally
            If rsTrans IsNot Nothing Then rsTrans.Close()
        End Try

        Return True

    End Function

    Private Sub TransAddBuys(ByRef rsTrans As DAO.Recordset)

        '
        ' Adds the buy transactions to the transactions table
        '
        ' Mod Log
        ' BC20041213 - Remove pr field
        ' BC20050211 - MVR not Available for older versions.  Assume 100% for those trades
        ' AC20070507 - BuySector now changed to SectorName as per table tblBuys.
        ' AC20070608 - Margin field now populated with buy mvr value for arrow margin in BuyDetailProspect on pyramid

        Dim rsBuys As DAO.Recordset
        Dim sSqlString As String
        Dim dMVR As Double          'AC20070608

        Try
            sSqlString = "SELECT tblBuys.ID AS ID, tblBuys.TransactionDate AS DATE1, " & _
                            "tblBuys.ShareCode AS SHARE_CODE, tblBuys.ShareName AS SHARE_NAME, " & _
                            "tblBuys.ATRVE AS ATRVE, " & _
                            "tblBuys.Quantity AS QUANTITY, tblBuys.Price AS PRICE, " & _
                            "tblBuys.Brokerage AS BROKERAGE, tblRiskNames.Name AS ENTRY_RISK," & _
                            "tblBuys.Comments As COMMENTS, tblBuys.MVR AS MVR, " & _
                            " tblBuys.SectorName as SECTOR_NAME, " & _
                            "tblGALDEVIOEntrySignals.Name AS GALDEVIO_ENTRY_CODE " & _
                            "From tblBuys, tblRiskNames, tblGALDEVIOEntrySignals WHERE tblBuys.TradeRiskID=tblRiskNames.ID " & _
                            "And tblBuys.GALDEVIOEntryID=tblGALDEVIOEntrySignals.ID " & _
                            "And tblBuys.PortfolioID= " & tPortSettings.PortfolioID

            rsBuys = dbRalsaVel.OpenRecordset(sSqlString)
            While rsBuys.EOF = False
                rsTrans.AddNew()
                rsTrans.Fields("Date").Value = rsBuys.Fields("Date1").Value
                rsTrans.Fields("Type").Value = "Buy"
                rsTrans.Fields("ShareCode").Value = rsBuys.Fields("Share_Code").Value
                rsTrans.Fields("ShareName").Value = rsBuys.Fields("Share_Name").Value
                rsTrans.Fields("Sectorname").Value = rsBuys.Fields("SECTOR_NAME").Value
                rsTrans.Fields("GALDEVIOCode").Value = rsBuys.Fields("GALDEVIO_ENTRY_CODE").Value
                rsTrans.Fields("Price").Value = rsBuys.Fields("Price").Value
                rsTrans.Fields("Qty").Value = rsBuys.Fields("Quantity").Value
                rsTrans.Fields("BROKERAGE").Value = rsBuys.Fields("BROKERAGE").Value
                ' Buys are cash out, so Total is negative and includes brokerage. Example: 100 at
                ' 2.50 with 20 brokerage gives -(250 + 20) = -270.
                rsTrans.Fields("Total").Value = -(rsBuys.Fields("Price").Value * rsBuys.Fields("Quantity").Value + rsBuys.Fields("BROKERAGE").Value)
                rsTrans.Fields("Comments").Value = rsBuys.Fields("Comments").Value
                ' Rows with no MVR are stored with a margin of 100, the same default used for
                ' sells and pyramids.
                If IsDBNull(rsBuys.Fields("MVR").Value) Then
                    dMVR = 100                  ' Not available assume 100%
                Else
                    dMVR = rsBuys.Fields("MVR").Value  ' AC20070608 - sort arrow on margin display.
                End If
                rsTrans.Fields("Margin").Value = dMVR
                rsTrans.Update(1)
                rsBuys.MoveNext()
            End While
        Catch ex As Exception
            MessageBox.Show("Error getting buy information" & vbLf & vbLf & _
                            ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            If rsBuys IsNot Nothing Then rsBuys.Close()
        End Try
    End Sub

    Private Sub TransAddSells(ByRef rsTrans As DAO.Recordset)

        '
        ' Adds the sell transactions to the transactions table
        '
        ' Mod Log
        '
        ' BC20050211 - MVR not Available for older versions.  Assume 100% for those trades
        ' NF20060921 - Added MVR (margin) and Interest (for money market fund), also changed (pr,margin) to (pr, margin, interest)
        ' AC20070507 - Sector name taken from tblBuys, linked through the sell's BuyID field. Also changed BuySector field to SectorName.
        ' AC20070608 - Margin field now populated with buy mvr value for arrow margin in SellDetailProspect on pyramid

        Dim rsSells As DAO.Recordset
        Dim sSqlString As String
        Dim dMVR As Double                                         ' AC20070608 
        Try
            ' AC20070507 - updated sql strings to use new field names for buy and sells - Trades, Sells vs Buys 
            sSqlString = "SELECT tblSells.ID AS ID, tblBuys.ShareCode AS SHARE_CODE, tblBuys.ShareName AS SHARE_NAME, " & _
                            "tblSells.TransactionDate AS DATE1, " & _
                            "tblSells.Quantity AS QUANTITY, tblSells.Price AS PRICE, " & _
                            "tblSells.Brokerage AS BROKERAGE, tblGALDEVIOExitSignals.Name AS EXIT_CODE, " & _
                            "tblSells.Comments AS COMMENTS, tblBuys!MVR As MVR, tblBuys!Interest as Interest, " & _
                            "tblBuys!ID as BuyID, " & _
                            "tblRiskNames.Name AS ENTRY_RISK, " & _
                            "tblBuys.SectorName as SECTOR_NAME " & _
                            "From tblBuys, tblSells, tblGALDEVIOExitSignals, tblRiskNames WHERE tblSells.BuyID=tblBuys.ID " & _
                            "And tblSells.GALDEVIOExitID=tblGALDEVIOExitSignals.ID " & _
                            "And tblBuys.TradeRiskID = tblRiskNames.ID " & _
                            "And tblSells.PortfolioID= " & tPortSettings.PortfolioID

            rsSells = dbRalsaVel.OpenRecordset(sSqlString)
            While rsSells.EOF = False
                rsTrans.AddNew()
                rsTrans.Fields("Date").Value = rsSells.Fields("Date1").Value
                ' The row type is not fixed here; it is decided from the buy and sell IDs.
                rsTrans.Fields("Type").Value = SellOrLighten(rsSells.Fields("BuyID").Value, rsSells.Fields("ID").Value)
                rsTrans.Fields("ShareCode").Value = rsSells.Fields("Share_Code").Value
                rsTrans.Fields("ShareName").Value = rsSells.Fields("Share_Name").Value
                rsTrans.Fields("Sectorname").Value = rsSells.Fields("SECTOR_NAME").Value
                rsTrans.Fields("GALDEVIOCode").Value = rsSells.Fields("EXIT_CODE").Value
                rsTrans.Fields("Price").Value = rsSells.Fields("Price").Value
                rsTrans.Fields("Qty").Value = rsSells.Fields("Quantity").Value
                rsTrans.Fields("BROKERAGE").Value = rsSells.Fields("BROKERAGE").Value
                ' Sells are cash in, so Total is positive less brokerage. Example: 100 at 2.50
                ' with 20 brokerage gives 250 - 20 = 230.
                rsTrans.Fields("Total").Value = rsSells.Fields("Price").Value * rsSells.Fields("Quantity").Value - rsSells.Fields("BROKERAGE").Value
                rsTrans.Fields("Comments").Value = rsSells.Fields("Comments").Value
                If IsDBNull(rsSells.Fields("MVR").Value) Then
                    dMVR = 100                  ' Not available assume 100%
                Else
                    dMVR = rsSells.Fields("MVR").Value  ' AC20070608 - sort arrow on margin display. 
                End If
                rsTrans.Fields("Margin").Value = dMVR
                rsTrans.Fields("Interest").Value = rsSells.Fields("Interest").Value
                rsTrans.Update(1)
                rsSells.MoveNext()
            End While
        Catch ex As Exception
            MessageBox.Show("Error getting sell information" & vbLf & vbLf & _
                            ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            If rsSells IsNot Nothing Then rsSells.Close()
        End Try


    End Sub

    Private Sub TransAddPyramids(ByRef rsTrans As DAO.Recordset)

        '
        ' Adds the pyramid transactions to the transactions table
        '
        ' Mod Log:
        ' BC20041213 - Remove pr field
        ' BC20050211 - MVR not Available for older versions.  Assume 100% for those trades
        ' AC20070608 - Margin field now populated with buy mvr value for arrow margin in PyramidDetailProspect on pyramid

        Dim rsPyramids As DAO.Recordset
        Dim sSqlString As String
        Dim dMVR As Double  'AC20070608
        Try
            sSqlString = "SELECT tblPyramids.TransactionDate AS DATE1, " & _
                            "tblPyramids.Quantity AS QUANTITY, tblPyramids.Price AS PRICE, " & _
                            "tblPyramids.Brokerage AS BROKERAGE, " & _
                            "tblPyramids.Comments AS COMMENTS, " & _
                            "tblBuys.ShareCode AS SHARE_CODE, tblBuys.ShareName AS SHARE_NAME, tblBuys.SectorName AS SECTOR_NAME, " & _
                            "tblBuys!MVR AS MVR " & _
                            "From tblPyramids, tblBuys " & _
                            "WHERE tblBuys.ID=tblPyramids.BuyID " & _
                            "And tblBuys.PortfolioID= " & tPortSettings.PortfolioID
            rsPyramids = dbRalsaVel.OpenRecordset(sSqlString)

            While rsPyramids.EOF = False
                rsTrans.AddNew()
                rsTrans.Fields("Date").Value = rsPyramids.Fields("Date1").Value
                rsTrans.Fields("Type").Value = "Pyramid"
                rsTrans.Fields("ShareCode").Value = rsPyramids.Fields("Share_Code").Value
                rsTrans.Fields("ShareName").Value = rsPyramids.Fields("Share_Name").Value
                rsTrans.Fields("Sectorname").Value = rsPyramids.Fields("SECTOR_NAME").Value
                ' Pyramids have no entry signal, so a single space is stored in GALDEVIOCode.
                rsTrans.Fields("GALDEVIOCode").Value = " "
                rsTrans.Fields("Price").Value = rsPyramids.Fields("Price").Value
                rsTrans.Fields("Qty").Value = rsPyramids.Fields("Quantity").Value
                rsTrans.Fields("BROKERAGE").Value = rsPyramids.Fields("BROKERAGE").Value
                ' Same sign rule as a buy: a pyramid purchase is cash out including brokerage.
                rsTrans.Fields("Total").Value = -(rsPyramids.Fields("Price").Value * rsPyramids.Fields("Quantity").Value + rsPyramids.Fields("BROKERAGE").Value)
                rsTrans.Fields("Comments").Value = rsPyramids.Fields("Comments").Value
                If IsDBNull(rsPyramids.Fields("MVR").Value) Then
                    dMVR = 100                  ' Not available assume 100%
                Else
                    dMVR = rsPyramids.Fields("MVR").Value  ' AC20070608 - sort arrow on margin display. 
                End If
                rsTrans.Fields("Margin").Value = dMVR
                rsTrans.Update(1)
                rsPyramids.MoveNext()
            End While
        Catch ex As Exception
            MessageBox.Show("Error getting pyramid information" & vbLf & vbLf & _
                            ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            If rsPyramids IsNot Nothing Then rsPyramids.Close()
        End Try
    End Sub
End Module
