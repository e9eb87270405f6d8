''' <summary>
''' Imports a GALDEVIO3 scan-results CSV into a newly created portfolio as trades. The user creates
''' or edits a portfolio with cmdNew and picks a file. cmdImport then validates the inputs, which
''' loads the CSV into dtAllTrades, saves the settings to XML and walks the rows in file order.
''' Entry signals become buffered buys, sized from InitialCapital and capped per risk level. Exit
''' signals close every open buy with the same share code. Only after the loop are the buffered
''' buys, sells and one opening adjustment written through dbRalsaVel, followed by a portfolio value
''' recalculation. A cancel raises flags on the shared ScanImporter that the loops poll, and
''' tmrCancelImport waits for the import handler to unwind before it deletes the partial portfolio
''' and restores the previous one.
''' </summary>
Public Class frmScanImporterOldMM

#Region "Private Declarations"

    ''' <summary>
    ''' Buffered form of one buy. AddBuyTransaction builds it from a CSV row, it is held in
    ''' BuyTransactions, and it becomes one tblBuys insert. AllSold is the only field changed after
    ''' creation, when a matching exit signal arrives.
    ''' </summary>
    Private Structure BuyDetailsStructure
        Public BuyID As Integer
        Public AllSold As Boolean
        Public BuyDate As Date
        Public ShareCode As String
        Public ShareName As String
        Public SectorName As String
        Public EntrySignalID As Integer
        Public ATRVE As Double
        Public ShareCategory As Integer
        Public MarketRisk As Integer
        Public SectorRisk As Integer
        Public Quantity As Integer
        Public Price As Double
        Public Brokerage As Double
        Public Comments As String
        Public EntryRiskID As Integer
        Public ExchangeID As Integer
        Public AssetID As Integer
        Public DB As Integer
        Public MVR As Double
        Public MarketCap As Double
        Public Interest As Double
        Public LeverageFactor As Double
        Public PortfolioLeverage As Double
        Public MarketSectorRiskReduction As Double
    End Structure

    ''' <summary>
    ''' One sell that closes a whole buy, linked to it by BuyID. It is built in AddSellTransaction
    ''' and written to tblSells after the loop.
    ''' </summary>
    Private Structure SellDetailsStructure
        Public BuyID As Integer
        Public SellDate As Date
        Public Quantity As Integer
        Public Price As Double
        Public Brokerage As Double
        Public Comments As String
        Public IsLighten As Boolean
        Public ExitSignalID As Integer
    End Structure

    ''' <summary>
    ''' Rows of the selected CSV, filled by ValidateAllFields. Validation must therefore run before
    ''' the import loop reads this table.
    ''' </summary>
    Private dtAllTrades As New DataTable
    ''' <summary>
    ''' Shared by the Cancel button, the import loop and the cancel timer. Its ImportRunning,
    ''' ScanCancelled and WaitForUpdateToComplete flags are how those three coordinate.
    ''' </summary>
    Dim _scanimporter As ScanImporter
    Dim EntrySignalsArray As New ArrayList
    Dim ExitSignalsArray As New ArrayList
    ''' <summary>
    ''' Next ID to hand to a recorded buy. It is seeded from GetNextBuyID at import start and
    ''' advanced only when a buy is kept, so sells can refer to a buy before anything is written.
    ''' </summary>
    Dim BuyID As Integer
    ''' <summary>
    ''' Kept parallel to BuyTransactions: index n in both lists describes the same buy. The sell
    ''' step can therefore find buys by share code with IndexOf and then read or update the matching
    ''' structure.
    ''' </summary>
    Dim ListOfBuyStockCodes As New ArrayList
    Dim BuyTransactions As New ArrayList
    Dim SellTransactions As New ArrayList
    ''' <summary>
    ''' True once cmdNew has created a portfolio in this session. It decides whether Cancel must
    ''' delete that portfolio and whether cmdNew edits rather than creates.
    ''' </summary>
    Dim PortfolioCreated As Boolean
    ''' <summary>
    ''' Portfolio that was current before a new one was created. It is reselected when the new one
    ''' is deleted on cancel.
    ''' </summary>
    Dim PreviousPortfolioID As Integer
    Dim PreviousPortfolioName As String
    ''' <summary>
    ''' Last text box entered, passed to HilightText.
    ''' </summary>
    Private ctrlControl As Windows.Forms.Control
    ''' <summary>
    ''' Open positions per entry risk ID (100, 200, 300). Each counter rises when a buy is recorded
    ''' and falls on its sell, and is compared with tPortSettings.LowPos, MedPos and HighPos to cap
    ''' concurrent trades.
    ''' </summary>
    Dim OpenLowRiskTrades As Integer
    Dim OpenMedRiskTrades As Integer
    Dim OpenHighRiskTrades As Integer
    ''' <summary>
    ''' Amount used to size every buy (quantity = amount / price). It is also the amount of the
    ''' opening adjustment row.
    ''' </summary>
    Dim InitialCapital As Double

#End Region

    ''' <summary>
    ''' Handles three cases. With no import running and no portfolio made, it just closes. With a
    ''' portfolio made but no import running, it deletes that portfolio and reselects the previous
    ''' one before closing. Otherwise an import is in progress, so after confirmation it only raises
    ''' flags and lets tmrCancelImport clean up.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        If _scanimporter.ImportRunning = False And PortfolioCreated = False Then
            Me.Close()
        ElseIf (_scanimporter.ImportRunning = False And PortfolioCreated = True) Then

            'Delete partially created portfolio
            modUtil.DeletePortfolioData(tPortSettings.PortfolioID)
            If Trim(PreviousPortfolioName) <> "" Then
                Call modUtil.SetNewPortfolioDetails(PreviousPortfolioID, PreviousPortfolioName)
            End If
            Me.Close()
        Else
            ' Normal cursor while the question is shown; the wait cursor returns if the user keeps
            ' the import going.
            Me.Cursor = Cursors.Default

            If _scanimporter.ImportRunning = True Then
                If MsgBox("All data currently imported will be deleted." & vbLf & vbLf & "Do you wish to cancel the import?", _
                            vbQuestion + vbYesNo) = vbNo Then
                    Me.Cursor = Cursors.WaitCursor
                    Exit Sub
                End If
            End If

            ' This click is handled while cmdImport_Click is still on the stack, reached through
            ' DoEvents in UpdateProgressBar. Deleting here would run before that handler's
            ' remaining saves. So ScanCancelled stops the loops, and WaitForUpdateToComplete holds
            ' the timer until the handler clears it.
            Me.cmdCancel.Enabled = False
            _scanimporter.ScanCancelled = True
            _scanimporter.WaitForUpdateToComplete = True
            tmrCancelImport.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Order matters here. Validation loads the CSV, SetAllScanOptions resets counters and lists,
    ''' and rows are processed in file order so each exit only sees buys from earlier rows. Nothing
    ''' reaches the database until the loop ends.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click

        'Exit if scan field information not correct
        If ValidateAllFields() = False Then Exit Sub

        'Set Import options
        SetAllScanOptions()

        'Save import detials
        SaveIniFilesettings()

        Me.Cursor = Cursors.WaitCursor
        picContainer.Cursor = Cursors.WaitCursor
        _scanimporter.ImportRunning = True
        _scanimporter.ScanCancelled = False
        _scanimporter.ScanComplete = False
        _scanimporter.WaitForUpdateToComplete = False
        ' With 200 rows the bar runs 0 to 199. Math.Max keeps the maximum at 0 for an empty file
        ' instead of -1.
        _scanimporter.MaxProgressBar = Math.Max(dtAllTrades.Rows.Count - 1, 0)
        pbUpdater.Value = 0
        pbUpdater.Maximum = _scanimporter.MaxProgressBar
        pbUpdater.Visible = True
        lblStatus.Visible = True

        DisbaleImportFields()

        'Get signals arrays
        EntrySignalsArray = _scanimporter.GetAllGALDEVIOSignals("tblGALDEVIOEntrySignals")
        ExitSignalsArray = _scanimporter.GetAllGALDEVIOSignals("tblGALDEVIOExitSignals")

        Dim CurrentRow As Integer
        ' Buy IDs are assigned in memory from this starting value.
        BuyID = _scanimporter.GetNextBuyID
        Dim CurrentSignal As String
        Dim DbIndex As Integer
        Dim CurrentBuyTransaction As New BuyDetailsStructure
        Dim x As BuyDetailsStructure

        'TRADES
        For CurrentRow = 0 To dtAllTrades.Rows.Count - 1

            'Exit if import cancelled
            If _scanimporter.ScanCancelled = True Then Exit For

            'Get Current Signal
            CurrentSignal = _scanimporter.UpdateCurrentSignalName(dtAllTrades.Rows(CurrentRow).Item("Signal").ToString)

            'BUY details
            If _scanimporter.IsBuySignal(CurrentSignal, EntrySignalsArray) Then
                Call AddBuyTransaction(dtAllTrades.Rows(CurrentRow))

            ElseIf _scanimporter.IsSellSignal(CurrentSignal, ExitSignalsArray) Then
                'SELL details
                DbIndex = ListOfBuyStockCodes.IndexOf(dtAllTrades.Rows(CurrentRow).Item("Code").ToString)

                ' Checks every buy with this code. Example: a code bought at indexes 0 and 3 gives
                ' IndexOf 0, then a search from 1 finds 3, then -1 ends the loop. Buys already
                ' sold are skipped, so one exit closes all open buys of that code, and an exit
                ' with no earlier buy of its code is ignored.
                While Not DbIndex = -1
                    ' x is a copy of the structure held in the list, so the AllSold change only
                    ' persists because it is stored back below.
                    x = CType(BuyTransactions.Item(DbIndex), BuyDetailsStructure)

                    If Not x.AllSold Then
                        x.AllSold = True
                        BuyTransactions.Item(DbIndex) = x
                        Call AddSellTransaction(dtAllTrades.Rows(CurrentRow), x.BuyID, x.Quantity, x.EntryRiskID)
                    End If

                    DbIndex = ListOfBuyStockCodes.IndexOf(dtAllTrades.Rows(CurrentRow).Item("Code").ToString, DbIndex + 1)
                End While
            End If

            ' UpdateProgressBar calls DoEvents, which is what lets a Cancel click be handled in
            ' the middle of this loop.
            Call UpdateProgressBar("Importing GALDEVIO3 Trades - ", CurrentRow)

        Next

        'Save all transactions to database
        Call AddBuyTransactionsToDatabase()
        ' All three saves are called even after a cancel; the two insert loops stop at their own
        ' ScanCancelled checks.
        Call AddSellTransactionsToDatabase()
        Call AddAdjustmentTransactionToDatabase()

        If _scanimporter.ScanCancelled = True Then
            ' Clearing this flag releases tmrCancelImport, which then deletes the portfolio and
            ' closes the form.
            _scanimporter.WaitForUpdateToComplete = False
            Exit Sub
        End If

        Me.cmdCancel.Enabled = False
        pbUpdater.Visible = False
        lblStatus.Visible = False

        'Update portfolio value from transactions table
        Call modUtil.CalculatePortfolioValue()

        If _scanimporter.ScanCancelled = True Then
            _scanimporter.WaitForUpdateToComplete = False
            Exit Sub
        End If

        ' Resets the form for another import. PortfolioCreated is cleared, so the next import
        ' needs a new portfolio.
        Call EnableImportFields()

        MessageBox.Show("GALDEVIO3 scan import complete", "Scan Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Turns an entry row into a buffered buy. The row is dropped when its signal is not traded,
    ''' its risk level is full, or the amount buys less than one share.
    ''' </summary>
    Private Sub AddBuyTransaction(ByVal CurrentSignalRow As DataRow)
        Dim NewBuy As New BuyDetailsStructure

        NewBuy.ATRVE = Val(CurrentSignalRow.Item("ATRVE"))
        NewBuy.MarketCap = Val(CurrentSignalRow.Item("MarketCap"))
        ' Share category comes from market cap, then the risk ID from category, ATRVE and signal
        ' name. A risk ID of 0 means the row is dropped.
        NewBuy.ShareCategory = _scanimporter.GetShareCategory(NewBuy.MarketCap)
        NewBuy.EntryRiskID = _scanimporter.GetEntryRiskID(NewBuy.ShareCategory, NewBuy.ATRVE, _
                             _scanimporter.UpdateCurrentSignalName(CurrentSignalRow.Item("Signal")))

        If NewBuy.EntryRiskID = 0 Then
            'Signal not traded..go back to import loop
            Exit Sub
        End If

        'Check to see if Number of open Positions have been reached for the Entry RiskID
        If NewBuy.EntryRiskID = 100 Then
            ' Example: with LowPos 2 and two low-risk buys open, a third is dropped until a sell
            ' releases one. Risk IDs other than 100, 200 and 300 are not capped. The slot is taken
            ' here, before the quantity check, and handed back further down if no buy is recorded.
            If OpenLowRiskTrades >= tPortSettings.LowPos Then
                Exit Sub
            Else
                OpenLowRiskTrades = OpenLowRiskTrades + 1
            End If
        ElseIf NewBuy.EntryRiskID = 200 Then
            If OpenMedRiskTrades >= tPortSettings.MedPos Then
                Exit Sub
            Else
                OpenMedRiskTrades = OpenMedRiskTrades + 1
            End If
        ElseIf NewBuy.EntryRiskID = 300 Then
            If OpenHighRiskTrades >= tPortSettings.HighPos Then
                Exit Sub
            Else
                OpenHighRiskTrades = OpenHighRiskTrades + 1
            End If
        End If


        NewBuy.AllSold = False
        NewBuy.AssetID = CInt(CurrentSignalRow.Item("SecurityId"))
        NewBuy.BuyDate = CDate(CurrentSignalRow.Item("ActionDate"))
        NewBuy.BuyID = BuyID
        NewBuy.Comments = ""
        NewBuy.DB = CInt(CurrentSignalRow.Item("Database"))
        ' Exchange comes from the portfolio settings, not from the CSV row.
        NewBuy.ExchangeID = tPortSettings.MarketID
        NewBuy.Interest = 0.0#
        NewBuy.LeverageFactor = 1.0#
        NewBuy.MarketRisk = _scanimporter.GetMarketSectorRisk(CurrentSignalRow.Item("MarketRisk"))
        NewBuy.SectorRisk = _scanimporter.GetMarketSectorRisk(CurrentSignalRow.Item("SectorRisk"))
        NewBuy.MarketSectorRiskReduction = 100.0#
        NewBuy.MVR = 100.0#
        NewBuy.PortfolioLeverage = 1.0#
        NewBuy.SectorName = CurrentSignalRow.Item("Sector")
        NewBuy.ShareCode = CurrentSignalRow.Item("Code")
        NewBuy.ShareName = CurrentSignalRow.Item("SecurityName")
        ' Signal name is normalised the same way as in the import loop before its ID is looked up.
        NewBuy.EntrySignalID = _scanimporter.GetEntrySignalID(_scanimporter.UpdateCurrentSignalName(CurrentSignalRow.Item("Signal")), EntrySignalsArray)
        NewBuy.Brokerage = 0

        'Get price and qty
        If CurrentSignalRow.Item("ActionPrice") = 0 Then
            ' An ActionPrice of 0 falls back to SignalPrice. Quantity is whole shares: 5000 / 3.20
            ' = 1562.5, and Fix gives 1562.
            NewBuy.Price = Val(CurrentSignalRow.Item("SignalPrice"))
            NewBuy.Quantity = Fix(InitialCapital / NewBuy.Price)
        Else
            NewBuy.Price = Val(CurrentSignalRow.Item("ActionPrice"))
            NewBuy.Quantity = Fix(InitialCapital / NewBuy.Price)
        End If

        ' A price above the amount, e.g. 5000 / 6000 = 0.83, gives a quantity of 0, so nothing is
        ' recorded. The code and the structure are added together to keep the two lists aligned.
        If NewBuy.Quantity > 0 Then
            ListOfBuyStockCodes.Add(CurrentSignalRow.Item("Code"))
            BuyTransactions.Add(NewBuy)

            If BuyTransactions.Count = 1 Then
                ' Only the first kept buy sets this. The opening cash adjustment is dated 14 days
                ' earlier: a first buy on day 20 of a month gives day 6.
                _scanimporter.InitialInjectionDate = DateAdd(DateInterval.Day, -14, NewBuy.BuyDate)
            End If

            ' Advanced only for kept buys, so recorded IDs run consecutively from the starting
            ' value.
            BuyID = BuyID + 1
        Else
            'No buy recorded, so release the open position counted above
            If NewBuy.EntryRiskID = 100 Then
                OpenLowRiskTrades = OpenLowRiskTrades - 1
            ElseIf NewBuy.EntryRiskID = 200 Then
                OpenMedRiskTrades = OpenMedRiskTrades - 1
            ElseIf NewBuy.EntryRiskID = 300 Then
                OpenHighRiskTrades = OpenHighRiskTrades - 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sells the full quantity of the given buy (IsLighten False) at ActionPrice, or at SignalPrice
    ''' when ActionPrice is 0. It then frees that buy's risk slot so later entries of the same level
    ''' can be taken.
    ''' </summary>
    Private Sub AddSellTransaction(ByVal CurrentSignalRow As DataRow, ByVal _buyID As Integer, _
                                   ByVal Quantity As Integer, ByVal EntryRiskID As Integer)
        Dim NewSell As New SellDetailsStructure

        NewSell.Brokerage = 0
        NewSell.BuyID = _buyID
        NewSell.Comments = ""
        NewSell.ExitSignalID = _scanimporter.GetExitSignalID(CurrentSignalRow.Item("Signal"), ExitSignalsArray)
        NewSell.IsLighten = False

        If CurrentSignalRow.Item("ActionPrice") = 0 Then
            NewSell.Price = Val(CurrentSignalRow.Item("SignalPrice"))
        Else
            NewSell.Price = Val(CurrentSignalRow.Item("ActionPrice"))
        End If

        NewSell.Quantity = Quantity
        NewSell.SellDate = CDate(CurrentSignalRow.Item("ActionDate"))

        SellTransactions.Add(NewSell)

        'Release number of trades
        If EntryRiskID = 100 Then
            OpenLowRiskTrades = OpenLowRiskTrades - 1
        ElseIf EntryRiskID = 200 Then
            OpenMedRiskTrades = OpenMedRiskTrades - 1
        ElseIf EntryRiskID = 300 Then
            OpenHighRiskTrades = OpenHighRiskTrades - 1
        End If

    End Sub

    ''' <summary>
    ''' Runs one INSERT per buffered buy, in list order, through dbRalsaVel.Execute, and reuses the
    ''' progress bar with its own range.
    ''' </summary>
    Private Sub AddBuyTransactionsToDatabase()
        Dim CurrentRow As Integer
        Dim CurrentBuyTransaction As New BuyDetailsStructure
        Dim mySQLText As String
        Dim currentShareName As String

        ' With no buys, nothing is inserted and the progress bar is left as it was.
        If BuyTransactions.Count = 0 Then Exit Sub

        _scanimporter.MaxProgressBar = BuyTransactions.Count - 1
        pbUpdater.Value = 0
        pbUpdater.Maximum = _scanimporter.MaxProgressBar

        For CurrentRow = 0 To BuyTransactions.Count - 1

            If _scanimporter.ScanCancelled = True Then Exit For

            CurrentBuyTransaction = CType(BuyTransactions.Item(CurrentRow), BuyDetailsStructure)

            currentShareName = CurrentBuyTransaction.ShareName.Replace("'", "")

            ' Str writes numbers with a period decimal, and dates go in as OADate numbers, so the
            ' SQL text does not depend on regional settings. AllSold is concatenated as its
            ' True/False text. String values have apostrophes doubled, except ShareName, which has
            ' them removed.
            mySQLText = "INSERT INTO tblBuys (PortfolioID, AllSold, TransactionDate, ShareCode, ShareName, GALDEVIOEntryID, " & _
                        "ATRVE, ShareCapCategory, SectorRiskHigh, MarketRiskHigh, TradeRiskID, Quantity, Price, Brokerage, " & _
                        "Comments, Interest, MSPer, PortLev, LevFactor, MarketCap, MVR, ExchangeID, AssetID, DB, SectorName) " & _
                        "VALUES(" & tPortSettings.PortfolioID & "," & CurrentBuyTransaction.AllSold & "," & _
                        Str(CurrentBuyTransaction.BuyDate.ToOADate) & ",'" & CurrentBuyTransaction.ShareCode.Replace("'", "''") & "','" & _
                        currentShareName & "'," & CurrentBuyTransaction.EntrySignalID & "," & Str(CurrentBuyTransaction.ATRVE) & "," & _
                        CurrentBuyTransaction.ShareCategory & "," & CurrentBuyTransaction.SectorRisk & "," & _
                        CurrentBuyTransaction.MarketRisk & "," & CurrentBuyTransaction.EntryRiskID & "," & _
                        CurrentBuyTransaction.Quantity & "," & Str(CurrentBuyTransaction.Price) & "," & _
                        Str(CurrentBuyTransaction.Brokerage) & ",'" & _
                        CurrentBuyTransaction.Comments.Replace("'", "''") & "'," & Str(CurrentBuyTransaction.Interest) & "," & _
                        Str(CurrentBuyTransaction.MarketSectorRiskReduction) & "," & _
                        Str(CurrentBuyTransaction.PortfolioLeverage) & "," & _
                        Str(CurrentBuyTransaction.LeverageFactor) & "," & Str(CurrentBuyTransaction.MarketCap) & "," & _
                        Str(CurrentBuyTransaction.MVR) & "," & CurrentBuyTransaction.ExchangeID & "," & _
                        CurrentBuyTransaction.AssetID & "," & CurrentBuyTransaction.DB & ",'" & CurrentBuyTransaction.SectorName.Replace("'", "''") & "')"

            dbRalsaVel.Execute(mySQLText)

            Call UpdateProgressBar("Saving Buy Transactions - ", CurrentRow)
        Next
    End Sub

    ''' <summary>
    ''' Called after the buy inserts. Each sell row carries the in-memory BuyID of the buy it
    ''' closes.
    ''' </summary>
    Private Sub AddSellTransactionsToDatabase()
        Dim CurrentRow As Integer
        Dim CurrentSellTransaction As New SellDetailsStructure
        Dim mySQLText As String

        If SellTransactions.Count = 0 Then Exit Sub

        _scanimporter.MaxProgressBar = SellTransactions.Count - 1
        pbUpdater.Value = 0
        pbUpdater.Maximum = _scanimporter.MaxProgressBar

        For CurrentRow = 0 To SellTransactions.Count - 1

            If _scanimporter.ScanCancelled = True Then Exit For

            CurrentSellTransaction = CType(SellTransactions.Item(CurrentRow), SellDetailsStructure)

            mySQLText = "INSERT INTO tblSells (PortfolioID, BuyID, TransactionDate, GALDEVIOExitID, Quantity, Price, " & _
                        "Brokerage, Comments, IsLighten) " & _
                        "VALUES(" & tPortSettings.PortfolioID & "," & CurrentSellTransaction.BuyID & "," & _
                        Str(CurrentSellTransaction.SellDate.ToOADate) & "," & CurrentSellTransaction.ExitSignalID & "," & _
                        CurrentSellTransaction.Quantity & "," & Str(CurrentSellTransaction.Price) & "," & _
                        Str(CurrentSellTransaction.Brokerage) & ",'" & CurrentSellTransaction.Comments.Replace("'", "''") & "'," & _
                        CurrentSellTransaction.IsLighten & ")"

            dbRalsaVel.Execute(mySQLText)

            Call UpdateProgressBar("Saving Sell Transactions - ", CurrentRow)
        Next
    End Sub

    ''' <summary>
    ''' Adds one tblAdjustments row through a DAO recordset. The amount is InitialCapital, the date
    ''' is InitialInjectionDate, and TypeID is 10.
    ''' </summary>
    Private Sub AddAdjustmentTransactionToDatabase()
        Dim rsAdjustments As DAO.Recordset

        rsAdjustments = dbRalsaVel.OpenRecordset("tblAdjustments")

        With rsAdjustments
            .AddNew()
            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
            .Fields("TypeID").Value = 10
            .Fields("Date").Value = _scanimporter.InitialInjectionDate
            .Fields("Amount").Value = InitialCapital
            ' Share Code and Comments are set to a single space rather than left empty.
            .Fields("Share Code").Value = " "
            .Fields("Comments").Value = " "
            .Update()
        End With

        rsAdjustments.Close()
    End Sub

    ''' <summary>
    ''' Before a portfolio exists, creates one and records the current portfolio so a cancel can
    ''' switch back to it. Afterwards the same button edits the portfolio. Only an OK result marks
    ''' it created and relabels the button.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click

        'If No Portfolio has been created only allow the new option.
        'If portfolio exists also allow to edit
        If PortfolioCreated Then
            'Edit portfolio
            Dim _portprofile = New frmPortProfile(EntityLayerTM.Enumerators.TransactionType.EditPortfolio)
            _portprofile.ShowDialog()
            txtPortfolioName.Text = tPortSettings.PortfolioName
        Else
            'Create new empty portfolio
            PreviousPortfolioID = tPortSettings.PortfolioID
            PreviousPortfolioName = tPortSettings.PortfolioName

            Dim _portprofile = New frmPortProfile(EntityLayerTM.Enumerators.TransactionType.Portfolio)
            _portprofile.ShowDialog()
            If _portprofile.DialogResult = Windows.Forms.DialogResult.OK Then
                cmdNew.Text = "&Edit"
                PortfolioCreated = True
                txtPortfolioName.Text = tPortSettings.PortfolioName
            End If
        End If

    End Sub

    Private Sub frmScanImporter_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' When g_bInHouse is set, extra options are shown. Previous values are then restored from
    ''' Import Settings.xml in g_sDBLocation. ImportAsPortfolio is saved but not restored, so the
    ''' form always starts in trades mode.
    ''' </summary>
    Private Sub frmScanImporter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ImporterSettings As EntityLayerTM.ImporterSettings
        Dim StorageName As String
        Dim Reader As IO.TextReader
        Dim mySerializer As System.Xml.Serialization.XmlSerializer

        If g_bInHouse = True Then
            chkUPARClose.Visible = True
            chkUPARClose.TabStop = True
            chkUPARClose.TabIndex = 9
            optRiskProfile1.Visible = True
        End If

        ' Must come before the values are restored. Changing this option fires
        ' optImportAs_CheckedChanged, which blanks txtInitialCapital, so doing it later would wipe
        ' the restored amount.
        optImportAsTrades.Checked = True

        'Read in the Import Settings if saved from previous session
        StorageName = g_sDBLocation & "Import Settings.xml"

        If System.IO.File.Exists(StorageName) Then
            ImporterSettings = New EntityLayerTM.ImporterSettings

            Try
                mySerializer = New System.Xml.Serialization.XmlSerializer(GetType(EntityLayerTM.ImporterSettings))
                Reader = New IO.StreamReader(StorageName)
                ImporterSettings = CType(mySerializer.Deserialize(Reader), EntityLayerTM.ImporterSettings)
                Reader.Close()

                txtInitialCapital.Text = Format(ImporterSettings.IntitalCapital, g_sFormatCurrNoDecimals)
                txtMinLiqMult.Text = Format(ImporterSettings.TradeValueMultiplier, "0.0")
                txtTargetB_L.Text = Format(ImporterSettings.MinBrokeragePercentLow, "0.00")
                txtTargetB_M.Text = Format(ImporterSettings.MinBrokeragePercentMed, "0.00")
                txtTargetB_H.Text = Format(ImporterSettings.MinBrokeragePercentHigh, "0.00")
                chkAvailPos.Checked = ImporterSettings.TakePositions
                chkUPARClose.Checked = ImporterSettings.CloseAllPositions

            Catch ex As Exception
                ' An unreadable settings file is deleted, so the next load starts from empty
                ' fields instead of hitting the same error.
                If Reader IsNot Nothing Then Reader.Close()
                System.IO.File.Delete(StorageName)
            End Try

        End If

        ' Every other handler uses _scanimporter, so they all depend on Load having run.
        _scanimporter = New ScanImporter

    End Sub

    ''' <summary>
    ''' The same text box holds a starting portfolio value or a per-trade amount, depending on the
    ''' option. It is cleared so a number entered for one meaning is not reused for the other.
    ''' </summary>
    Private Sub optImportAs_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optImportAsTrades.CheckedChanged, optImportAsPortfolio.CheckedChanged
        If optImportAsPortfolio.Checked = True Then
            lbImportAsValue.Text = "Initial Capital:"
        Else
            lbImportAsValue.Text = "Position Size:"
        End If

        txtInitialCapital.Text = ""
    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, showing a message and moving focus.
    ''' A number passes when CnvtTextToDouble's result is numeric. On success it also loads the CSV
    ''' into dtAllTrades, which the import loop depends on.
    ''' </summary>
    Public Function ValidateAllFields() As Boolean
        'Validates the Scan Import Fields
        Dim FieldValue As Double
        Dim ReplaceChrZero As Boolean
        Dim ScanFile As String

        'Validate GALDEVIO file is selected and exists
        If txtImportFile.Text.Trim = "" Then
            MsgBox("Please select a GALDEVIO3 scan results file to import.", vbInformation)
            pbBrowse.Focus()
            Return False
        End If

        If IO.File.Exists(txtImportFile.Text) = False Then
            MsgBox("The selected scan results file could not be found. Please select another GALDEVIO3 scan results file to import.", vbInformation)
            pbBrowse.Focus()
            Return False
        End If

        'Validate portfolio has been created
        If txtPortfolioName.Text.Trim = "" Then
            MsgBox("Please create a portfolio for importing the GALDEVIO3 scan results.", vbInformation)
            cmdNew.Focus()
            Return False
        End If


        'Initial Captail is not empty
        If (txtInitialCapital.Text.Trim = "") Or (IsNumeric(CnvtTextToDouble(txtInitialCapital.Text)) = False) Then
            If optImportAsPortfolio.Checked = True Then
                MsgBox("Please enter an initial portfolio value", MsgBoxStyle.Information)
            Else
                MsgBox("Please enter a position size per trade", MsgBoxStyle.Information)
            End If
            txtInitialCapital.Focus()
            Return False
        End If

        'Minimum liquidity mulitiplier has been entered
        If (txtMinLiqMult.Text.Trim = "") Or (IsNumeric(CnvtTextToDouble(txtMinLiqMult.Text)) = False) Then
            MsgBox("Please enter a minimum liquidity multiplier value", MsgBoxStyle.Information)
            txtMinLiqMult.Focus()
            Return False
        End If


        'Read in the CSV File into a Data Table
        ScanFile = txtImportFile.Text
        ' The file layout is checked before any row is read.
        If _scanimporter.FileFormatCorrect(ScanFile) = False Then
            MessageBox.Show("The selected file is not in the required format." & vbLf & _
                            "Please resave the GALDEVIO3 scan results from within GPS and try again.", "Wrong Format", _
                             MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return False
        End If

        dtAllTrades = _scanimporter.ReadCSVFileIntoDataTable(ScanFile)

        Return True
    End Function

    Private Sub txtInitialCapital_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInitialCapital.Enter
        ctrlControl = txtInitialCapital
        Call HilightText(CType(ctrlControl, TextBox))
    End Sub

    Private Sub txtInitialCapital_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInitialCapital.Leave
        ' Reformats the amount on leave as currency with no decimals.
        txtInitialCapital.Text = Format(Val(txtInitialCapital.Text), g_sFormatCurrNoDecimals)
    End Sub

    ''' <summary>
    ''' Writes the current inputs to the same XML file Load reads, overwriting it on each import.
    ''' </summary>
    Sub SaveIniFilesettings()
        Dim sWriter As IO.TextWriter
        Dim mySerializer As System.Xml.Serialization.XmlSerializer
        Dim StorageName As String
        Dim ImporterSettings As EntityLayerTM.ImporterSettings

        StorageName = g_sDBLocation & "Import Settings.xml"
        ImporterSettings = New EntityLayerTM.ImporterSettings

        With ImporterSettings
            .CloseAllPositions = CBool(chkUPARClose.Checked)
            .MinBrokeragePercentLow = CnvtTextToDouble(txtTargetB_L.Text)
            .MinBrokeragePercentMed = CnvtTextToDouble(txtTargetB_M.Text)
            .MinBrokeragePercentHigh = CnvtTextToDouble(txtTargetB_H.Text)
            .ImportAsPortfolio = CBool(optImportAsPortfolio.Checked)
            .IntitalCapital = CnvtTextToDouble(txtInitialCapital.Text)
            .TakePositions = CBool(chkAvailPos.Checked)
            .TradeValueMultiplier = CnvtTextToDouble(txtMinLiqMult.Text)
        End With

        mySerializer = New System.Xml.Serialization.XmlSerializer(GetType(EntityLayerTM.ImporterSettings))
        sWriter = New IO.StreamWriter(StorageName)
        mySerializer.Serialize(sWriter, ImporterSettings)
        sWriter.Flush()
        sWriter.Close()
    End Sub

    ''' <summary>
    ''' Locks the inputs during an import; cmdCancel stays enabled so the run can be stopped.
    ''' </summary>
    Sub DisbaleImportFields()
        Me.pbBrowse.Enabled = False
        Me.cmdNew.Enabled = False
        Me.cmdImport.Enabled = False
        Me.fmImportAs.Enabled = False
        Me.fmLiquidity.Enabled = False
        Me.frmOptions.Enabled = False
        Me.frameCSVFile.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets the form after a finished import and clears the running state on the shared importer.
    ''' </summary>
    Sub EnableImportFields()
        Me.cmdCancel.Enabled = True
        Me.pbBrowse.Enabled = True
        Me.txtImportFile.Text = ""
        Me.cmdNew.Enabled = True
        Me.cmdNew.Text = "&Create"
        Me.txtPortfolioName.Text = ""
        Me.cmdImport.Enabled = True
        Me.fmImportAs.Enabled = True
        Me.PortfolioCreated = False
        _scanimporter.ImportRunning = False
        _scanimporter.ScanComplete = True
        Me.cmdCancel.Enabled = True
        Me.frameCSVFile.Enabled = True

        Me.picContainer.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtMinLiqMult_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMinLiqMult.Enter
        ctrlControl = txtMinLiqMult
        Call HilightText(CType(ctrlControl, TextBox))
    End Sub

    ''' <summary>
    ''' Filters keys through NumbersAndDecimal, then limits the field to one decimal place.
    ''' Backspace (code 8) is always let through.
    ''' </summary>
    Private Sub txtMinLiqMult_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMinLiqMult.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim bResult As Boolean
        bResult = NumbersAndDecimal(KeyAscii)

        If bResult = False Then
            KeyAscii = 0
            eventArgs.Handled = True
            Exit Sub
        End If

        'check for more than 1 dp
        Dim lDecPosition As Integer

        lDecPosition = InStr(1, txtMinLiqMult.Text, ".")

        ' InStr is 1-based and SelectionStart is 0-based, so this tests whether the caret sits
        ' right of the point. For "2.5" the point is at 2 and one digit follows, so another digit
        ' typed at index 2 or later is rejected.
        If (lDecPosition > 0 And KeyAscii <> 8 And txtMinLiqMult.SelectionStart >= lDecPosition) Then


            If Len(txtMinLiqMult.Text) - lDecPosition >= 1 Then
                MsgBox("A maximum of 1 decimal place is allowed for the Trade Value multiplier", vbInformation)
                KeyAscii = 0
                eventArgs.Handled = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub txtTargetB_H_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetB_H.Enter
        ctrlControl = txtTargetB_H
        Call HilightText(CType(ctrlControl, TextBox))
    End Sub

    Private Sub txtTargetB_L_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetB_L.Enter
        ctrlControl = txtTargetB_M
        Call HilightText(CType(ctrlControl, TextBox))
    End Sub

    Private Sub txtTargetB_M_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetB_M.Enter
        ctrlControl = txtTargetB_L
        Call HilightText(CType(ctrlControl, TextBox))
    End Sub

    ''' <summary>
    ''' Creates the RalsaVel folder under g_ALTALIXMyDocsFolder if it is missing, so the dialog
    ''' opens there. Only an OK result changes the selected path.
    ''' </summary>
    Private Sub pbBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbBrowse.Click
        Dim RalsaVelPath As String

        'Set default path for report export
        RalsaVelPath = g_ALTALIXMyDocsFolder & "RalsaVel\"
        If IO.Directory.Exists(RalsaVelPath) = False Then
            IO.Directory.CreateDirectory(RalsaVelPath)
        End If

        With CD1Open
            .InitialDirectory = RalsaVelPath
            .FileName = ""
            .Title = "Select an exported GALDEVIO3 scan file to import"
            .Filter = "GALDEVIO3 Scan Export File (*.csv)|*.csv"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtImportFile.Text = .FileName
            End If
        End With

    End Sub

    ''' <summary>
    ''' Resets per-run state, so a second import in the same window starts with zero open positions
    ''' and empty lists.
    ''' </summary>
    Private Sub SetAllScanOptions()
        InitialCapital = CnvtTextToDouble(txtInitialCapital.Text)
        OpenLowRiskTrades = 0
        OpenMedRiskTrades = 0
        OpenHighRiskTrades = 0
        ClearExistingArrays()
    End Sub

    ''' <summary>
    ''' Percentage is measured against MaxProgressBar: row 50 of 200 gives 50 / 199 * 100 = 25.13%.
    ''' The label is recentred, so a client width of 400 and a label width of 120 give Left 140.
    ''' DoEvents processes pending UI messages, including Cancel clicks.
    ''' </summary>
    Private Sub UpdateProgressBar(ByVal ImportText As String, ByVal currentPosition As Integer)
        Me.lblStatus.Text = ImportText & Format(currentPosition / _scanimporter.MaxProgressBar * 100, "0.00") & "%"
        Me.lblStatus.Left = (Me.ClientSize.Width / 2) - (lblStatus.Width / 2)
        Me.pbUpdater.Value = currentPosition
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub ClearExistingArrays()
        EntrySignalsArray.Clear()
        ExitSignalsArray.Clear()
        ListOfBuyStockCodes.Clear()
        BuyTransactions.Clear()
        SellTransactions.Clear()
    End Sub

    ''' <summary>
    ''' Polls until the import handler clears WaitForUpdateToComplete. It then disables itself so
    ''' cleanup runs once, deletes the partial portfolio, reselects the previous portfolio if it had
    ''' a name, and closes.
    ''' </summary>
    Private Sub tmrCancelImport_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCancelImport.Tick
        If _scanimporter.WaitForUpdateToComplete = True Then
            Exit Sub
        End If

        tmrCancelImport.Enabled = False

        'Delete partially created portfolio
        modUtil.DeletePortfolioData(tPortSettings.PortfolioID)
        If Trim(PreviousPortfolioName) <> "" Then
            Call modUtil.SetNewPortfolioDetails(PreviousPortfolioID, PreviousPortfolioName)
        End If
        Me.Close()

    End Sub

End Class
