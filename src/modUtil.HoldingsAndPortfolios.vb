' Helpers for the current portfolio. GetCurrHoldings turns each open buy of the current portfolio
' into one holdings row, and GetCurrHoldSummary totals those rows for the summary bar. Other
' routines create the trades and markets tables and the signal rows when they are missing, and
' save or clear the current portfolio choice in the misc-entries row with ID 10. Further routines
' manage list view sort direction, menu visibility, shutdown, the help file, date format checks
' and line-break removal. All database work goes through the shared dbRalsaVel connection and the
' global tPortSettings.
Option Strict Off
Option Explicit On

Partial Module modUtil

    'GLOBALS ROUTINES...

    Public Sub GetCurrHoldings(ByRef tCurrH() As modStructures.tCurrHoldings, ByRef fCosts As Double, ByVal RecordLightenCosts As Boolean)

        Dim rsTransactions As DAO.Recordset
        Dim rsTemp As DAO.Recordset
        Dim i As Short
        Dim tPyrDetails As modStructures.tPyrDetails
        Dim fTempLighten As Double

        i = 0
        rsTransactions = dbRalsaVel.OpenRecordset("SELECT * FROM tblBuys WHERE PortfolioID = " & CStr(tPortSettings.PortfolioID) &
                                           " And tblBuys.AllSold= False" &
                                           " ORDER BY TransactionDate ASC")

        If rsTransactions.EOF Then
            rsTransactions.Close()
            Exit Sub
        End If
        ' MoveLast makes DAO load every row, so RecordCount holds the full count before the array
        ' is sized from it.
        rsTransactions.MoveLast(0)
        ' The array gets RecordCount + 1 slots, so the last slot stays empty. For example, 3 buys
        ' give UBound 3 with rows 0 to 2 filled, which is why callers loop to UBound - 1.
        ReDim tCurrH(rsTransactions.RecordCount)
        rsTransactions.MoveFirst()
        Do While Not rsTransactions.EOF
            ' fCosts is reset for each buy, so each row's fCosts holds only that buy's costs.
            ' After the loop, the ByRef fCosts holds the last buy's value.
            fCosts = 0
            fTempLighten = 0
            CalcPyramidsAndLightnenig(rsTransactions.Fields("ID").Value, Date.Now, tPyrDetails, fCosts, "", True, fTempLighten, -1, -1)
            ' Lightening costs are added to the row's costs only when the caller asks for them.
            If RecordLightenCosts Then
                fCosts = fCosts + fTempLighten
            End If
            tCurrH(i).fAvePricePaid = tPyrDetails.fAvePricePaid
            tCurrH(i).lBuyID = rsTransactions.Fields("ID").Value
            tCurrH(i).lBuyQty = tPyrDetails.lBuyQty
            tCurrH(i).lSellQty = tPyrDetails.lSellQty
            tCurrH(i).lOrigQty = tPyrDetails.lOrigQty
            tCurrH(i).sComments = rsTransactions.Fields("Comments").Value
            tCurrH(i).fBrokerage = rsTransactions.Fields("BROKERAGE").Value
            tCurrH(i).fTotalMargin = tPyrDetails.fTotalMargin
            tCurrH(i).fTotalExposure = tPyrDetails.fTotalExposure
            tCurrH(i).fCosts = fCosts
            tCurrH(i).sRisk = GetRiskName(CInt(rsTransactions.Fields("TradeRiskID").Value))
            tCurrH(i).fMarginAllocated = tPyrDetails.fMarginAllocated
            ' A null or zero MVR falls back to 100, so fMargin is never 0 or null.
            If IsDBNull(rsTransactions.Fields("MVR").Value) Then
                tCurrH(i).fMargin = 100
            Else
                If rsTransactions.Fields("MVR").Value = 0 Then
                    tCurrH(i).fMargin = 100
                Else
                    tCurrH(i).fMargin = rsTransactions.Fields("MVR").Value
                End If
            End If

            ' The close of the first returned price record, divided by the portfolio multiplier,
            ' becomes the current price. An empty result gives 0.
            Dim NorDaily As List(Of pdu.dataapi.RecOHLC) = modNorgate.ngDB.GetData(rsTransactions.Fields("AssetID").Value, 1, modNorgate.ConvertNGDatabase(rsTransactions.Fields("DB").Value))
            If NorDaily.Count <> 0 Then
                tCurrH(i).fAvePriceCurr = NorDaily(0).Close / tPortSettings.Multiplier
            Else
                tCurrH(i).fAvePriceCurr = 0
            End If

            rsTemp = dbRalsaVel.OpenRecordset("SELECT * FROM tblGALDEVIOEntrySignals WHERE ID=" & rsTransactions.Fields("GALDEVIOEntryID").Value)
            ' sEntrySignal is only set when a matching entry signal row exists.
            If rsTemp.EOF = False Then
                tCurrH(i).sEntrySignal = rsTemp.Fields("Name").Value
            End If
            rsTemp.Close()
            rsTemp = Nothing
            i = i + 1

            ' Updates the shared EndDate from each buy's transaction date through CheckEndDate.
            EndDate = CheckEndDate(rsTransactions.Fields("TransactionDate").Value, EndDate)
            rsTransactions.MoveNext()

        Loop
        rsTransactions.Close()

    End Sub

    ''' <summary>
    ''' Fills the summary bar totals from GetCurrHoldings, passing False so lightening costs are
    ''' left out.
    ''' </summary>
    Public Sub GetCurrHoldSummary(ByRef lCount As Integer,
                                  ByRef fInvested As Double,
                                  ByRef fReturned As Double,
                                  ByRef fExposure As Double, ByRef fPL As Double,
                                  ByRef fPLPer As Double,
                                  ByRef fAmtMargin As Double,
                                  ByRef fCosts As Double)
        ' Purpose: Get summary information for the summary bar at bottom of screen.
        Dim idx As Short
        Dim tCurrH() As modStructures.tCurrHoldings
        Dim fTemp As Double
        Dim fTotalReturned As Double
        Dim fOrigAmount As Double
        Dim fTotalInvested As Double

        ' fCosts is zeroed before the early exit, so with no holdings it returns 0 while the other
        ' outputs keep their incoming values.
        fCosts = 0
        ReDim tCurrH(0)
        GetCurrHoldings(tCurrH, fCosts, False)
        ' if there are no trades then exit
        If UBound(tCurrH) = 0 Then
            Exit Sub
        End If

        lCount = 0
        fInvested = 0
        fReturned = 0
        fTotalInvested = 0
        fPL = 0
        fPLPer = 0
        fTotalReturned = 0
        fOrigAmount = 0
        fAmtMargin = 0
        fExposure = 0
        fCosts = 0
        For idx = 0 To UBound(tCurrH) - 1
            lCount = lCount + 1
            fOrigAmount = fOrigAmount + tCurrH(idx).fTotalMargin

            ' The quantity still held is orig + bought - sold, valued at the average price paid.
            ' For example, orig 100, bought 50 and sold 30 give 120, and at 2.00 that is 240
            ' invested.
            fTemp = (tCurrH(idx).lOrigQty + tCurrH(idx).lBuyQty - tCurrH(idx).lSellQty) * tCurrH(idx).fAvePricePaid
            fAmtMargin = fAmtMargin + tCurrH(idx).fMarginAllocated
            fExposure = fExposure + tCurrH(idx).fTotalExposure
            fInvested = fInvested + fTemp
            fTotalInvested = fTotalInvested + fTemp
            ' The same quantity at the current price: 120 at 2.50 gives 300 returned, so fPL
            ' becomes 60.
            fTemp = (tCurrH(idx).lOrigQty + tCurrH(idx).lBuyQty - tCurrH(idx).lSellQty) * tCurrH(idx).fAvePriceCurr
            fReturned = fReturned + fTemp
            fPL = fReturned - fInvested
            ' fPLPer is recomputed on each pass as the running P/L over the summed total margin.
            ' It is a ratio, not multiplied by 100.
            fPLPer = fPL / fOrigAmount
            fCosts = fCosts + tCurrH(idx).fCosts
        Next idx

    End Sub


    Public Sub SetDateFormat()
        ' Stores the current thread culture's short date pattern in the global g_sDateFormat.
        g_sDateFormat = System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern
    End Sub

    Public Sub AddAllTradesTable()
        Dim tdf As DAO.TableDef
        Dim bTableExists As Boolean
        ' Scans the table definitions by name so the table is created only once.
        For Each tdf In dbRalsaVel.TableDefs
            If tdf.Name = "tblAllTrades" Then
                bTableExists = True
                Exit For
            End If
        Next tdf

        If Not bTableExists Then
            ' Creates an empty table. The brokerage column's name comes from the BROKERAGE
            ' constant, not a literal.
            tdf = dbRalsaVel.CreateTableDef("tblAllTrades")
            With tdf
                .Fields.Append(.CreateField("Date", DAO.DataTypeEnum.dbDate))
                .Fields.Append(.CreateField("Qty", DAO.DataTypeEnum.dbLong))
                .Fields.Append(.CreateField("Price", DAO.DataTypeEnum.dbDouble))
                .Fields.Append(.CreateField("MVR", DAO.DataTypeEnum.dbDouble))
                .Fields.Append(.CreateField("Margin", DAO.DataTypeEnum.dbDouble))
                .Fields.Append(.CreateField(BROKERAGE, DAO.DataTypeEnum.dbDouble))
                .Fields.Append(.CreateField("Interest", DAO.DataTypeEnum.dbDouble))
                .Fields.Append(.CreateField("TransType", DAO.DataTypeEnum.dbText))
                .Fields.Append(.CreateField("ID", DAO.DataTypeEnum.dbLong))
                .Fields.Append(.CreateField("EntryRisk", DAO.DataTypeEnum.dbLong))
                .Fields.Append(.CreateField("AssetID", DAO.DataTypeEnum.dbLong))
                .Fields.Append(.CreateField("DB", DAO.DataTypeEnum.dbLong))
                .Fields.Append(.CreateField("Code", DAO.DataTypeEnum.dbText))
            End With
            ' Appending the definition saves the new table in the database.
            dbRalsaVel.TableDefs.Append(tdf)
        End If

    End Sub

    Public Sub AddMarketsTable()

        Dim sTempSQL As String
        Dim tdf As DAO.TableDef
        Dim bTableExists As Boolean

        For Each tdf In dbRalsaVel.TableDefs
            If tdf.Name = "tblMarkets" Then
                bTableExists = True
                Exit For
            End If
        Next tdf

        ' The seed rows are inserted only in the same run that creates the table, so calling this
        ' again adds no duplicates.
        If Not bTableExists Then
            tdf = dbRalsaVel.CreateTableDef("tblMarkets")
            With tdf
                .Fields.Append(.CreateField("MarketID", DAO.DataTypeEnum.dbLong))
                .Fields.Append(.CreateField("MarketName", DAO.DataTypeEnum.dbText))
                .Fields.Append(.CreateField("Currency", DAO.DataTypeEnum.dbText))
                .Fields.Append(.CreateField("CurrencySymbol", DAO.DataTypeEnum.dbText))
            End With
            dbRalsaVel.TableDefs.Append(tdf)
            tdf = Nothing

            sTempSQL = "INSERT INTO tblMarkets Values('10','ASE','AUD$','$')"
            dbRalsaVel.Execute(sTempSQL)
            sTempSQL = "INSERT INTO tblMarkets Values('20','JSX','R','R')"
            dbRalsaVel.Execute(sTempSQL)
            sTempSQL = "INSERT INTO tblMarkets Values('30','LSE','GBP?','?')"
            dbRalsaVel.Execute(sTempSQL)
            sTempSQL = "INSERT INTO tblMarkets Values('40','USA','USD$','$')"
            dbRalsaVel.Execute(sTempSQL)
        End If

    End Sub
    ''' <summary>
    ''' Adds the exit signal rows 311, 312 and 313 when they are missing. Any exception is shown in
    ''' a message box and not rethrown.
    ''' </summary>
    Public Sub AddMaxPositionSizeSignal()
        Dim rsTemp As DAO.Recordset
        Dim sSQL As String
        Dim lStep As Integer

        Try

            'Insert into GALDEVIO Exit Signals Table if not exist...
            sSQL = "SELECT * FROM tblGALDEVIOExitSignals" &
                   " WHERE ID = " & CStr(311)
            rsTemp = dbRalsaVel.OpenRecordset(sSQL)

            ' An empty result means ID 311 is missing, so it is added through the same recordset.
            If rsTemp.EOF Then

                lStep = 50
                rsTemp.AddNew()
                rsTemp.Fields("ID").Value = 311
                rsTemp.Fields("Name").Value = "Max Position Size"
                lStep = 80
                rsTemp.Update()
                lStep = 90

            End If

            lStep = 100
            rsTemp.Close()
            rsTemp = Nothing

            'TAKE OVER SIGNAL
            sSQL = "SELECT * FROM tblGALDEVIOExitSignals WHERE ID = " & CStr(312)
            rsTemp = dbRalsaVel.OpenRecordset(sSQL)

            ' ID 313 is added only together with 312. A database that already has 312 gets no 313
            ' from this code.
            If rsTemp.EOF Then

                lStep = 150
                rsTemp.AddNew()
                rsTemp.Fields("ID").Value = 312
                rsTemp.Fields("Name").Value = "Take Over"
                lStep = 180
                rsTemp.Update()
                lStep = 190
                'TTP SIGNAL     TTP SIGNAL    TTP SIGNAL    TTP SIGNAL    TTP SIGNAL 
                rsTemp.AddNew()
                lStep = 200  ' TTP SIGNAL     TTP SIGNAL    TTP SIGNAL    TTP SIGNAL 
                rsTemp.Fields("ID").Value = 313
                rsTemp.Fields("Name").Value = "TTP"
                rsTemp.Update()
            End If

            rsTemp.Close()
            lStep = 250
            rsTemp = Nothing

        Catch exc As Exception

            MsgBox("Error " & Err.Number & " (" & exc.Message & ") in procedure AddMarketAndSectorRisk of Module modUtil" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sizes nArray to Columns.Count + 1 and sets slots 1 to Count to 1 (ascending). Slot 0 stays
    ''' 0. A last-clicked value of -1 means no header has been clicked yet.
    ''' </summary>
    Public Sub InitialiseSortingArray(ByRef TheListView As System.Windows.Forms.ListView, ByRef nArray() As Short, ByRef nLastHeaderClicked As Short)
        Dim Counter As Short
        ' initialise the array (flags for ascending or descending) and last clicked flag
        ReDim nArray(TheListView.Columns.Count)
        For Counter = 1 To TheListView.Columns.Count
            nArray(Counter) = 1
        Next
        nLastHeaderClicked = -1
    End Sub

    ''' <summary>
    ''' Clicking the same header twice flips its stored direction. Clicking a different header
    ''' applies its stored direction without flipping it. For example, header 2 starting at 1 sorts
    ''' ascending, a second click sorts descending and stores 0, and returning to it after another
    ''' header sorts descending again.
    ''' </summary>
    Public Sub SortHeader(ByRef TheListView As System.Windows.Forms.ListView, ByRef nArray() As Short, ByRef nHeader As Short, ByRef nLastHeaderClicked As Short)
        If nLastHeaderClicked = nHeader Then
            If nArray(nHeader) = 0 Then
                TheListView.Sorting = System.Windows.Forms.SortOrder.Ascending
                nArray(nHeader) = 1
            Else
                TheListView.Sorting = System.Windows.Forms.SortOrder.Descending
                nArray(nHeader) = 0
            End If
        Else
            nLastHeaderClicked = nHeader
            If nArray(nHeader) = 0 Then
                TheListView.Sorting = System.Windows.Forms.SortOrder.Descending
            Else
                TheListView.Sorting = System.Windows.Forms.SortOrder.Ascending
            End If
        End If
    End Sub
    Public Sub SetVariableMenuItems()
        ' The dividend view menu is only ever made visible here, never hidden.
        If Not g_bBlankDB Then
            frmSplash.mmuDiviView.Visible = True
            frmSplash.Seperator1.Visible = True
        End If
        ' The risk warning is hidden first and shown again only when a portfolio is named and
        ' leveraged. An empty name, as set by RemoveCurrPortfolioData, keeps it hidden.
        frmSplash.menuRiskWarning.Visible = False
        frmSplash.ToolStripSeparator2.Visible = False
        If tPortSettings.PortfolioName <> String.Empty Then
            If tPortSettings.Leveraged Then
                frmSplash.menuRiskWarning.Visible = True
                frmSplash.ToolStripSeparator2.Visible = True
            End If
        End If
    End Sub

    Public Sub OnEnd()

        ' The shared database is closed and released before temp files are deleted and the compact
        ' form is shown.
        If Not (dbRalsaVel Is Nothing) Then
            dbRalsaVel.Close()
            dbRalsaVel = Nothing
        End If

        DeleteTempFiles()
        frmSplash.Hide()
        frmCompact.ShowDialog()
        Application.Exit()
        End

    End Sub


    ''' <summary>
    ''' Saves the chosen portfolio as the misc-entries row with ID 10, storing its ID in thelong and
    ''' its name in thenewtext, then reloads the global state for it.
    ''' </summary>
    Public Sub SetNewPortfolioDetails(ByVal lPortfolioID As Integer, ByVal txtName As String)
        ' gets details fof portfolios from db to populate the global settings RE
        ' portfolio dependant items

        Dim tblMisc As DAO.Recordset

        Dim sSQL As String
        sSQL = "SELECT * FROM tblMiscEntries" &
                   " WHERE ID = " & CStr(10)
        tblMisc = dbRalsaVel.OpenRecordset(sSQL)

        ' I there is no record on the DB - add a new record, else - edit it

        If tblMisc.EOF Then
            tblMisc.AddNew()
        Else
            tblMisc.Edit()
        End If

        tblMisc.Fields("ID").Value = 10
        tblMisc.Fields("thelong").Value = lPortfolioID
        tblMisc.Fields("thenewtext").Value = txtName
        tblMisc.Update()
        tblMisc.Close()

        With tPortSettings
            .PortfolioID = lPortfolioID
            .PortfolioName = txtName
        End With
        ' The refresh calls below run after tPortSettings holds the new ID and name.
        g_bBlankDB = False
        GetGlobalSettings()
        frmSplash.GetPricesAsAtDate()
        frmSplash.SetCaption()
        SetAppFormats()
        ' Calculate the UPV field 26/10/2004
        CalculatePortfolioValue()
        frmSplash.CheckRenamesOnOpenTrades()

    End Sub

    ''' <summary>
    ''' Removes the saved portfolio row 10 and marks that no portfolio is selected, using ID -1 and
    ''' an empty name.
    ''' </summary>
    Public Sub RemoveCurrPortfolioData()

        Dim sSQL As String
        sSQL = "DELETE FROM tblMiscEntries WHERE ID = " &
                CStr(10)
        dbRalsaVel.Execute(sSQL)

        With tPortSettings
            .PortfolioID = -1
            .PortfolioName = ""
        End With

    End Sub

    ''' <summary>
    ''' Deletes the portfolio's rows from each related table and then the portfolio itself. The
    ''' statements run one by one, with no transaction around them.
    ''' </summary>
    Public Sub DeletePortfolioData(ByRef lPortfID As Integer)
        ' Purpose  : Delete Portfolio Information from entry and exit record.
        ' =======================================================================

        dbRalsaVel.Execute("DELETE FROM tblAdjustments WHERE [PortfolioID] = " & CStr(lPortfID))
        dbRalsaVel.Execute("DELETE FROM tblBuys WHERE [PortfolioID] = " & CStr(lPortfID))
        dbRalsaVel.Execute("DELETE FROM tblProspects WHERE [PortfolioID] = " & CStr(lPortfID))
        dbRalsaVel.Execute("DELETE FROM tblPyramids WHERE [PortfolioID] = " & CStr(lPortfID))
        dbRalsaVel.Execute("DELETE FROM tblSells WHERE [PortfolioID] = " & CStr(lPortfID))
        dbRalsaVel.Execute("DELETE FROM tblEntryRiskTurbo WHERE [PortfolioID] = " & CStr(lPortfID))
        ' The portfolios table is matched on ID rather than PortfolioID.
        dbRalsaVel.Execute("DELETE FROM tblPortfolios WHERE ID = " & CStr(lPortfID))
        dbRalsaVel.Execute("DELETE FROM tblHedgeBuys WHERE PortfolioID = " & CStr(lPortfID))
        dbRalsaVel.Execute("DELETE FROM tblHedgeSells WHERE PortfolioID = " & CStr(lPortfID))
    End Sub

    Public Sub AssignNewCurrPortfolio()

        Dim rsTemp As DAO.Recordset

        ' Opening the whole table only serves to test whether any portfolio exists.
        rsTemp = dbRalsaVel.OpenRecordset("tblPortfolios")

        If Not rsTemp.EOF Then
            rsTemp.Close()
            ' The selected name is turned back into an ID by GetPortfolioID before the details are
            ' saved.
            Dim dlgSelectPortfolio As frmSelectPortfolio = New frmSelectPortfolio(False)
            dlgSelectPortfolio.ShowDialog()
            tPortSettings.PortfolioName = dlgSelectPortfolio.PortfolioName
            tPortSettings.PortfolioID = GetPortfolioID(tPortSettings.PortfolioName)
            SetNewPortfolioDetails(tPortSettings.PortfolioID, tPortSettings.PortfolioName)
            dlgSelectPortfolio.Dispose()
        Else
            rsTemp.Close()
            ' When no portfolio exists, the progress form is closed and the menu items are hidden.
            frmProgress.Close()
            MenuItemsDisplayed(False)
        End If

    End Sub


    Public Sub GetGALDEVIOHelp()

        ' The help file is expected in the application's start folder. The shell opens it with
        ' the viewer associated with the file type.
        Dim sHelpFilename As String = Application.StartupPath & "\TradeMasterHelp.chm"
        ' A missing file gets an information message and nothing is opened.
        If Not FileExists(sHelpFilename) Then
            MsgBox("Could not locate the GALDEVIO3 TradeMaster help file." & vbLf & vbLf & "Please reinstall the software to obtain the help file.", MsgBoxStyle.Information)
            Exit Sub
        Else
            WindowsShell.Open(sHelpFilename)
        End If

    End Sub

    ''' <summary>
    ''' Rejects the short date setting when a sample date shows a month name or lacks a "/"
    ''' separator. For example, a pattern such as dd-MMM-yyyy gives "04-Mar-2001" and fails the
    ''' first test.
    ''' </summary>
    Private Function IsDateSettingAcceptable() As Boolean
        Dim bAcceptable As Boolean

        bAcceptable = False

        ' capture typical month as date
        Dim testDate As Date = #3/4/2001#
        ' With Option Strict Off, the date converts to text in the current culture's format.
        Dim sResult As String = testDate

        If InStr(sResult, "Mar") Then
            MsgBox("Dates like '" &
            Format(Now, "Short Date") &
            "' are not supported by " & My.Application.Info.AssemblyName & "." & vbCrLf &
            vbLf &
            "Please amend your 'Short Date' format to 'dd/mm/yyyy' under 'Regional and Language Options' " & vbLf &
            "within the Control Panel.", vbCritical)
            bAcceptable = False

        ElseIf InStr(sResult, "/") = 0 Then
            MsgBox("Dates with a separator other than '/' like '" &
             Format(Now, "Short Date") & "' are not supported by " & My.Application.Info.AssemblyName & "." &
             vbLf & vbLf &
             "Please amend your 'Short Date' format to 'dd/mm/yyyy' under 'Regional and Language Options' " & vbLf &
             "within the Control Panel.", vbCritical)
            bAcceptable = False

        Else
            bAcceptable = True

        End If

        Return bAcceptable

    End Function

    ''' <summary>
    ''' Removes the double quotes as well as the line breaks. A lone LF with no CR before it stays
    ''' unchanged.
    ''' </summary>
    Public Function RemoveCrLf(ByVal sStringIn As String) As String
        Dim sResult As String = ""
        Dim iPos As Short

        sResult = sStringIn
        iPos = InStr(sResult, vbCr)
        Do While iPos <> 0
            ' Each CR, with the LF after it when present, becomes one space. For
            ' example, "a" CRLF "b" becomes "a b".
            If Mid(sResult, iPos + 1, 1) = vbLf Then
                ' Right drops both the CR and the LF, since the count leaves out iPos + 1
                ' characters.
                sResult = Left(sResult, iPos - 1) & " " & Right(sResult, Len(sResult) - iPos - 1)
            Else
                sResult = Left(sResult, iPos - 1) & " " & Right(sResult, Len(sResult) - iPos)
            End If
            ' Searching again from the start is correct because each pass removes one CR, so the
            ' loop ends.
            iPos = InStr(sResult, vbCr)
        Loop
        sResult = Replace(sResult, """", "")
        Return sResult
    End Function

End Module
