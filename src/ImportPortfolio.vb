' Imports a portfolio from an XML export into the local DAO database as a new portfolio. The user
' picks a file, which is deserialized into one PortfolioExport object and checked for version and
' file type. Its settings row is written first so that the new portfolio ID can be stamped on
' every transaction row. Buys and hedge buys record in the shared ListBuyIDs list which new
' AutoNumber ID each exported buy ID became, and pyramids, sells, prospects and hedge sells find
' their parent buy through GetBuyID. ImportHedgeBuyTransactions clears that list before refilling
' it, so the import steps must run in the order ImportPortfolioFromXML calls them. A same-named
' portfolio is removed first, and only after the user agrees.
Option Explicit On
Imports System.IO
Imports System.Xml.Serialization
Imports System.Xml
Public Class ImportPortfolio

    ''' <summary>
    ''' Maps each exported buy ID to the ID its copy received in this database.
    ''' ImportBuyTransactions fills it, ImportHedgeBuyTransactions empties and refills it, and
    ''' GetBuyID reads it. It belongs to the instance, so entries survive between calls on the same
    ''' object until that clear.
    ''' </summary>
    Dim ListBuyIDs As List(Of BuyIDs) = New List(Of BuyIDs)

    ''' <summary>
    ''' One pair per imported buy or hedge buy: the ID it had in the export file and the AutoNumber
    ''' ID its new row received.
    ''' </summary>
    Private Class BuyIDs
        Public NewBuyID As Integer
        Public OldBuyID As Integer
    End Class

    ''' <summary>
    ''' Compared as an exact string with the file's Version value, so a file carrying any other
    ''' text, such as "1.1", is rejected as incompatible.
    ''' </summary>
    Const XMLExpotVersion As String = "1.0" ' This will be updated as required to try and the portfolio export files incompatible!

    ''' <summary>
    ''' Shows the given dialog on the exports folder. Only when the user confirms does it pass the
    ''' chosen path back through the ByRef FileName and return True. On cancel FileName keeps its
    ''' old value and False is returned.
    ''' </summary>
    Public Function GetImportFile(ByRef FileName As String, ByVal CD1 As FileDialog) As Boolean

        With CD1

            ' Create the Exports folder if not already created!
            If Directory.Exists(g_ALTALIXMyDocsFolder & "RalsaVel\Exports\") = False Then
                ' Creating the folder first means InitialDirectory points at a path that exists
                ' even on a first run.
                Directory.CreateDirectory(g_ALTALIXMyDocsFolder & "RalsaVel\Exports\")
            End If

            ' Set Export folder location as predefined RalsaVel/Exports folder in users My Docs
            .InitialDirectory = g_ALTALIXMyDocsFolder & "RalsaVel\Exports\"

            .Title = "Select a Portfolio to Import"
            ' Clearing the name stops a path picked on an earlier call from being shown again when
            ' the same dialog object is reused.
            .FileName = ""
            ' Only .xml files are listed; what the file holds is still checked later against the
            ' version and file type.
            .Filter = "RalsaVel Import Portfolio File (*.xml)|*.xml"

            If .ShowDialog = DialogResult.OK Then
                FileName = .FileName
                Return True
            Else
                Return False
            End If
        End With

    End Function


    ''' <summary>
    ''' Drives the whole import. It returns False without writing anything when the file cannot be
    ''' read, has the wrong type or version, or the user declines to overwrite a same-named
    ''' portfolio. Otherwise it writes the portfolio and all its rows, makes it the current
    ''' portfolio and returns True. Errors raised by the import steps after the settings row is
    ''' saved are not caught here.
    ''' </summary>
    Function ImportPortfolioFromXML(ByVal FileName As String) As Boolean

        Dim tmpPortfoloExport As New EntityLayerTM.PortfolioExport

        Try
            ' Deserialize XML file
            Dim objXMLSerialiser As New XmlSerializer(GetType(EntityLayerTM.PortfolioExport))
            ' The Using block disposes the reader even when Deserialize throws. Any failure, from
            ' a missing file to malformed XML, lands in the Catch, which warns the user.
            Using objTextReader As TextReader = New StreamReader(FileName)
            tmpPortfoloExport = CType(objXMLSerialiser.Deserialize(objTextReader), EntityLayerTM.PortfolioExport)
            objTextReader.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show("There was an error reading the selected portfolio file. Please try again or select another portfolio file.", "Portfolio Profile", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Returning here leaves the database untouched, because nothing is written before
            ' deserialization succeeds.
            Return False
        End Try

        ' If file is invalid type or incorrect version then inform the user and return!
        If tmpPortfoloExport.Version <> XMLExpotVersion Or tmpPortfoloExport.FileType <> EntityLayerTM.Enumerators.XMLType.ImportPortfolio Then
            ' Reached when the version string differs from XMLExpotVersion or the file type is not
            ' ImportPortfolio. VB's Or evaluates both comparisons, and nothing has been written to
            ' the database at this point.
            MessageBox.Show("The selected portfolio file is not compatible with the current version of GALDEVIO TradeMaster." + vbLf + vbLf + "Please select another portfolio file.", "Incompatible File", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        ' Import Portfolio Settings and return ID of imported portfolio
        Dim NewPortfolioID As Integer = ImportPortfolioSettings(tmpPortfoloExport.ListPortfolioSettings)

        ' The user chose not to overwrite the existing portfolio
        If NewPortfolioID = 0 Then Return False

        ' Order matters. Buys must come before pyramids, sells and prospects so that their old buy
        ' IDs can be mapped. Hedge buys must come after those three, because they clear the
        ' mapping list, and before hedge sells, which depend on the hedge pairs. Adjustments and
        ' the risk table use no mapping.
        ImportAdjustmentTransactions(NewPortfolioID, tmpPortfoloExport.ListAdjustments)
        ImportBuyTransactions(NewPortfolioID, tmpPortfoloExport.ListBuys)
        ImportPyramidTransactions(NewPortfolioID, tmpPortfoloExport.ListPyramids)
        ImportSellTransactions(NewPortfolioID, tmpPortfoloExport.ListSells)
        ImportProspectTransactions(NewPortfolioID, tmpPortfoloExport.ListProspects)
        ' Unlike the other steps, this one first deletes the existing risk rows for the ID, and it
        ' does nothing at all if the file carries no risk rows.
        ImportRiskTable(NewPortfolioID, tmpPortfoloExport.ListRiskTables)
        ImportHedgeBuyTransactions(NewPortfolioID, tmpPortfoloExport.ListHedgeBuys)
        ImportHedgeSellTransactions(NewPortfolioID, tmpPortfoloExport.ListHedgeSells)

        ' Load new portfolio
        modUtil.SetNewPortfolioDetails(NewPortfolioID, tmpPortfoloExport.ListPortfolioSettings.PortfolioName)

        ' display a message saying new portfolio has been created
        MessageBox.Show("A new Portfolio has been created from the file: " + vbNewLine + "'" + FileName + "'", "Portfolio Imported", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Reached only after every import step has run and SetNewPortfolioDetails has loaded the
        ' new portfolio as current.
        Return True

    End Function

    ' This Function imports portfolio settings and returns the portfolio ID of imported portfolio
    Private Function ImportPortfolioSettings(ByVal PortSettings As EntityLayerTM.PortfolioSettings) As Integer

        ' Returns the new portfolio ID, or 0 when the user declines. The early Exit Function
        ' leaves the Integer return value at its default of 0, which the caller treats as a
        ' cancel.
        Dim strSQL As String

        ' check if a portfolio with this same name already exists
        strSQL = "SELECT * FROM tblPortfolios WHERE Name = '" & Replace(PortSettings.PortfolioName, "'", "''") & "'"

        Dim SPADB As DAO.Database
        Dim SPARS As DAO.Recordset
        SPADB = modUtil.dbRalsaVel

        ' The query above doubles single quotes so the name stays a valid SQL literal; for
        ' example, Bob's Fund is sent as 'Bob''s Fund'. EOF being False means at least one
        ' portfolio already uses this name.
        SPARS = SPADB.OpenRecordset(strSQL)

        If SPARS.EOF = False Then

            ' ask if user if they wan to overwrite existing portfolio, if no then return!
            If MsgBox("The Portfolio name '" & PortSettings.PortfolioName & "' already exists." & vbNewLine & vbNewLine & "Do you wish to overwrite this portfolio with the portfolio being imported?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then SPARS.Close() : Exit Function

            ' Runs only after a Yes answer. On No, the recordset is closed and the function leaves
            ' before this point.
            RemoveOldExistPortfolio(PortSettings.PortfolioName)

        End If


        ' Closed here on both paths before the variable is reused for the table recordset below,
        ' which ImportPortfolioSettingValues closes in turn.
        SPARS.Close()

        ' open recordset
        SPARS = SPADB.OpenRecordset("tblPortfolios")

        ' Save the Portfolio profile from the form to the tblPortfolios
        Return ImportPortfolioSettingValues(SPARS, True, PortSettings)

    End Function

    ''' <summary>
    ''' Sets the recordset values and saves the changes to the Portfolio Settings db table
    ''' </summary>
    ''' <param name="rs"></param>
    ''' <param name="NewPortfolio"></param>
    ''' <remarks></remarks>
    Function ImportPortfolioSettingValues(ByVal rs As DAO.Recordset, ByVal NewPortfolio As Boolean, ByVal ListPortfolioSettings As EntityLayerTM.PortfolioSettings) As Integer

        ' Returns the new record's ID only when NewPortfolio is True; with False the current
        ' record is edited in place and the return value stays 0. Either way the record is saved
        ' and the recordset closed here, so the caller must not use it afterwards.
        With rs

            If NewPortfolio = False Then
                .Edit()
            Else
                .AddNew()
                ' The AutoNumber ID can be read right after AddNew, before Update, so it is
                ' returned and copied into the global settings without reopening the row.
                ImportPortfolioSettingValues = .Fields("ID").value
                .Fields("Name").value = ListPortfolioSettings.PortfolioName
                ' store global variables specifying the current portfolio (name and ID)'
                tPortSettings.PortfolioName = ListPortfolioSettings.PortfolioName
                ' The global current-portfolio name and ID are pointed at the new row here, before
                ' the rest of the row is saved.
                tPortSettings.PortfolioID = .Fields("ID").value
            End If

            ' Each exported setting is copied to one column, but column names do not always match
            ' property names (LowCar goes to PercLOW, DefaultMVR to Leverage), so check both sides
            ' when adding a setting.
            .Fields("AutoCreateSeries").Value = ListPortfolioSettings.AutoCreateSeries
            .Fields("MMSeriesName").Value = ListPortfolioSettings.SeriesName
            .Fields("PosNosLOW").Value = ListPortfolioSettings.LowPos
            .Fields("PosNosMED").Value = ListPortfolioSettings.MedPos
            .Fields("PosNoshigh").Value = ListPortfolioSettings.HighPos
            .Fields("PercLOW").Value = ListPortfolioSettings.LowCar
            .Fields("Percmed").Value = ListPortfolioSettings.MedCar
            .Fields("Perchigh").Value = ListPortfolioSettings.HighCar
            .Fields("MarketAndSectorRisk").Value = ListPortfolioSettings.MarketSectorRisk
            .Fields("MarketRisk").Value = ListPortfolioSettings.MarketRisk
            .Fields("SectorRisk").Value = ListPortfolioSettings.SectorRisk
            .Fields("Skip_High_MR_Trades").Value = ListPortfolioSettings.Skip_Trades_High_MR
            .Fields("Skip_High_SR_Trades").Value = ListPortfolioSettings.Skip_Trades_High_SR
            .Fields("Skip_High_MRSR_Trades").Value = ListPortfolioSettings.Skip_Trades_High_MRSR
            .Fields("LiquidityMultiple").Value = ListPortfolioSettings.LiquidityMultiple
            .Fields("RiskTableID").Value = ListPortfolioSettings.RiskTableID
            .Fields("maxpossize").Value = ListPortfolioSettings.MaxPosSize
            .Fields("LowCat").Value = ListPortfolioSettings.LowCategory
            .Fields("HighCat").Value = ListPortfolioSettings.HighCategory
            .Fields("NoTradeLimit").Value = ListPortfolioSettings.NoTradeLimit
            .Fields("ATRVE").Value = ListPortfolioSettings.ATRVE
            .Fields("ATRVE_LOW").Value = ListPortfolioSettings.ATRVE_LOW
            .Fields("ATRVE_HIGH").Value = ListPortfolioSettings.ATRVE_HIGH
            .Fields("PCT_RISK").Value = ListPortfolioSettings.Pct_Risk
            .Fields("BROKERAGE").Value = ListPortfolioSettings.MinBrokerage
            .Fields("BrokeragePer").Value = ListPortfolioSettings.BrokPer
            .Fields("BrokeragePerAmount").Value = ListPortfolioSettings.BrokPerThreshold
            .Fields("CFDBrokerage").Value = ListPortfolioSettings.MinBrokerageCFD
            .Fields("CFDBrokeragePer").Value = ListPortfolioSettings.BrokPerCFD
            .Fields("CFDBrokeragePerAmount").Value = ListPortfolioSettings.BrokPerThresholdCFD
            .Fields("HedgeBrokerage").Value = ListPortfolioSettings.HedgeBrokerage
            .Fields("WarnLimit").Value = ListPortfolioSettings.BrokLimitPer
            .Fields("warnbrokerage").Value = ListPortfolioSettings.BrokCheck
            .Fields("isleverage").Value = ListPortfolioSettings.Leveraged
            .Fields("Leverage").Value = ListPortfolioSettings.DefaultMVR
            .Fields("LevLow").Value = ListPortfolioSettings.LevLow
            .Fields("LevMed").Value = ListPortfolioSettings.LevMed
            .Fields("LevHigh").Value = ListPortfolioSettings.LevHigh
            .Fields("PortfolioLev").Value = ListPortfolioSettings.PortfolioLev
            .Fields("RiskDistLow").Value = ListPortfolioSettings.RiskDistLow
            .Fields("RiskDistmed").Value = ListPortfolioSettings.RiskDistMed
            .Fields("RiskDistHigh").Value = ListPortfolioSettings.RiskDistHigh
            .Fields("RiskPerLow").Value = ListPortfolioSettings.RiskPerLow
            .Fields("RiskPerMed").Value = ListPortfolioSettings.RiskPerMed
            .Fields("RiskPerHigh").Value = ListPortfolioSettings.RiskPerHigh
            .Fields("AvgMVRLow").Value = ListPortfolioSettings.AvgMVRLow
            .Fields("AvgMVRMed").Value = ListPortfolioSettings.AvgMVRMed
            .Fields("AvgMVRHigh").Value = ListPortfolioSettings.AvgMVRHigh
            .Fields("MVRFile").Value = ListPortfolioSettings.MVRFile
            .Fields("MarketID").Value = ListPortfolioSettings.MarketID
            .Fields("DBPyramidsOnly").Value = ListPortfolioSettings.DBPyrOnly
            .Fields("MaxPyramids").Value = ListPortfolioSettings.MaxPyramids
            .Fields("MaxLightens").Value = ListPortfolioSettings.MaxLightens
            .Fields("interestcharged").Value = ListPortfolioSettings.InterestCharged
            .Fields("Interesttype").Value = ListPortfolioSettings.InterestType
            .Fields("interestrate").Value = ListPortfolioSettings.InterestRate
            .Fields("ForceLev1").Value = ListPortfolioSettings.ForceLev1
            .Fields("ForceMVR100").Value = ListPortfolioSettings.ForceMVR100
            .Fields("MRHLtnNow").Value = ListPortfolioSettings.MRHLtnNow
            .Fields("MRLPyrnow").Value = ListPortfolioSettings.MRLPyrNow
            .Fields("UPARThreshold").Value = ListPortfolioSettings.UPARThreshold
            .Fields("InterestOnAllMVR").Value = ListPortfolioSettings.InterestOnAllMVR
            .Fields("Theme").Value = ListPortfolioSettings.Theme
            ' Stores the enum as a fixed code: General is 0, MoneyManagement is 1 and Turbo is 2.
            ' Any other value matches no case and leaves the column at whatever the new or edited
            ' record already held.
            Select Case ListPortfolioSettings.MoneyManagementRules
                Case EntityLayerTM.Enumerators.MoneyManagementRules.General
                    .Fields("MoneyManagementRule").Value = 0
                Case EntityLayerTM.Enumerators.MoneyManagementRules.MoneyManagement
                    .Fields("MoneyManagementRule").Value = 1
                Case EntityLayerTM.Enumerators.MoneyManagementRules.Turbo
                    .Fields("MoneyManagementRule").Value = 2
            End Select
            .Fields("MaxOpenPositions").Value = ListPortfolioSettings.MaxOpenPositions

            ' Save ammended record
            .Update(1)
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Adds one tblAdjustments row per exported adjustment, stamped with the new portfolio ID.
    ''' Adjustments reference no buy, so no ID mapping is needed. An empty list opens and closes the
    ''' table without adding rows.
    ''' </summary>
    Private Sub ImportAdjustmentTransactions(ByVal PortfolioID As Integer, ByVal ListAdjustments As List(Of EntityLayerTM.Adjustments))

        ' Open tblAdjustments table recordset
        Dim SPARS As DAO.Recordset = modUtil.dbRalsaVel.OpenRecordset("tblAdjustments")
        For Each row As EntityLayerTM.Adjustments In ListAdjustments
            ' Add a new record to the table
            SPARS.AddNew()

            SPARS.Fields("PortfolioID").Value = PortfolioID
            SPARS.Fields("TypeID").Value = row.TransactionTypeID
            SPARS.Fields("Date").Value = row.TransactionDate
            SPARS.Fields("Amount").Value = row.Amount
            SPARS.Fields("Imputation").Value = row.Imputation
            SPARS.Fields("Share Code").Value = row.ShareCode
            SPARS.Fields("Comments").Value = row.Comments
            SPARS.Fields("taxwithheld").Value = row.TaxWithheld

            ' Save changes to the table 
            SPARS.Update(1)
        Next

        ' close recordset
        SPARS.Close()
    End Sub

    ''' <summary>
    ''' Adds one tblBuys row per exported buy and records its old-to-new ID pair in ListBuyIDs for
    ''' later lookups. The list is not cleared here, so any pairs already in it stay, and GetBuyID
    ''' returns the earliest match for a repeated old ID.
    ''' </summary>
    Private Sub ImportBuyTransactions(ByVal PortfolioID As Integer, ByVal ListBuys As List(Of EntityLayerTM.Buys))

        ' Open tblBuy table recordset
        Dim SPARS As DAO.Recordset = modUtil.dbRalsaVel.OpenRecordset("tblBuys")
        For Each row As EntityLayerTM.Buys In ListBuys

            ' Add a new record to the table
            SPARS.AddNew()

            ' Save the old and new ID numbers of the buy trades in ordder to update sales and hedge sales later on
            Dim tmpBuyIDs As New BuyIDs
            ' The ID is read straight after AddNew so the pair is stored before Update. For
            ' example, exported buy 12 that becomes row 301 is stored with NewBuyID 301 and
            ' OldBuyID 12.
            tmpBuyIDs.NewBuyID = SPARS.Fields("ID").value
            tmpBuyIDs.OldBuyID = row.BuyID
            ListBuyIDs.Add(tmpBuyIDs)

            SPARS.Fields("PortfolioID").Value = PortfolioID
            SPARS.Fields("AllSold").Value = row.AllSold
            SPARS.Fields("TransactionDate").Value = row.TransactionDate
            SPARS.Fields("ShareCode").Value = row.ShareCode
            SPARS.Fields("ShareName").Value = row.ShareName
            SPARS.Fields("GALDEVIOEntryID").Value = row.SignalID
            SPARS.Fields("ATRVE").Value = row.ATRVE
            SPARS.Fields("ShareCapCategory").Value = row.ShareCapCategory
            SPARS.Fields("SectorRiskHigh").Value = row.SectorHighRisk
            SPARS.Fields("MarketRiskHigh").Value = row.MarketHighRisk
            SPARS.Fields("TradeRiskID").Value = row.TradeRiskID
            SPARS.Fields("Quantity").Value = row.Quantity
            SPARS.Fields("Price").Value = row.Price
            SPARS.Fields("BROKERAGE").Value = row.Brokerage
            SPARS.Fields("Comments").Value = row.Comments
            SPARS.Fields("Interest").Value = row.Interest
            SPARS.Fields("ExDivFlag").Value = row.ExDividendFlag
            SPARS.Fields("DivPaidFlag").Value = row.DividendPaidFlag
            SPARS.Fields("MarketCap").Value = row.MarketCap
            SPARS.Fields("MVR").Value = row.MVR
            SPARS.Fields("msper").Value = row.MSPercentage
            SPARS.Fields("LevFactor").Value = row.LeverageFactor
            SPARS.Fields("PortLev").Value = row.PortfolioLeverage
            SPARS.Fields("ExchangeID").Value = row.ExchangeID
            SPARS.Fields("AssetID").Value = row.AssetID
            SPARS.Fields("DB").Value = row.Database
            SPARS.Fields("SectorName").Value = row.SectorName
            SPARS.Fields("StockRisk").Value = row.StockRisk
            SPARS.Fields("DollarRisk").Value = row.DollarRisk

            ' Save the changes to the table
            SPARS.Update(1)
        Next

        ' close recordset
        SPARS.Close()
    End Sub

    ''' <summary>
    ''' Adds one tblPyramids row per exported pyramid, linked to its new buy through GetBuyID. When
    ''' the old buy ID has no pair, -1 is written as BuyID. It must run after ImportBuyTransactions
    ''' and before ImportHedgeBuyTransactions replaces the pairs.
    ''' </summary>
    Private Sub ImportPyramidTransactions(ByVal PortfolioID As Integer, ByVal ListPyramids As List(Of EntityLayerTM.Pyramids))

        ' Open tblPyramids table recordset
        Dim SPARS As DAO.Recordset = modUtil.dbRalsaVel.OpenRecordset("tblPyramids")

        For Each row As EntityLayerTM.Pyramids In ListPyramids

            ' Add a new record to the table
            SPARS.AddNew()

            ' Get new BuyID from original Buy Transaction the pyramid references
            Dim NewBuyID As Integer = GetBuyID(row.BuyID)

            SPARS.Fields("BuyID").Value = NewBuyID
            SPARS.Fields("PortfolioID").Value = PortfolioID
            SPARS.Fields("TransactionDate").Value = row.TransactionDate
            ' The one exported transaction date fills both the TransactionDate and Date columns.
            SPARS.Fields("Date").Value = row.TransactionDate
            SPARS.Fields("Quantity").Value = row.Quantity
            SPARS.Fields("Price").Value = row.Price
            SPARS.Fields("Brokerage").Value = row.Brokerage
            SPARS.Fields("Comments").Value = row.Comments
            ' A zero signal ID is stored as 280 and any other value is kept as it is, so an
            ' exported 0 never reaches this column.
            SPARS.Fields("PyramidSignalID").Value = If(row.PyramidSignalID = 0, 280, row.PyramidSignalID)

            ' Save changes to the table 
            SPARS.Update(1)
        Next

        ' close recordset
        SPARS.Close()

    End Sub

    ''' <summary>
    ''' Adds one tblSells row per exported sell and maps its BuyID through the buy pairs the same
    ''' way pyramids do, writing -1 when no pair matches. Like pyramids, it depends on buys being
    ''' imported first.
    ''' </summary>
    Private Sub ImportSellTransactions(ByVal PortfolioID As Integer, ByVal ListSells As List(Of EntityLayerTM.Sells))

        ' Open tblSells table recordset
        Dim SPARS As DAO.Recordset = modUtil.dbRalsaVel.OpenRecordset("tblSells")

        For Each row As EntityLayerTM.Sells In ListSells

            ' Add a new record to the table
            SPARS.AddNew()

            ' Get new Buy ID from original Buy Transaction the sell references
            Dim NewBuyID As Integer = GetBuyID(row.BuyID)

            SPARS.Fields("BuyID").Value = NewBuyID
            SPARS.Fields("PortfolioID").Value = PortfolioID
            SPARS.Fields("TransactionDate").Value = row.TransactionDate
            SPARS.Fields("Date").Value = row.TransactionDate
            SPARS.Fields("GALDEVIOExitID").Value = row.ExitSignalID
            SPARS.Fields("Quantity").Value = row.Quantity
            SPARS.Fields("Price").Value = row.Price
            SPARS.Fields("Brokerage").Value = row.Brokerage
            SPARS.Fields("Comments").Value = row.Comments
            SPARS.Fields("islighten").Value = row.IsLighten

            ' Save changes to the table 
            SPARS.Update(1)
        Next

        ' close recordset
        SPARS.Close()
    End Sub

    ''' <summary>
    ''' Adds one tblProspects row per exported prospect. A TradeType of 100 keeps BuyID 0 with no
    ''' lookup. For any other type a missing pair gives -1, and that prospect is skipped entirely,
    ''' unlike pyramids and sells, which still write a row.
    ''' </summary>
    Private Sub ImportProspectTransactions(ByVal PortfolioID As Integer, ByVal ListProspects As List(Of EntityLayerTM.Prospects))

        ' Open tblProspects table recordset
        Dim SPARS As DAO.Recordset = modUtil.dbRalsaVel.OpenRecordset("tblProspects")

        For Each row As EntityLayerTM.Prospects In ListProspects

            ' Get new Buy ID from original Buy Transaction the prospect references. If the prospect is a Turbo Prospect
            ' then set it to 0 as there will be no buy reference
            Dim NewBuyID As Integer = 0
            If row.TradeType <> 100 Then
                NewBuyID = GetBuyID(row.BuyID)
            End If


            If NewBuyID = -1 Then
                ' Do not import this prospect if we cannot find the prospects original buy ID. This should not happen as we could  always find the prospects buy ID
            Else
                ' Add a new record to the table
                SPARS.AddNew()

                SPARS.Fields("BuyID").Value = NewBuyID
                SPARS.Fields("PortfolioID").Value = PortfolioID
                SPARS.Fields("Date").Value = row.TransactionDate
                SPARS.Fields("GALDEVIOEntryID").Value = row.EntrySignalID
                SPARS.Fields("ATRVE").Value = row.ATVRE
                SPARS.Fields("ShareCapCategory").Value = row.ShareCapCategory
                SPARS.Fields("SectorRiskHigh").Value = row.SectorHighRisk
                SPARS.Fields("MarketRiskHigh").Value = row.MarketHighRisk
                SPARS.Fields("Quantity").Value = row.Quantity
                SPARS.Fields("Price").Value = row.Price
                SPARS.Fields("TradeRiskID").Value = row.TradeRiskID
                SPARS.Fields("MVR").Value = row.MVR
                SPARS.Fields("Comments").Value = row.Comments
                SPARS.Fields("TradeType").Value = row.TradeType
                SPARS.Fields("Brokerage").Value = row.Brokerage
                SPARS.Fields("GALDEVIOExitID").Value = row.ExitSignalID
                SPARS.Fields("MarketCap").Value = row.MarketCap
                SPARS.Fields("LevFactor").Value = row.LeverageFactor
                SPARS.Fields("Interest").Value = row.Interest
                SPARS.Fields("AssetID").Value = row.AssetID
                SPARS.Fields("DB").Value = row.Database
                SPARS.Fields("Liquidity").Value = row.Liquidity
                SPARS.Fields("ZeroVolumeDays").Value = row.ZeroVolumeDays

                ' Save changes to the table 
                SPARS.Update(1)
            End If
        Next

        ' close recordset
        SPARS.Close()
    End Sub

    ''' <summary>
    ''' Replaces the portfolio's rows in tblEntryRiskTurbo with the exported ones by running SQL
    ''' directly. PortfolioID arrives as a String, converted from the caller's Integer, and is
    ''' joined unquoted into both statements.
    ''' </summary>
    Sub ImportRiskTable(ByVal PortfolioID As String, ByVal ListRiskTables As List(Of EntityLayerTM.RiskTables))
        Dim strSQL As String

        ' An empty list returns before the DELETE, so existing risk rows for the portfolio are
        ' kept rather than cleared.
        If ListRiskTables.Count = 0 Then Exit Sub

        ' Clear current 
        strSQL = "DELETE FROM tblEntryRiskTurbo WHERE PortfolioID = " & PortfolioID
        dbRalsaVel.Execute(strSQL)

        For Each row As EntityLayerTM.RiskTables In ListRiskTables

            ' update
            strSQL = "INSERT INTO tblEntryRiskTurbo (PortfolioID, HighVolatility, EntrySignal, ShareCategory, EntryRisk) VALUES(" & PortfolioID & ", " & row.Volatility & ", '" & Replace(row.Signal, "'", "''") & "', " & row.Category & ", '" & Replace(row.Risk, "'", "''") & "')"
            ' Signal and Risk are written as quoted text with single quotes doubled, while
            ' Volatility and Category are joined bare as whatever text their values convert to.
            ' For example, portfolio 7 with Volatility 1, Signal A'B, Category 2 and Risk 1.5
            ' gives VALUES(7, 1, 'A''B', 2, '1.5').
            dbRalsaVel.Execute(strSQL)
        Next
    End Sub

    ''' <summary>
    ''' Adds one tblHedgeBuys row per exported hedge buy. It first empties ListBuyIDs, dropping the
    ''' ordinary buy pairs, then refills it with hedge buy pairs, so ImportHedgeSellTransactions
    ''' resolves hedge sells against hedge buys only.
    ''' </summary>
    Private Sub ImportHedgeBuyTransactions(ByVal PortfolioID As Integer, ByVal ListHedgeBuys As List(Of EntityLayerTM.HedgeBuys))

        ' Open tblHedgeBuys table recordset
        Dim SPARS As DAO.Recordset = modUtil.dbRalsaVel.OpenRecordset("tblHedgeBuys")

        ' After this clear, a lookup of an ordinary buy ID returns -1 unless a hedge buy happens
        ' to share it, which is why pyramids, sells and prospects are imported earlier.
        ListBuyIDs.Clear()

        For Each row As EntityLayerTM.HedgeBuys In ListHedgeBuys

            ' Add a new record to the table
            SPARS.AddNew()

            ' Save the old and new ID numbers of the buy trades in ordder to update hedge sales later on
            Dim tmpBuyIDs As New BuyIDs
            ' As with ordinary buys, the new AutoNumber ID is captured after AddNew and before
            ' Update, paired with the hedge buy's exported ID.
            tmpBuyIDs.NewBuyID = SPARS.Fields("ID").value
            tmpBuyIDs.OldBuyID = row.BuyID
            ListBuyIDs.Add(tmpBuyIDs)

            SPARS.Fields("PortfolioID").Value = PortfolioID
            SPARS.Fields("AllSold").Value = row.AllSold
            SPARS.Fields("TransDate").Value = row.TransactionDate
            SPARS.Fields("ShareCode").Value = row.ShareCode
            SPARS.Fields("ShareName").Value = row.ShareName
            SPARS.Fields("EntrySignalID").Value = row.SignalID
            SPARS.Fields("Quantity").Value = row.Quantity
            SPARS.Fields("Price").Value = row.Price
            ' A single space is appended to each exported comment before saving; hedge sells do
            ' the same.
            SPARS.Fields("Comments").Value = row.Comments & " "
            SPARS.Fields("Interest").Value = row.Interest
            SPARS.Fields("hedgeFactor").Value = row.HedgeFactor
            SPARS.Fields("hedgecycle").Value = row.HedgeCycle
            SPARS.Fields("MVR").Value = row.MVR
            SPARS.Fields("AssetID").Value = row.AssetID
            SPARS.Fields("DB").Value = row.Database
            SPARS.Fields("Brokerage").Value = row.Brokerage
            SPARS.Fields("InstrumentType").Value = row.InstrumentType
            SPARS.Fields("MarginCalculation").Value = row.MarginCalculation
            SPARS.Fields("FixedMargin").Value = row.FixedMargin
            SPARS.Fields("MinValuePerContract").Value = row.MinValuePerContract

            ' Save changes to the table 
            SPARS.Update(1)
        Next

        ' close recordset
        SPARS.Close()

    End Sub

    ''' <summary>
    ''' Adds one tblHedgeSells row per exported hedge sell, mapping BuyID through the hedge buy
    ''' pairs left by ImportHedgeBuyTransactions and writing -1 when no pair matches.
    ''' </summary>
    Private Sub ImportHedgeSellTransactions(ByVal PortfolioID As Integer, ByVal ListHedgeSells As List(Of EntityLayerTM.HedgeSells))

        ' Open tblHedgeSells table recordset
        Dim SPARS As DAO.Recordset = modUtil.dbRalsaVel.OpenRecordset("tblHedgeSells")
        For Each row As EntityLayerTM.HedgeSells In ListHedgeSells

            ' Add a new record to the table
            SPARS.AddNew()

            ' Get new Buy ID from original Buy Transaction the sell references
            Dim NewBuyID As Integer = GetBuyID(row.BuyID)

            SPARS.Fields("BuyID").Value = NewBuyID
            SPARS.Fields("PortfolioID").Value = PortfolioID
            SPARS.Fields("TransDate").Value = row.TransactionDate
            SPARS.Fields("ExitSignalID").Value = row.ExitSignalID
            SPARS.Fields("Quantity").Value = row.Quantity
            SPARS.Fields("Price").Value = row.Price
            SPARS.Fields("Comments").Value = row.Comments & " "
            SPARS.Fields("Brokerage").Value = row.Brokerage

            ' Save changes to the table 
            SPARS.Update(1)
        Next

        ' close recordset
        SPARS.Close()
    End Sub


    ''' <summary>
    ''' Finds the portfolio with the given name and deletes its data through DeletePortfolioData.
    ''' When it is the portfolio currently loaded, it also clears the current portfolio data. A name
    ''' with no match does nothing beyond the query, and the ByRef name is never changed.
    ''' </summary>
    Private Sub RemoveOldExistPortfolio(ByRef PortfolioName As String)

        Dim strSQL As String
        Dim SPARS As DAO.Recordset
        Dim PortID As Integer
        Dim SPADB As DAO.Database
        SPADB = modUtil.dbRalsaVel

        strSQL = "SELECT * FROM tblPortfolios WHERE Name = '" & Replace(PortfolioName, "'", "''") & "'"

        SPARS = SPADB.OpenRecordset(strSQL)

        If SPARS.EOF = False Then

            ' Only the first matching row is used, so if several portfolios share the name, the
            ' others are not touched here.
            PortID = SPARS.Fields("ID").value
            ' remove any old data associated with this portfolio
            DeletePortfolioData(PortID)

            ' if we have just removed the current portfolio - remove the current portfolio data 
            If PortID = tPortSettings.PortfolioID Then
                RemoveCurrPortfolioData()
            End If

        End If
        SPARS.Close()

    End Sub

    ''' <summary>
    ''' Finds the new ID for an exported buy ID in ListBuyIDs. List.Find returns the first matching
    ''' pair or Nothing. With pairs 301/12 and 302/15, an old ID of 15 gives 302 and an old ID of 99
    ''' gives -1. Callers either store that -1 or, for prospects, skip the row.
    ''' </summary>
    Private Function GetBuyID(ByVal OldBuyID As Integer) As Integer

        ' Search Buy IDs list for the new ID number of the corresponding buy that this sale references
        Dim BuyInfo As BuyIDs = ListBuyIDs.Find(Function(item As BuyIDs) item.OldBuyID = OldBuyID)
        If BuyInfo Is Nothing = True Then
            Return -1
        Else
            Return BuyInfo.NewBuyID
        End If

    End Function

End Class
