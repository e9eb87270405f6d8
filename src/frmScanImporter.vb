' Imports a CSV file of scan results into the current portfolio, either as plain trades with a
' fixed dollar amount per buy or as a money-managed portfolio simulation seeded with initial
' capital. cmdImport_Click validates the inputs, reads the file and hands the items to
' ImportAsTrades or ImportAsPortfolio. Both walk the items in file order and build buys, pyramids
' and sells in the shared form-level lists. They then write those lists to the database with SQL
' INSERTs, add an adjustment row for the capital and call CalculatePortfolioValue. Cancelling sets
' flags in ImportSettings that the loops poll; a timer then deletes the portfolio data, restores
' the previous portfolio and closes the form.
Imports System.IO
Imports EntityLayerTM
Imports MoneyManagement

Public Class frmScanImporter

    ''' <summary>
    ''' Set True only when the new-profile dialog returns OK. It switches cmdNew to edit mode and
    ''' tells cmdCancel whether there is portfolio data to delete; SetupReadyForNewImport resets it
    ''' after a finished import.
    ''' </summary>
    Private PortfolioCreated As Boolean
    ''' <summary>
    ''' Captured before a new portfolio is created so that cancelling can switch back to it; the
    ''' restore happens only when PreviousPortfolioName is not blank.
    ''' </summary>
    Private PreviousPortfolioID As Integer
    Private PreviousPortfolioName As String
    ''' <summary>
    ''' Filled from the text box on each import. RecordBuyTransaction reads this field, not a
    ''' parameter, when it works out a quantity in trades mode.
    ''' </summary>
    Private PositionSize As Double
    ''' <summary>
    ''' Seeded from GetNextBuyID at the start of each import and stamped onto each new buy, so
    ''' pyramids and sells can point at a buy before it is written. It advances only when a buy is
    ''' actually kept.
    ''' </summary>
    Private BuyID As Integer
    ''' <summary>
    ''' Reloaded from the signal tables at the start of each import; used to classify each item's
    ''' signal text and to turn that text into signal IDs.
    ''' </summary>
    Private ListEntrySignals As List(Of GALDEVIOEntryExitSignals)
    Private ListExitSignals As List(Of GALDEVIOEntryExitSignals)
    ''' <summary>
    ''' Buys still held. In portfolio mode there is at most one per asset, because an entry for an
    ''' asset already held becomes a pyramid. Exits remove entries, matched on AssetID against the
    ''' item's SecurityId.
    ''' </summary>
    Private ListOpenBuys As New List(Of Buys)
    ''' <summary>
    ''' Every transaction of the run is kept in memory until the loop ends. The lists are then
    ''' written in the order buys, pyramids, sells, and cleared by SetupReadyForNewImport.
    ''' </summary>
    Private ListBuyTransactions As New List(Of Buys)
    Private ListSellTransactions As New List(Of Sells)
    Private ListPyramidTransactions As New List(Of Pyramids)
    ''' <summary>
    ''' Flags shared by the import loops, cmdCancel_Click and tmrCancelImport_Tick to coordinate a
    ''' cancel while an import is running.
    ''' </summary>
    Private ImportSettings As New ImporterSettings
    ''' <summary>
    ''' Price data for each security, cached once per security by RecordBuyTransaction and passed to
    ''' the valuation and cash checks in portfolio mode.
    ''' </summary>
    Private ListDataRecords As List(Of DataRecordHolder)

    ''' <summary>
    ''' Runs validation, reading, parsing and the import in that order. A file that yields no items
    ''' is reported as a read error before any import state is touched.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click

        If ValidateAllFields() = False Then Exit Sub

        Dim ListScanItems As List(Of ScanImportItem) = ScanImporterLogic.ReadCSVFileIntoList(txtImportFile.Text)
        If ListScanItems.Count = 0 Then
            MessageBox.Show("There was an error reading the selected input file. Please resave the file from GPS and try again.", "Input File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        PositionSize = CnvtTextToDouble(txtPositionSize.Text)

        ' Only the exact combo text "Portfolio" selects the simulation; any other text imports
        ' plain trades.
        If cboImportType.Text = "Portfolio" Then
            ImportAsPortfolio(ListScanItems, PositionSize)
        Else
            ImportAsTrades(ListScanItems, PositionSize)
        End If

    End Sub

    ''' <summary>
    ''' Stops at the first failed check and moves focus to the control that fixes it. The format
    ''' check comes last, so it only runs on a file that is known to exist.
    ''' </summary>
    Public Function ValidateAllFields() As Boolean

        If txtImportFile.Text.Trim = "" Then
            MsgBox("Please select a GALDEVIO3 scan results file to import.", MsgBoxStyle.Information)
            pbBrowse.Focus()
            Return False
        End If

        If File.Exists(txtImportFile.Text) = False Then
            MsgBox("The selected GALDEVIO3 scan results file could not be found. Please select another GALDEVIO3 scan results file to import.", MsgBoxStyle.Information)
            pbBrowse.Focus()
            Return False
        End If

        ' The portfolio name box is filled only by cmdNew_Click, so this check forces a portfolio
        ' to be created before importing.
        If txtPortfolioName.Text.Trim = "" Then
            MsgBox("Please create a portfolio for importing the GALDEVIO3 scan results.", MsgBoxStyle.Information)
            cmdNew.Focus()
            Return False
        End If

        If txtPositionSize.Text.Trim = "" Or IsNumeric(CnvtTextToDouble(txtPositionSize.Text)) = False Then
            Dim Msg As String = "Please enter a position size for each trade"
            ' The same text box holds the per-trade size in trades mode and the starting capital
            ' in portfolio mode, so the prompt follows the selected import type.
            If cboImportType.Text = "Portfolio" Then Msg = "Please enter the initial capital for the portfolio"
            MsgBox(Msg, MsgBoxStyle.Information)
            txtPositionSize.Focus()
            Return False
        End If

        Dim TestFile As String = txtImportFile.Text
        If ScanImporterLogic.FileFormatCorrect(TestFile) = False Then
            MessageBox.Show("The selected file is not in the required format." & vbLf & _
                            "Please resave the GALDEVIO3 scan results from within GPS and try again.", "Wrong Format", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Return True

    End Function

    Private Sub pbBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbBrowse.Click

        ' The folder is created if missing so the dialog can always open in it.
        Dim InitialDirectory As String = g_ALTALIXMyDocsFolder & "RalsaVel\"
        If Not Directory.Exists(InitialDirectory) Then
            Directory.CreateDirectory(InitialDirectory)
        End If

        With CD1Open
            .InitialDirectory = InitialDirectory
            .FileName = ""
            .Title = "Select an exported GALDEVIO3 scan file to import"
            .Filter = "GALDEVIO3 Scan Export File (*.csv)|*.csv"
            ' Cancelling the dialog leaves any previously chosen path in place.
            If .ShowDialog() = DialogResult.OK Then
                txtImportFile.Text = .FileName
            End If
        End With

    End Sub

    ''' <summary>
    ''' The first successful click creates a portfolio, and later clicks edit it. The current
    ''' portfolio's ID and name are saved first because the dialog's result is read back from
    ''' tPortSettings.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click

        If PortfolioCreated = True Then
            Dim RetVal As New frmPortProfile(Enumerators.TransactionType.fEdit)
            RetVal.ShowDialog()
            ' The edit path refreshes the name whatever the dialog returned.
            txtPortfolioName.Text = tPortSettings.PortfolioName
        Else
            PreviousPortfolioID = tPortSettings.PortfolioID
            PreviousPortfolioName = tPortSettings.PortfolioName
            Dim RetVal As New frmPortProfile(Enumerators.TransactionType.fNew)
            RetVal.ShowDialog()
            ' If the create dialog is not confirmed, the button stays in create mode and
            ' PortfolioCreated stays False, so the next click tries to create again.
            If RetVal.DialogResult = Windows.Forms.DialogResult.OK Then
                cmdNew.Text = "&Edit"
                PortfolioCreated = True
                txtPortfolioName.Text = tPortSettings.PortfolioName
            End If
        End If

    End Sub

    Private Sub txtPositionSize_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPositionSize.Enter
        With txtPositionSize
            HilightText(txtPositionSize)
        End With
    End Sub

    ''' <summary>
    ''' The box is reformatted with g_sFormatCurrNoDecimals each time it loses focus, and
    ''' cmdImport_Click parses it back with CnvtTextToDouble.
    ''' </summary>
    Private Sub txtPositionSize_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPositionSize.Leave
        With txtPositionSize
            Dim fVal As Double = CnvtTextToDouble(txtPositionSize.Text)
            .Text = Format$(fVal, g_sFormatCurrNoDecimals)
        End With
    End Sub

    ''' <summary>
    ''' The percentage is position over Maximum; for example 25 of 200 shows "12.50%".
    ''' Application.DoEvents lets a Cancel click be handled between items, which is how a cancel
    ''' reaches the running loops.
    ''' </summary>
    Private Sub UpdateProgressBar(ImportText As String, currentPosition As Integer)
        lblStatus.Text = ImportText & Format$((currentPosition / pbUpdater.Maximum) * 100, "0.00") & "%"
        ' Recentres the label because its width changes with the text.
        lblStatus.Left = Me.ClientSize.Width / 2 - lblStatus.Width / 2
        pbUpdater.Value = currentPosition
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each entry signal buys a fixed dollar amount at the item's price. Each exit signal sells
    ''' every open buy of that security in full. Pyramid and lighten signals fall through both
    ''' branches and are ignored here.
    ''' </summary>
    Private Sub ImportAsTrades(ListTrades As List(Of ScanImportItem), PositionSize As Double)

        ImportSettings = New ImporterSettings
        ImportSettings.ImportRunning = True
        SetProgressbarValues(ListTrades.Count)
        EnableDisbaleImportFields(False)

        ListEntrySignals = ScanImporterLogic.GetGALDEVIOSignals("tblGALDEVIOEntrySignals", dbRalsaVel)
        ListExitSignals = ScanImporterLogic.GetGALDEVIOSignals("tblGALDEVIOExitSignals", dbRalsaVel)

        ' IDs are assigned from here on in memory, before any row is inserted.
        BuyID = ScanImporterLogic.GetNextBuyID(dbRalsaVel)

        Me.Cursor = Cursors.WaitCursor
        picContainer.Cursor = Cursors.WaitCursor

        ListDataRecords = New List(Of DataRecordHolder)
        Dim counter As Integer
        For Each trade As ScanImportItem In ListTrades

            If ImportSettings.ImportCancelled = True Then Exit For

            counter += 1
            If ScanImporterLogic.IsEntrySignal(trade.Signal, ListEntrySignals) Then
                ' AutoCalcQuantity True sizes the buy from the PositionSize field. Fresh empty
                ' lists, zero capital and Nothing are passed because the cash check that uses them
                ' only runs in portfolio mode.
                RecordBuyTransaction(trade, True, 0, ListOpenBuys, New List(Of Pyramids), New List(Of Sells), _
                                     ListBuyTransactions, 0, Nothing)
            ElseIf ScanImporterLogic.IsExitSignal(trade.Signal, ListExitSignals) Then
                ' An exit for a security with no open buy is skipped. The item still counts toward
                ' counter, and the next progress update catches up.
                If ListOpenBuys.Count = 0 Then Continue For
                Dim ListCurrentBuys As List(Of Buys) = ListOpenBuys.FindAll(Function(b) b.AssetID = trade.SecurityId)
                If ListCurrentBuys.Count = 0 Then Continue For
                ' Called once per exit, with the first matching open buy and the full list of buys
                ' that will later be written, before any sell is recorded.
                ScanImporterLogic.SetAllSoldFlag(ListBuyTransactions, ListCurrentBuys.Item(0))
                ' Entries here never check for an existing position, so several open buys can
                ' share an asset. Each is sold at its own Quantity, and removal is safe because
                ' ListCurrentBuys is a separate list from FindAll.
                For Each Buy As Buys In ListCurrentBuys
                    RecordSellLightenTransaction(trade, Buy, Buy.Quantity, False)
                    ListOpenBuys.Remove(Buy)
                Next
            End If

            UpdateProgressBar("Importing GALDEVIO3 Trades - ", counter)

        Next

        ' Each write loop returns at once when the cancel flag is set. The adjustment insert has
        ' no such check, and this mode always records 100000 as the capital.
        AddBuyTransactionsToDatabase()
        AddSellTransactionsToDatabase()
        AddAdjustmentTransactionToDatabase(100000)

        ' Clearing WaitForUpdateToComplete releases tmrCancelImport, which has been waiting so
        ' that deletion starts only after this method has stopped writing.
        If ImportSettings.ImportCancelled = True Then
            ImportSettings.WaitForUpdateToComplete = False
            Exit Sub
        End If

        ' Cancel is disabled before the valuation step, so only the flag state from the loops
        ' decides the second check.
        cmdCancel.Enabled = False
        pbUpdater.Visible = False
        lblStatus.Visible = False

        CalculatePortfolioValue()

        If ImportSettings.ImportCancelled = True Then
            ImportSettings.WaitForUpdateToComplete = False
            Exit Sub
        End If

        EnableDisbaleImportFields(True)
        ' Restores the inputs and empties the transaction lists, so the next import starts with no
        ' carried-over positions.
        SetupReadyForNewImport()

        MessageBox.Show("GALDEVIO3 scan import complete", "Scan Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Simulates the scan as a portfolio. Item handling is as follows: an entry for a security not
    ''' held opens a buy sized by money management, and an entry for a held security becomes a
    ''' pyramid. A pyramid signal adds to a held position, a lighten signal sells part of it, and an
    ''' exit sells the whole current holding. Buys and pyramids are dropped when the brokerage check
    ''' returns text or the cash check fails.
    ''' </summary>
    Private Sub ImportAsPortfolio(ListTrades As List(Of ScanImportItem), InitialCapital As Double)

        Dim ListBuyParameters As New List(Of Parameters)
        Dim ListPyramidParameters As New List(Of Parameters)
        Dim ListATRVEAndSignals As List(Of ATRVEAndSignals) = GenericMethods.GetATRVEAndSignals(dbRalsaVel, _
                                                                               tPortSettings.RiskTableID)
        Dim listCoefficents As List(Of Coefficients) = GenericMethods.GetListCoefficients(dbRalsaVel, tPortSettings.RiskTableID)
        Dim tLongEntry As New MoneyManagement.LongEntry
        Dim tLongPyramids As New MoneyManagement.LongPyramid
        ' This local Integer is separate from the PositionSize field. It is passed to
        ' CanTakeNewEntry, CanTakePyramid or CanTakeLighten before a record call uses it as the
        ' quantity.
        Dim PositionSize As Integer
        Dim CurrentDate As DateTime
        ' Starts at the initial capital and changes only when an item's date differs from the
        ' previous item's.
        Dim PortfolioValue As Double = InitialCapital

        ListDataRecords = New List(Of DataRecordHolder)
        ImportSettings = New ImporterSettings
        ImportSettings.ImportRunning = True
        SetProgressbarValues(ListTrades.Count)
        EnableDisbaleImportFields(False)

        ListEntrySignals = ScanImporterLogic.GetGALDEVIOSignals("tblGALDEVIOEntrySignals", dbRalsaVel)
        ListExitSignals = ScanImporterLogic.GetGALDEVIOSignals("tblGALDEVIOExitSignals", dbRalsaVel)

        BuyID = ScanImporterLogic.GetNextBuyID(dbRalsaVel)

        Me.Cursor = Cursors.WaitCursor
        picContainer.Cursor = Cursors.WaitCursor

        ' Starting at the first item's date means the first item does not trigger a revaluation;
        ' the list is never empty here because cmdImport_Click rejects empty files.
        CurrentDate = If(ListTrades.Count > 0, ListTrades.Item(0).ActionDate, Nothing)

        Dim counter As Integer
        For Each trade As ScanImportItem In ListTrades

            If ImportSettings.ImportCancelled = True Then Exit For

            counter += 1
            ' The portfolio is revalued once per change of date, from the transactions recorded so
            ' far and the cached price data. For example, items dated d1, d1, d2 revalue only at
            ' the third item.
            If trade.ActionDate <> CurrentDate Then
                CurrentDate = trade.ActionDate

                PortfolioValue = ScanImporterLogic.GetPortfolioValue(InitialCapital, ListOpenBuys, _
                                            ListBuyTransactions, ListPyramidTransactions, _
                                           ListSellTransactions, CurrentDate, ListDataRecords)

            End If

            If ScanImporterLogic.IsEntrySignal(trade.Signal, ListEntrySignals) Then

                ' An existing open buy for this security turns the entry into a pyramid on that
                ' buy.
                Dim ListCurrentBuys As List(Of Buys) = ListOpenBuys.FindAll(Function(b) b.AssetID = trade.SecurityId)
                If ListCurrentBuys.Count = 0 Then
                    ListBuyParameters = GenericMethods.GetBuyParameters(tPortSettings, PortfolioValue, _
                                                                         trade.MarketRisk, trade.SectorRisk, _
                                                                         trade.ATRVE, trade.Signal, _
                                                                         trade.ActionPrice, listCoefficents, _
                                                                         ListATRVEAndSignals, trade.Liquidity)
                    If ScanImporterLogic.CanTakeNewEntry(tLongEntry, ListBuyParameters, PositionSize) Then

                        'can a buy quantity thats less than 1 be called?
                        If GenericMethods.DoPositionSizeBrokerageCheck(PositionSize, trade.ActionPrice, tPortSettings) = "" Then
                            ' AutoCalcQuantity False makes the money-managed PositionSize the
                            ' quantity. RecordBuyTransaction still runs its cash check before
                            ' keeping the buy.
                            RecordBuyTransaction(trade, False, PositionSize, ListOpenBuys, ListPyramidTransactions, _
                                          ListSellTransactions, ListBuyTransactions, InitialCapital, CurrentDate)
                        End If
                    End If
                Else
                    ' Pyramid sizing uses the quantity now held (the buy adjusted by its pyramids
                    ' and sells) and the pyramid percentage already taken against that BuyID.
                    ListPyramidParameters = GenericMethods.GetPyramidParameters(tPortSettings, PortfolioValue, _
                                            ScanImporterLogic.GetCurrentQuantity(ListCurrentBuys.Item(0), ListPyramidTransactions, _
                                              ListSellTransactions), ScanImporterLogic.GetPyramidPercenrage(ListPyramidTransactions, _
                                              ListCurrentBuys.Item(0).BuyID), trade.ActionPrice, trade.Liquidity)
                    If ScanImporterLogic.CanTakePyramid(tPortSettings, PositionSize, trade, ListPyramidTransactions, _
                            ListCurrentBuys.Item(0).BuyID, ListPyramidParameters, _
                            tLongPyramids) Then

                        'can a buy quantity thats less than 1 be called?
                        If GenericMethods.DoPositionSizeBrokerageCheck(PositionSize, trade.ActionPrice, tPortSettings) = "" Then
                            RecordPyramidTransaction(trade, ListCurrentBuys.Item(0), PositionSize, ListOpenBuys, _
                                                    ListPyramidTransactions, ListSellTransactions, ListBuyTransactions, _
                                                    InitialCapital, CurrentDate)
                        End If
                    End If

                End If

            ElseIf ScanImporterLogic.IsPyramidSignal(trade.Signal) Then
                'Can take pyramid
                Dim ListCurrentBuys As List(Of Buys) = ListOpenBuys.FindAll(Function(b) b.AssetID = trade.SecurityId)
                ' A pyramid signal for a security not held is ignored.
                If ListCurrentBuys.Count = 0 Then Continue For
                ListPyramidParameters = GenericMethods.GetPyramidParameters(tPortSettings, PortfolioValue, _
                                           ScanImporterLogic.GetCurrentQuantity(ListCurrentBuys.Item(0), ListPyramidTransactions, _
                                             ListSellTransactions), ScanImporterLogic.GetPyramidPercenrage(ListPyramidTransactions, _
                                             ListCurrentBuys.Item(0).BuyID), trade.ActionPrice, trade.Liquidity)
                If ScanImporterLogic.CanTakePyramid(tPortSettings, PositionSize, trade, ListPyramidTransactions, _
                        ListCurrentBuys.Item(0).BuyID, ListPyramidParameters, _
                        tLongPyramids) Then
                    'can a buy quantity thats less than 1 be called?
                    If GenericMethods.DoPositionSizeBrokerageCheck(PositionSize, trade.ActionPrice, tPortSettings) = "" Then
                        RecordPyramidTransaction(trade, ListCurrentBuys.Item(0), PositionSize, ListOpenBuys, _
                                                ListPyramidTransactions, ListSellTransactions, ListBuyTransactions, _
                                                 InitialCapital, CurrentDate)
                    End If
                End If

            ElseIf ScanImporterLogic.IsLightenSignal(trade.Signal) Then
                Dim ListCurrentBuys As List(Of Buys) = ListOpenBuys.FindAll(Function(b) b.AssetID = trade.SecurityId)
                If ListCurrentBuys.Count = 0 Then Continue For
                ' A lighten only records a partial sell, so the buy stays in ListOpenBuys for
                ' later pyramids, lightens or exits.
                If ScanImporterLogic.CanTakeLighten(tPortSettings, ListPyramidTransactions, _
                        ListSellTransactions, ListCurrentBuys.Item(0), PositionSize, trade.Signal) Then

                    RecordSellLightenTransaction(trade, ListCurrentBuys.Item(0), PositionSize, True)
                End If

            ElseIf ScanImporterLogic.IsExitSignal(trade.Signal, ListExitSignals) Then
                'Can take exit
                If ListOpenBuys.Count = 0 Then Continue For
                Dim ListCurrentBuys As List(Of Buys) = ListOpenBuys.FindAll(Function(b) b.AssetID = trade.SecurityId)
                If ListCurrentBuys.Count = 0 Then Continue For
                ' The exit sells the current quantity, including pyramids and net of earlier
                ' lightens. Trades mode sells only each buy's own Quantity.
                Dim CurrentQuantity As Integer = ScanImporterLogic.GetCurrentQuantity(ListCurrentBuys.Item(0), _
                                                        ListPyramidTransactions, ListSellTransactions)
                ScanImporterLogic.SetAllSoldFlag(ListBuyTransactions, ListCurrentBuys.Item(0))
                RecordSellLightenTransaction(trade, ListCurrentBuys.Item(0), CurrentQuantity, False)

                ' Only the first match is removed, which is enough here because this mode keeps at
                ' most one open buy per asset.
                ListOpenBuys.Remove(ListCurrentBuys.Item(0))

            End If

            UpdateProgressBar("Importing GALDEVIO3 Trades - ", counter)

        Next

        ' Pyramids and sells carry BuyIDs assigned in memory from GetNextBuyID, and buys are
        ' written first.
        AddBuyTransactionsToDatabase()
        AddPyramidsTransactionsToDatabase()
        AddSellTransactionsToDatabase()
        AddAdjustmentTransactionToDatabase(InitialCapital)

        If ImportSettings.ImportCancelled = True Then
            ImportSettings.WaitForUpdateToComplete = False
            Exit Sub
        End If

        cmdCancel.Enabled = False
        pbUpdater.Visible = False
        lblStatus.Visible = False

        CalculatePortfolioValue()

        If ImportSettings.ImportCancelled = True Then
            ImportSettings.WaitForUpdateToComplete = False
            Exit Sub
        End If

        EnableDisbaleImportFields(True)
        SetupReadyForNewImport()

        MessageBox.Show("GALDEVIO3 scan import complete", "Scan Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Builds a buy from the scan item. In portfolio mode it then runs the cash check, keeps the
    ''' buy only if its quantity is positive, and makes sure price data for the security is cached.
    ''' </summary>
    Private Sub RecordBuyTransaction(trade As ScanImportItem, AutoCalcQuantity As Boolean, _
                                     ByVal Quantity As Integer, ByVal ListOpenBuys As List(Of Buys), _
                      ByVal ListPyramidTransactions As List(Of Pyramids), _
                      ByVal ListSellTransactions As List(Of Sells), _
                      ByVal ListBuyTransactions As List(Of Buys), _
                      ByVal InitialCapital As Double, ByVal CurrentDate As DateTime)

        Dim NewBuy As New Buys
        With NewBuy
            .ATRVE = trade.ATRVE
            .AllSold = False
            .AssetID = Convert.ToInt32(trade.SecurityId)
            .TransactionDate = Convert.ToDateTime(trade.ActionDate)
            .BuyID = BuyID
            .Comments = ""
            .Database = trade.Database
            .ExchangeID = tPortSettings.MarketID
            .Interest = 0
            .LeverageFactor = 1
            .MarketHighRisk = trade.MarketRisk
            .SectorHighRisk = trade.SectorRisk
            .MSPercentage = 0
            ' The MVR chosen here also sets the brokerage of later pyramids and sells on this buy,
            ' which read it from the parent buy.
            .MVR = GetMVRForStock(trade.SecurityCode, trade.MarketRisk)
            .PortfolioLeverage = 1
            .SectorName = trade.Sector
            .ShareCode = trade.SecurityCode
            .ShareName = trade.SecurityName
            .SignalID = ScanImporterLogic.GetEntrySignalID(trade.Signal, ListEntrySignals)
            ' An ActionPrice of 0 falls back to the signal price; pyramids and sells use the same
            ' rule.
            .Price = If(trade.ActionPrice = 0, trade.SignalPrice, trade.ActionPrice)
            ' Quantity rounds down to whole shares; for example 10000 / 3.30 = 3030.3 gives 3030.
            ' If both prices are 0 the division gives infinity and Convert.ToInt32 throws an
            ' OverflowException.
            .Quantity = If(AutoCalcQuantity, Convert.ToInt32(Math.Truncate(PositionSize / .Price)), Quantity)
            .Brokerage = GenericMethods.GetTradeBrokerage(.Price * .Quantity, tPortSettings, .MVR)
        End With

        ' When the cash check fails, the method returns before the buy is kept and before price
        ' data is cached, and BuyID is not advanced.
        If cboImportType.Text = "Portfolio" Then
            If ScanImporterLogic.IsCashAvailableToTakeTrade(NewBuy, ListOpenBuys, ListPyramidTransactions, _
                          ListSellTransactions, ListBuyTransactions, InitialCapital, _
                          ListDataRecords, CurrentDate) = False Then
                Exit Sub
            End If
        End If

        ' A zero quantity, such as a price above the position size, drops the buy without using up
        ' a BuyID. Price data is still cached below.
        If NewBuy.Quantity > 0 Then
            ListOpenBuys.Add(NewBuy)
            ListBuyTransactions.Add(NewBuy)
            BuyID += 1
        End If

        ' Price data is fetched only the first time a security is bought and then reused for every
        ' later valuation.
        Dim foundItems As List(Of DataRecordHolder) = ListDataRecords.FindAll( _
                                    Function(dr As DataRecordHolder) dr.SecurityID = trade.SecurityId)
        If foundItems.Count = 0 Then
            Dim ListDataRecrods As List(Of pdu.dataapi.RecOHLC) = ngDB.GetData(Convert.ToInt32(trade.SecurityId), trade.Database)
            Dim DataRec As New DataRecordHolder
            DataRec.SecurityID = trade.SecurityId
            DataRec.ListDataRecrods = ListDataRecrods
            ListDataRecords.Add(DataRec)
        End If

    End Sub

    ''' <summary>
    ''' Builds a pyramid linked to its parent buy by BuyID and costed with the parent's MVR. The
    ''' cash check reuses the buy-based function by wrapping the pyramid's price, quantity,
    ''' brokerage and MVR in a temporary Buys.
    ''' </summary>
    Private Sub RecordPyramidTransaction(trade As ScanImportItem, BuyDetails As Buys, Quantity As Integer, _
                                         ByVal ListOpenBuys As List(Of Buys), _
                                         ByVal ListPyramidTransactions As List(Of Pyramids), _
                                         ByVal ListSellTransactions As List(Of Sells), _
                                         ByVal ListBuyTransactions As List(Of Buys), _
                                         ByVal InitialCapital As Double, ByVal CurrentDate As DateTime)
        Dim NewPyramid As New Pyramids
        With NewPyramid
            .BuyID = BuyDetails.BuyID
            .Comments = ""
            .Price = If(trade.ActionPrice = 0, trade.SignalPrice, trade.ActionPrice)
            ' The pyramid signal ID is looked up in the entry signal list, since pyramids can come
            ' from entry signals.
            .PyramidSignalID = ScanImporterLogic.GetPyramidSignalID(trade.Signal, ListEntrySignals)
            .Quantity = Quantity
            .TransactionDate = Convert.ToDateTime(trade.ActionDate)
            .Brokerage = GenericMethods.GetTradeBrokerage(.Price * .Quantity, tPortSettings, BuyDetails.MVR)
        End With
        If cboImportType.Text = "Portfolio" Then
            If ScanImporterLogic.IsCashAvailableToTakeTrade(New Buys With {.Price = NewPyramid.Price, .Quantity = NewPyramid.Quantity, _
                          .Brokerage = NewPyramid.Brokerage, .MVR = BuyDetails.MVR}, ListOpenBuys, ListPyramidTransactions, _
                          ListSellTransactions, ListBuyTransactions, InitialCapital, _
                          ListDataRecords, CurrentDate) = False Then
                Exit Sub
            End If
        End If

        ' Unlike buys, a pyramid is added whatever its quantity.
        ListPyramidTransactions.Add(NewPyramid)

    End Sub

    ''' <summary>
    ''' Records both full exits and partial lightens; IsLighten tells them apart when saved. There
    ''' is no cash check here, and brokerage comes from GetSellBrokerage.
    ''' </summary>
    Private Sub RecordSellLightenTransaction(trade As ScanImportItem, BuyDetails As Buys, _
                                ByVal SellQuantity As Integer, ByVal IsLighten As Boolean)

        Dim Sell As New Sells
        With Sell
            .BuyID = BuyDetails.BuyID
            .Comments = ""
            ' For a lighten, the signal text is also looked up in the exit signal list.
            .ExitSignalID = ScanImporterLogic.GetExitSignalID(trade.Signal, ListExitSignals)
            .IsLighten = IsLighten
            .Price = If(trade.ActionPrice = 0, trade.SignalPrice, trade.ActionPrice)
            .Quantity = SellQuantity
            .Brokerage = GetSellBrokerage(.Price * .Quantity, BuyDetails.MVR)
            .TransactionDate = Convert.ToDateTime(trade.ActionDate)
        End With
        ListSellTransactions.Add(Sell)

    End Sub

    ''' <summary>
    ''' Inserts one row per buy for the current PortfolioID. Dates are stored as OLE Automation
    ''' doubles, TradeRiskID is fixed at 100, and StockRisk and DollarRisk are written as 0.
    ''' </summary>
    Private Sub AddBuyTransactionsToDatabase()

        Dim newSQLStr As String
        Dim counter As Integer = 0

        ' Each save phase resets the bar to its own count. The counter is passed before it is
        ' incremented, so the bar shows 0 to Count-1.
        SetProgressbarValues(ListBuyTransactions.Count)

        For Each Buy As Buys In ListBuyTransactions

            ' A cancel stops the loop between rows, leaving the rows already written for the
            ' cancel timer's DeletePortfolioData call.
            If ImportSettings.ImportCancelled = True Then Exit Sub

            ' Apostrophes are removed from the share name but doubled in the share code and sector
            ' name, so those two keep their quotes inside the SQL literals.
            Dim ShareName As String = Buy.ShareName.Replace("'", "")
            newSQLStr = "INSERT INTO tblBuys " & _
                "(PortfolioID, AllSold, TransactionDate, ShareCode, ShareName, GALDEVIOEntryID, " & _
                "ATRVE, ShareCapCategory, SectorRiskHigh, MarketRiskHigh, TradeRiskID, " & _
                "Quantity, Price, Brokerage, Comments, Interest, MSPer, PortLev, " & _
                "LevFactor, MarketCap, MVR, ExchangeID, AssetID, DB, SectorName, StockRisk, DollarRisk) " & _
                "VALUES(" & tPortSettings.PortfolioID & "," & Buy.AllSold & "," & CDbl(Buy.TransactionDate.ToOADate) & _
                ",'" & Replace(Buy.ShareCode, "'", "''") & "'," & "'" & ShareName & "'" & "," & _
                Buy.SignalID & "," & Buy.ATRVE & "," & Buy.ShareCapCategory & "," & _
                Buy.SectorHighRisk & "," & Buy.MarketHighRisk & "," & 100 & "," & Buy.Quantity & "," & _
                Buy.Price & "," & Buy.Brokerage & ",'" & Buy.Comments & "'," & _
                Buy.Interest & "," & Buy.MSPercentage & "," & Buy.PortfolioLeverage & "," & _
                Buy.LeverageFactor & "," & Buy.MarketCap & "," & Buy.MVR & "," & Buy.ExchangeID & "," & _
                Buy.AssetID & "," & Buy.Database & ",'" & Replace(Buy.SectorName, "'", "''") & "', 0, 0)"

            dbRalsaVel.Execute(newSQLStr)

            UpdateProgressBar("Saving Buy Transactions - ", counter)
            counter += 1

        Next

    End Sub
    ''' <summary>
    ''' Inserts one row per pyramid, with the same date conversion, cancel check and progress
    ''' counting as the buy insert.
    ''' </summary>
    Private Sub AddPyramidsTransactionsToDatabase()

        Dim counter As Integer = 0
        Dim newSQLStr As String
        SetProgressbarValues(ListPyramidTransactions.Count)
        For Each Pyramids As Pyramids In ListPyramidTransactions

            If ImportSettings.ImportCancelled = True Then Exit Sub

            newSQLStr = "INSERT INTO tblPyramids " & _
                               "(PortfolioID, BuyID, TransactionDate, Quantity, Price, Brokerage, Comments, PyramidSignalID) " & _
                               "VALUES(" & tPortSettings.PortfolioID & "," & Pyramids.BuyID & "," & CDbl(Pyramids.TransactionDate.ToOADate) & "," & _
                               Pyramids.Quantity & "," & Pyramids.Price & "," & Pyramids.Brokerage & ",'" & Pyramids.Comments & "'," & Pyramids.PyramidSignalID & ")"
            dbRalsaVel.Execute(newSQLStr)

            UpdateProgressBar("Saving Pyramid Transactions - ", counter)
            counter += 1

        Next

    End Sub

    ''' <summary>
    ''' Inserts one row per sell, full exits and lightens alike, with the IsLighten flag, the exit
    ''' signal ID and the same cancel and progress handling.
    ''' </summary>
    Private Sub AddSellTransactionsToDatabase()

        Dim counter As Integer = 0
        Dim newSQLStr As String
        SetProgressbarValues(ListSellTransactions.Count)
        For Each Sells As Sells In ListSellTransactions

            If ImportSettings.ImportCancelled = True Then Exit Sub

            newSQLStr = "INSERT INTO tblSells " & _
                                "(PortfolioID, BuyID, TransactionDate, GALDEVIOExitID, Quantity, Price, Brokerage, Comments, IsLighten) " & _
                                "VALUES(" & tPortSettings.PortfolioID & "," & Sells.BuyID & "," & CDbl(Sells.TransactionDate.ToOADate) & _
                                "," & Sells.ExitSignalID & "," & Sells.Quantity & "," & Sells.Price & "," & Sells.Brokerage & ",'" & _
                                Sells.Comments & "'," & Sells.IsLighten & ")"
            dbRalsaVel.Execute(newSQLStr)

            UpdateProgressBar("Saving Sell Transactions - ", counter)
            counter += 1

        Next

    End Sub
    ''' <summary>
    ''' Adds one capital adjustment row with TypeID 10, dated 14 days before the first recorded buy.
    ''' For example, a first buy on day 20 gives day 6, and with no buys the date is today. "First"
    ''' means first in file order.
    ''' </summary>
    Private Sub AddAdjustmentTransactionToDatabase(ByVal InitialCaptial As Double)

        Dim BuyDate As Date = If(ListBuyTransactions.Count = 0, Date.Today, ListBuyTransactions.Item(0).TransactionDate.AddDays(-14))
        Dim rs As DAO.Recordset = dbRalsaVel.OpenRecordset("tblAdjustments")
        With rs
            .AddNew()
            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
            .Fields("TypeID").Value = 10
            .Fields("Date").Value = BuyDate
            .Fields("Amount").Value = InitialCaptial
            ' Share Code and Comments get a single space rather than an empty string.
            .Fields("Share Code").Value = " "
            .Fields("Comments").Value = " "
            .Fields("Imputation").Value = 0
            .Fields("taxwithheld").Value = 0
            .Update()
        End With

    End Sub


    ''' <summary>
    ''' Resets the bar to 0 before setting Maximum so that each phase starts empty.
    ''' </summary>
    Private Sub SetProgressbarValues(ByVal MaxValue As Integer)
        pbUpdater.Value = 0
        pbUpdater.Maximum = MaxValue
        pbUpdater.Visible = True
        lblStatus.Visible = True
    End Sub

    ''' <summary>
    ''' Cancel is left out so it stays usable during an import, and the import type combo is not
    ''' touched.
    ''' </summary>
    Public Sub EnableDisbaleImportFields(ByVal isEnabled As Boolean)
        pbBrowse.Enabled = isEnabled
        cmdNew.Enabled = isEnabled
        cmdImport.Enabled = isEnabled
        txtPositionSize.Enabled = isEnabled
    End Sub

    ''' <summary>
    ''' Covers three cases. With nothing imported and no portfolio created, it just closes. With a
    ''' portfolio created but no import running, it deletes that portfolio, restores the previous
    ''' one and closes. While an import runs, it confirms first, then defers cleanup to
    ''' tmrCancelImport.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        If ImportSettings.ImportRunning = False And PortfolioCreated = False Then
            Me.Close()
            Exit Sub
        End If

        ' After a completed import, SetupReadyForNewImport has set PortfolioCreated to False, so a
        ' later cancel closes the form and keeps the imported data.
        If ImportSettings.ImportRunning = False And PortfolioCreated = True Then
            DeletePortfolioData(tPortSettings.PortfolioID)
            If Trim$(PreviousPortfolioName) <> "" Then SetNewPortfolioDetails(PreviousPortfolioID, PreviousPortfolioName)
            Me.Close()
        Else
            Me.Cursor = Cursors.Default
            If ImportSettings.ImportRunning = True Then
                If MsgBox("All data currently imported will be deleted." & vbLf & vbLf & _
                          "Do you wish to cancel the import?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Me.Cursor = Cursors.WaitCursor
                    Exit Sub
                End If
            End If
            cmdCancel.Enabled = False
            ImportSettings.ImportCancelled = True
            ' This makes the timer wait until the import method clears the flag after its loops
            ' stop, so deletion does not overlap with inserts.
            ImportSettings.WaitForUpdateToComplete = True
            tmrCancelImport.Enabled = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Returns the form to its starting state after a finished import: inputs enabled, create mode
    ''' restored and all in-memory transaction lists emptied. ListDataRecords is rebuilt at the
    ''' start of the next import instead.
    ''' </summary>
    Private Sub SetupReadyForNewImport()

        cmdCancel.Enabled = True
        pbBrowse.Enabled = True
        txtImportFile.Text = ""
        cmdNew.Enabled = True
        cmdNew.Text = "&Create"
        txtPortfolioName.Text = ""
        cmdImport.Enabled = True
        PortfolioCreated = False
        ImportSettings.ImportRunning = False
        ImportSettings.ImportComplete = True
        cmdCancel.Enabled = True
        ListOpenBuys.Clear()
        ListBuyTransactions.Clear()
        ListPyramidTransactions.Clear()
        ListSellTransactions.Clear()
        picContainer.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Polls until the import method clears WaitForUpdateToComplete, then runs once. The timer is
    ''' turned off first so the deletion is not repeated on later ticks.
    ''' </summary>
    Private Sub tmrCancelImport_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCancelImport.Tick

        If ImportSettings.WaitForUpdateToComplete = True Then Exit Sub
        tmrCancelImport.Enabled = False
        DeletePortfolioData(tPortSettings.PortfolioID)
        If Trim$(PreviousPortfolioName) <> "" Then SetNewPortfolioDetails(PreviousPortfolioID, PreviousPortfolioName)
        Me.Cursor = Cursors.Default
        Me.Close()

    End Sub

    Private Sub frmScanImporter_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose(True)

    End Sub

    Private Sub cboImportType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboImportType.SelectedIndexChanged
        If cboImportType.Text = "Portfolio" Then
            lbImportAsValue.Text = "Initial Capital:"
        Else
            lbImportAsValue.Text = "Position Size:"
        End If
    End Sub

    ''' <summary>
    ''' Choosing index 0 raises SelectedIndexChanged, which sets the value label to match the first
    ''' import type.
    ''' </summary>
    Private Sub frmScanImporter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cboImportType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns 100 when the exchange and the portfolio are both leveraged, ForceMVR100 is set and
    ''' the market risk flag is high. In the other leveraged cases it looks up the stock's own MVR,
    ''' and without leverage it returns the portfolio's DefaultMVR.
    ''' </summary>
    Private Function GetMVRForStock(ByVal StockCode As String, ByVal MarketRiskHigh As Boolean) As Double

        Dim MVR As Double = 100

        If ExchangeEnabledForLeverage(tPortSettings.MarketID) = True And tPortSettings.Leveraged = True Then
            If tPortSettings.ForceMVR100 = True And MarketRiskHigh = True Then
                MVR = 100
            Else
                MVR = GetStockMVR(StockCode)
            End If
        Else
            MVR = tPortSettings.DefaultMVR
        End If

        Return MVR

    End Function

    ''' <summary>
    ''' An MVR of exactly 100 uses BrokPer and MinBrokerage; any other value uses the CFD rate and
    ''' minimum. The fee is rounded to cents before the minimum applies; for example 5000 at 0.1%
    ''' gives 5.00, which a 19.95 minimum raises to 19.95.
    ''' </summary>
    Private Function GetSellBrokerage(ByVal TradeValue As Double, ByVal MVR As Double) As Double

        Dim Brokerage As Double
        If MVR = 100 Then
            Brokerage = TradeValue * (tPortSettings.BrokPer / 100)
            Brokerage = System.Math.Round(Brokerage, 2)
            If Brokerage < tPortSettings.MinBrokerage Then
                Brokerage = tPortSettings.MinBrokerage
            End If
        Else
            Brokerage = TradeValue * (tPortSettings.BrokPerCFD / 100)
            Brokerage = System.Math.Round(Brokerage, 2)
            If Brokerage < tPortSettings.MinBrokerageCFD Then
                Brokerage = tPortSettings.MinBrokerageCFD
            End If
        End If
        Return Brokerage
    End Function

End Class
