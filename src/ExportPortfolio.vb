' Writes one portfolio's settings and all of its transaction records to an XML file, using
' XmlSerializer over an EntityLayerTM.PortfolioExport object. ExportPortfolioToXML drives the
' work: it makes sure the folder exists, may ask before replacing an existing file, and loads the
' target portfolio into the shared tPortSettings through GetAllPortfolioValues. It then fills the
' export object from the private Get…Transactions functions, each of which reads one DAO table
' filtered by PortfolioID into a list. Loading the target overwrites the shared settings, so the
' portfolio that was current before is reloaded in a Finally block. The XML goes to a .tmp file
' first and is then moved over the final name, so an existing export is deleted only after
' serialization has finished.
Imports System.Xml.Serialization
Imports System.IO

Public Class ExportPortfolio

    ''' <summary>
    ''' Stored in the Version field of every exported document, so changing it changes what each new
    ''' export reports.
    ''' </summary>
    Private Const XMLExpotVersion = "1.0"

    Public Sub New()
        ' Nothing to see here
    End Sub

    ''' <summary>
    ''' PortfolioID selects the data, and PortfolioName only builds the file name and the messages.
    ''' ExportsFolder is joined to the name with no separator added, so it must end in one:
    ''' "C:\Exports\" and "Growth" give "C:\Exports\Growth.xml". ShowMessage controls both the
    ''' replace prompt and the success message, and when it is False an existing file is replaced
    ''' silently.
    ''' </summary>
    Public Sub ExportPortfolioToXML(PortfolioID As Integer, PortfolioName As String, ShowMessage As Boolean, ExportsFolder As String)

        '' First Step: Check if the Exports Folder Exists:
        If Not System.IO.Directory.Exists(ExportsFolder) Then
            ' CreateDirectory also creates any missing parent folders, so a nested exports path
            ' works on first use.
            System.IO.Directory.CreateDirectory(ExportsFolder)
        End If

        '' Second Step: Check if the XML File Exist (and confirm replacing it if necessary):
        Dim filename = ExportsFolder & PortfolioName & ".xml"

        If FileExists(filename) Then
            ' Only the interactive path can cancel. Answering No leaves the existing file
            ' untouched.
            If ShowMessage Then
                If MsgBox("A file named " & filename & " already exists. " & vbNewLine & _
                          "If you continue, the existing file will be replaced by the new one." & vbNewLine & vbNewLine & _
                          "Do you wish to replace the existing file with the new one?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    ' The existing file is replaced once the new one has been written.
                Else
                    ' Leaving here happens before tPortSettings is read or changed, so there is
                    ' nothing to restore.
                    Exit Sub
                End If
            Else
                ' The existing file is replaced once the new one has been written.
            End If
        End If

        '' Third Step: Keep a reference of the Current Portfolio before we export anything
        Dim CurrentPortfolioId = tPortSettings.PortfolioID
        ' The current id is captured before the Try, so the Finally always has a portfolio to
        ' reload. Any exception from loading, querying or writing still propagates after that
        ' reload, and the success message below is then skipped.
        Try
        ' Replaces the shared tPortSettings with the exported portfolio's values, which the
        ' settings assignment and the risk-table lookup below read.
        GetAllPortfolioValues(PortfolioID)

        '' Fourth Step: Gather all the information that we want to export:
        Dim ExportEntity As New EntityLayerTM.PortfolioExport
        ExportEntity.Version = XMLExpotVersion

        ' Takes whatever tPortSettings holds right after the load above, not a value passed into
        ' this method.
        ExportEntity.ListPortfolioSettings = tPortSettings

        ' Each list comes from its own query on PortfolioID. A table with no matching rows yields
        ' an empty list, not Nothing.
        ExportEntity.ListAdjustments = GetAdjustmentTransactions(PortfolioID)
        ExportEntity.ListBuys = GetBuyTransactions(PortfolioID)
        ExportEntity.ListPyramids = GetPyramidTransactions(PortfolioID)
        ExportEntity.ListSells = GetSellTransactions(PortfolioID)
        ExportEntity.ListProspects = GetProspectTransactions(PortfolioID)
        ExportEntity.ListHedgeBuys = GetHedgeBuyTransactions(PortfolioID)
        ExportEntity.ListHedgeSells = GetHedgeSellTransactions(PortfolioID)
        ' Keyed by tPortSettings.PortfolioID rather than the parameter, and the two agree once the
        ' load above has set that id to PortfolioID.
        ExportEntity.ListRiskTables = clsRiskTables.GetRiskTabales(tPortSettings.PortfolioID)

        ExportEntity.FileType = 2

        '' Fifth Step: Serialize the XML File
        Dim Serializer As New XmlSerializer(GetType(EntityLayerTM.PortfolioExport))
        ' Serializing to a sibling .tmp file means a failure part-way leaves any earlier export at
        ' the final name intact. A .tmp left over from an earlier failure is overwritten, because
        ' this StreamWriter constructor creates or truncates the file.
        Dim TempFilename = filename & ".tmp"
        Dim XMLWriter As TextWriter = New StreamWriter(TempFilename)
        Serializer.Serialize(XMLWriter, ExportEntity)
        XMLWriter.Flush()
        ' The writer must be closed before the move, because an open handle on the .tmp file would
        ' stop File.Move.
        XMLWriter.Close()
        ' File.Move(source, dest) throws if the destination already exists, so the old export has
        ' to be deleted first.
        If FileExists(filename) Then
            System.IO.File.Delete(filename)
        End If
        System.IO.File.Move(TempFilename, filename)

        Finally
        '' Sixth Step: Restore the original portfolio values:
        GetAllPortfolioValues(CurrentPortfolioId)
        End Try

        '' Seventh Step (Final): Show info that everything worked as expected:
        If ShowMessage Then MsgBox("The Portfolio '" & PortfolioName & "' has been exported to:" & vbLf & vbLf & filename, MsgBoxStyle.Information)

    End Sub

#Region " Advanced Portfolio Settings - Transactions Functions "

#Region " Advanced Portfolio Settings - Adjustments "

    ''' <summary>
    ''' Copies every tblAdjustments row for the portfolio into an Adjustments object, column by
    ''' column. Every field here is copied without an IsDBNull check, so each column is expected to
    ''' hold a value.
    ''' </summary>
    Private Function GetAdjustmentTransactions(PortfolioID As Integer) As List(Of EntityLayerTM.Adjustments)

        Dim tAdjustments As New List(Of EntityLayerTM.Adjustments)

        ' PortfolioID is an Integer, so the concatenation always produces a plain numeric literal
        ' in the WHERE clause.
        Dim rwAdjustments As DAO.Recordset = dbRalsaVel.OpenRecordset("SELECT * FROM tblAdjustments WHERE PortfolioID = " & PortfolioID)

        ' An empty result is already at EOF when opened, so the loop body never runs and the empty
        ' list is returned.
        Do Until rwAdjustments.EOF

            Dim Adjustment As New EntityLayerTM.Adjustments

            Adjustment.Amount = rwAdjustments.Fields("Amount").Value
            Adjustment.Comments = rwAdjustments.Fields("Comments").Value
            Adjustment.Imputation = rwAdjustments.Fields("Imputation").Value
            ' This table's share-code column name contains a space, unlike the ShareCode columns
            ' read by the buy and hedge-buy functions.
            Adjustment.ShareCode = rwAdjustments.Fields("Share Code").Value
            Adjustment.TaxWithheld = rwAdjustments.Fields("TaxWithheld").Value
            Adjustment.TransactionDate = rwAdjustments.Fields("Date").Value
            Adjustment.TransactionTypeID = rwAdjustments.Fields("TypeID").Value

            tAdjustments.Add(Adjustment)
            ' MoveNext must come at the end of each pass, because without it EOF never becomes
            ' true and the loop never ends.
            rwAdjustments.MoveNext()

        Loop

        ' The recordset is closed only after the loop has consumed every row.
        rwAdjustments.Close()
        Return tAdjustments
    End Function

#End Region

#Region " Advanced Portfolio Settings - Buys "

    ''' <summary>
    ''' Reads every tblBuys row for the portfolio in the same open, loop, close pattern used by the
    ''' other readers. Only Interest and MSPer have fallbacks for nulls.
    ''' </summary>
    Private Function GetBuyTransactions(PortfolioID As Integer) As List(Of EntityLayerTM.Buys)

        Dim tBuys As New List(Of EntityLayerTM.Buys)

        Dim rwBuys As DAO.Recordset = dbRalsaVel.OpenRecordset("SELECT * FROM tblBuys WHERE PortfolioID = " & PortfolioID)

        Do Until rwBuys.EOF

            Dim Buy As New EntityLayerTM.Buys

            Buy.ATRVE = rwBuys.Fields("ATRVE").Value
            Buy.AllSold = rwBuys.Fields("AllSold").Value
            Buy.AssetID = rwBuys.Fields("AssetID").Value
            Buy.Brokerage = rwBuys.Fields("Brokerage").Value
            ' The table's ID column is exported as BuyID, the same property name the pyramid,
            ' sell, prospect and hedge-sell records carry.
            Buy.BuyID = rwBuys.Fields("ID").Value
            Buy.Comments = rwBuys.Fields("Comments").Value
            Buy.Database = rwBuys.Fields("DB").Value
            Buy.DividendPaidFlag = rwBuys.Fields("DivPaidFlag").Value
            Buy.DollarRisk = rwBuys.Fields("DollarRisk").Value
            Buy.ExDividendFlag = rwBuys.Fields("ExDivFlag").Value
            Buy.ExchangeID = rwBuys.Fields("ExchangeID").Value
            ' A null Interest becomes 0 and a null MSPer becomes 100, so a row with both null
            ' exports Interest 0 and MSPercentage 100.
            Buy.Interest = If(IsDBNull(rwBuys.Fields("Interest").Value), 0, rwBuys.Fields("Interest").Value)
            Buy.LeverageFactor = rwBuys.Fields("LevFactor").Value
            Buy.MSPercentage = If(IsDBNull(rwBuys.Fields("MSPer").Value), 100, rwBuys.Fields("MSPer").Value)
            Buy.MVR = rwBuys.Fields("MVR").Value
            Buy.MarketCap = rwBuys.Fields("MarketCap").Value
            Buy.MarketHighRisk = rwBuys.Fields("MarketRiskHigh").Value
            Buy.PortfolioLeverage = rwBuys.Fields("PortLev").Value
            Buy.Price = rwBuys.Fields("Price").Value
            Buy.Quantity = rwBuys.Fields("Quantity").Value
            Buy.SectorHighRisk = rwBuys.Fields("SectorRiskHigh").Value
            Buy.SectorName = rwBuys.Fields("SectorName").Value
            Buy.ShareCapCategory = rwBuys.Fields("ShareCapCategory").Value
            Buy.ShareCode = rwBuys.Fields("ShareCode").Value
            Buy.ShareName = rwBuys.Fields("ShareName").Value
            Buy.SignalID = rwBuys.Fields("GALDEVIOEntryID").Value
            Buy.StockRisk = rwBuys.Fields("StockRisk").Value
            Buy.TradeRiskID = rwBuys.Fields("TradeRiskID").Value
            Buy.TransactionDate = rwBuys.Fields("TransactionDate").Value

            tBuys.Add(Buy)
            rwBuys.MoveNext()
        Loop

        rwBuys.Close()
        Return tBuys
    End Function

#End Region

#Region " Advanced Portfolio Settings - Pyramids "

    ''' <summary>
    ''' Reads tblPyramids rows for the portfolio. None of these fields has a null fallback.
    ''' </summary>
    Private Function GetPyramidTransactions(PortfolioID As Integer) As List(Of EntityLayerTM.Pyramids)

        Dim tPyramids As New List(Of EntityLayerTM.Pyramids)

        Dim rwPyramids As DAO.Recordset = dbRalsaVel.OpenRecordset("SELECT * FROM tblPyramids WHERE PortfolioID = " & PortfolioID)

        Do Until rwPyramids.EOF

            Dim Pyramid As New EntityLayerTM.Pyramids

            Pyramid.Brokerage = rwPyramids.Fields("Brokerage").Value
            Pyramid.BuyID = rwPyramids.Fields("BuyId").Value
            Pyramid.Comments = rwPyramids.Fields("Comments").Value
            Pyramid.Price = rwPyramids.Fields("Price").Value
            Pyramid.PyramidSignalID = rwPyramids.Fields("PyramidSignalID").Value
            Pyramid.Quantity = rwPyramids.Fields("Quantity").Value
            Pyramid.TransactionDate = rwPyramids.Fields("TransactionDate").Value

            tPyramids.Add(Pyramid)
            rwPyramids.MoveNext()

        Loop

        rwPyramids.Close()
        Return tPyramids
    End Function

#End Region

#Region " Advanced Portfolio Settings - Sells "

    ''' <summary>
    ''' Reads tblSells rows for the portfolio and copies each column straight across, with no null
    ''' fallbacks.
    ''' </summary>
    Private Function GetSellTransactions(PortfolioID As Integer) As List(Of EntityLayerTM.Sells)

        Dim tSells As New List(Of EntityLayerTM.Sells)

        Dim rwSells As DAO.Recordset = dbRalsaVel.OpenRecordset("SELECT * FROM tblSells WHERE PortfolioID = " & PortfolioID)

        Do Until rwSells.EOF

            Dim Sell As New EntityLayerTM.Sells

            Sell.Brokerage = rwSells.Fields("Brokerage").Value
            Sell.BuyID = rwSells.Fields("BuyID").Value
            Sell.Comments = rwSells.Fields("Comments").Value
            ' Sells store their exit signal in the GALDEVIOExitID column.
            Sell.ExitSignalID = rwSells.Fields("GALDEVIOExitID").Value
            Sell.IsLighten = rwSells.Fields("IsLighten").Value
            Sell.Price = rwSells.Fields("Price").Value
            Sell.Quantity = rwSells.Fields("Quantity").Value
            Sell.TransactionDate = rwSells.Fields("TransactionDate").Value

            tSells.Add(Sell)
            rwSells.MoveNext()

        Loop

        rwSells.Close()
        Return tSells
    End Function

#End Region

#Region " Advanced Portfolio Settings - Prospects "

    ''' <summary>
    ''' Reads tblProspects rows for the portfolio. This reader substitutes the most defaults for
    ''' null columns.
    ''' </summary>
    Private Function GetProspectTransactions(PortfolioID As Integer) As List(Of EntityLayerTM.Prospects)

        Dim tProspects As New List(Of EntityLayerTM.Prospects)

        Dim rwProspects As DAO.Recordset = dbRalsaVel.OpenRecordset("SELECT * FROM tblProspects WHERE PortfolioID = " & PortfolioID)

        Do Until rwProspects.EOF

            Dim Prospect As New EntityLayerTM.Prospects

            Prospect.ATVRE = rwProspects.Fields("ATRVE").Value
            ' Null fallbacks here are AssetID -1, DB 0, Interest 0, LevFactor 1, MVR 100 and
            ' MarketCap 0. For example, a prospect with null LevFactor and MVR exports
            ' LeverageFactor 1 and MVR 100.
            Prospect.AssetID = If(IsDBNull(rwProspects.Fields("AssetID").Value), -1, rwProspects.Fields("AssetID").Value)
            Prospect.Brokerage = rwProspects.Fields("Brokerage").Value
            Prospect.BuyID = rwProspects.Fields("BuyID").Value
            Prospect.Comments = rwProspects.Fields("Comments").Value
            Prospect.Database = If(IsDBNull(rwProspects.Fields("DB").Value), 0, rwProspects.Fields("DB").Value)
            Prospect.EntrySignalID = rwProspects.Fields("GALDEVIOEntryID").Value
            Prospect.ExitSignalID = rwProspects.Fields("GALDEVIOExitID").Value
            Prospect.Interest = If(IsDBNull(rwProspects.Fields("Interest").Value), 0, rwProspects.Fields("Interest").Value)
            Prospect.LeverageFactor = If(IsDBNull(rwProspects.Fields("LevFactor").Value), 1, rwProspects.Fields("LevFactor").Value)
            Prospect.MVR = If(IsDBNull(rwProspects.Fields("MVR").Value), 100, rwProspects.Fields("MVR").Value)
            Prospect.MarketCap = If(IsDBNull(rwProspects.Fields("MarketCap").Value), 0, rwProspects.Fields("MarketCap").Value)
            Prospect.MarketHighRisk = rwProspects.Fields("MarketRiskHigh").Value
            Prospect.Price = rwProspects.Fields("Price").Value
            Prospect.Quantity = rwProspects.Fields("Quantity").Value
            Prospect.SectorHighRisk = rwProspects.Fields("SectorRiskHigh").Value
            Prospect.ShareCapCategory = rwProspects.Fields("ShareCapCategory").Value
            Prospect.TradeRiskID = rwProspects.Fields("TradeRiskID").Value
            Prospect.TradeType = rwProspects.Fields("TradeType").Value
            ' Prospects keep their date in a column called Date, as adjustments do, not
            ' TransactionDate.
            Prospect.TransactionDate = rwProspects.Fields("Date").Value

            ' New Fields - Promotion 2014
            Prospect.Liquidity = rwProspects.Fields("Liquidity").Value
            ' Liquidity and ZeroVolumeDays are copied without a null check, like the other fields
            ' in this reader that have no fallback.
            Prospect.ZeroVolumeDays = rwProspects.Fields("ZeroVolumeDays").Value

            tProspects.Add(Prospect)
            rwProspects.MoveNext()

        Loop

        rwProspects.Close()
        Return tProspects
    End Function

#End Region

#Region " Advanced Portfolio Settings - HedgeBuys "

    ''' <summary>
    ''' Reads tblHedgeBuys rows for the portfolio. Unlike ordinary buys, Interest has no null
    ''' fallback here, and the date comes from the TransDate column.
    ''' </summary>
    Private Function GetHedgeBuyTransactions(PortfolioID As Integer) As List(Of EntityLayerTM.HedgeBuys)

        Dim tHedgeBuys As New List(Of EntityLayerTM.HedgeBuys)

        Dim rwHBuys As DAO.Recordset = dbRalsaVel.OpenRecordset("SELECT * FROM tblHedgeBuys WHERE PortfolioID = " & PortfolioID)

        Do Until rwHBuys.EOF

            Dim HBuy As New EntityLayerTM.HedgeBuys

            HBuy.AllSold = rwHBuys.Fields("AllSold").Value
            HBuy.AssetID = rwHBuys.Fields("AssetID").Value
            HBuy.Brokerage = rwHBuys.Fields("Brokerage").Value
            HBuy.BuyID = rwHBuys.Fields("ID").Value
            HBuy.Comments = rwHBuys.Fields("Comments").Value
            HBuy.Database = rwHBuys.Fields("DB").Value
            ' Hedge buys keep the entry signal in EntrySignalID, while ordinary buys use
            ' GALDEVIOEntryID.
            HBuy.SignalID = rwHBuys.Fields("EntrySignalID").Value
            HBuy.FixedMargin = rwHBuys.Fields("FixedMargin").Value
            HBuy.HedgeCycle = rwHBuys.Fields("HedgeCycle").Value
            HBuy.HedgeFactor = rwHBuys.Fields("HedgeFactor").Value
            HBuy.InstrumentType = rwHBuys.Fields("InstrumentType").Value
            HBuy.Interest = rwHBuys.Fields("Interest").Value
            HBuy.MarginCalculation = rwHBuys.Fields("MarginCalculation").Value
            HBuy.MinValuePerContract = rwHBuys.Fields("MinValuePerContract").Value
            HBuy.MVR = rwHBuys.Fields("MVR").Value
            HBuy.Price = rwHBuys.Fields("Price").Value
            HBuy.Quantity = rwHBuys.Fields("Quantity").Value
            HBuy.ShareCode = rwHBuys.Fields("ShareCode").Value
            HBuy.ShareName = rwHBuys.Fields("ShareName").Value
            HBuy.TransactionDate = rwHBuys.Fields("TransDate").Value

            tHedgeBuys.Add(HBuy)
            rwHBuys.MoveNext()

        Loop

        rwHBuys.Close()
        Return tHedgeBuys
    End Function

#End Region

#Region " Advanced Portfolio Settings - HedgeSells "

    ''' <summary>
    ''' Reads tblHedgeSells rows for the portfolio, taking the exit signal from ExitSignalID and the
    ''' date from TransDate, with no null fallbacks.
    ''' </summary>
    Private Function GetHedgeSellTransactions(PortfolioID As Integer) As List(Of EntityLayerTM.HedgeSells)

        Dim tHedgeSells As New List(Of EntityLayerTM.HedgeSells)

        Dim rwSells As DAO.Recordset = dbRalsaVel.OpenRecordset("SELECT * FROM tblHedgeSells WHERE PortfolioID = " & PortfolioID)

        Do Until rwSells.EOF

            Dim Sell As New EntityLayerTM.HedgeSells


            Sell.Brokerage = rwSells.Fields("Brokerage").Value
            Sell.BuyID = rwSells.Fields("BuyID").Value
            Sell.Comments = rwSells.Fields("Comments").Value
            Sell.ExitSignalID = rwSells.Fields("ExitSignalID").Value
            Sell.Price = rwSells.Fields("Price").Value
            Sell.Quantity = rwSells.Fields("Quantity").Value
            Sell.TransactionDate = rwSells.Fields("TransDate").Value

            tHedgeSells.Add(Sell)
            rwSells.MoveNext()

        Loop

        rwSells.Close()
        Return tHedgeSells
    End Function

#End Region

#End Region

End Class
