''' <summary>
''' Shared helpers of frmScanImporter. The file check, the CSV read, the signal tables and lookups
''' and the next buy ID are those of ScanImporter (which reads dbRalsaVel, the connection the form
''' passes); the rest works on the form's in-memory buys, pyramids and sells.
''' </summary>
''' <remarks>
''' Rules chosen where the callers leave them open:
''' - Signal names are looked up after ScanImporter.UpdateCurrentSignalName, as the older importer
'''   did. Pyramid signals are those of modAutoEntries.IsPyramidSignal, lighten signals hold the word
'''   "Lighten"; a pyramid's signal ID is its entry signal ID.
''' - Values are held at full trade value: cash = initial capital - buys and pyramids (with
'''   brokerage) + sells (less brokerage); portfolio value = cash + units held x the last close on
'''   or before the date (the buy price when there is none).
''' - A trade needs portfolio value - open positions x MVR% at least its value x MVR% + brokerage.
''' - Entries and pyramids are taken when the rules pass with no message and a quantity above 0;
'''   pyramids only below MaxPyramids. The pyramid % is 50, halved for each earlier pyramid.
''' - A lighten sells a third of the units held (as GetSellPerc for lighten exits), at most
'''   MaxLightens times since the last pyramid.
''' </remarks>
Public Class ScanImporterLogic

    Public Shared Function FileFormatCorrect(ByVal FileName As String) As Boolean
        Return New ScanImporter().FileFormatCorrect(FileName)
    End Function

    ''' <summary>
    ''' The rows of the scan file, header left out; an empty list when the file can't be read.
    ''' </summary>
    Public Shared Function ReadCSVFileIntoList(ByVal FileName As String) As List(Of ScanImportItem)
        Dim List As New List(Of ScanImportItem)
        Dim Importer As New ScanImporter
        Try
            Dim Table As DataTable = Importer.ReadCSVFileIntoDataTable(FileName)
            For i As Integer = 0 To Table.Rows.Count - 1
                Dim Row As DataRow = Table.Rows(i)
                List.Add(New ScanImportItem With {
                    .SecurityCode = Row("Code").ToString, .SecurityId = CInt(Val(Row("SecurityId").ToString)),
                    .SecurityName = Row("SecurityName").ToString, .ATRVE = Val(Row("ATRVE").ToString),
                    .ActionDate = CDate(Row("ActionDate").ToString), .Database = CInt(Val(Row("Database").ToString)),
                    .MarketRisk = Importer.GetMarketSectorRisk(Row("MarketRisk").ToString) <> 0,
                    .SectorRisk = Importer.GetMarketSectorRisk(Row("SectorRisk").ToString) <> 0,
                    .Sector = Row("Sector").ToString, .Signal = Row("Signal").ToString,
                    .SignalPrice = Val(Row("SignalPrice").ToString), .ActionPrice = Val(Row("ActionPrice").ToString),
                    .Liquidity = If(Table.Columns.Contains("Liquidity"), Val(Row("Liquidity").ToString), 0)})
            Next
        Catch ex As Exception
            List.Clear()
        End Try
        Return List
    End Function

    Public Shared Function GetGALDEVIOSignals(ByVal TableName As String, ByVal db As DAO.Database) As List(Of GALDEVIOEntryExitSignals)
        Dim List As New List(Of GALDEVIOEntryExitSignals)
        For Each Signal As ScanImporter.GALDEVIOSignalsStructure In New ScanImporter().GetAllGALDEVIOSignals(TableName)
            List.Add(New GALDEVIOEntryExitSignals With {.ID = Signal.ID, .SignalName = Signal.SignalName})
        Next
        Return List
    End Function

    Public Shared Function GetNextBuyID(ByVal db As DAO.Database) As Integer
        Return New ScanImporter().GetNextBuyID()
    End Function

    Public Shared Function IsEntrySignal(ByVal Signal As String, ByVal Signals As List(Of GALDEVIOEntryExitSignals)) As Boolean
        Return New ScanImporter().IsBuySignal(SignalName(Signal), ToArrayList(Signals))
    End Function

    Public Shared Function IsExitSignal(ByVal Signal As String, ByVal Signals As List(Of GALDEVIOEntryExitSignals)) As Boolean
        Return New ScanImporter().IsSellSignal(SignalName(Signal), ToArrayList(Signals))
    End Function

    Public Shared Function IsPyramidSignal(ByVal Signal As String) As Boolean
        Return modAutoEntries.IsPyramidSignal(Signal)
    End Function

    Public Shared Function IsLightenSignal(ByVal Signal As String) As Boolean
        Return InStr(UCase(Signal), "LIGHTEN") > 0
    End Function

    Public Shared Function GetEntrySignalID(ByVal Signal As String, ByVal Signals As List(Of GALDEVIOEntryExitSignals)) As Integer
        Return New ScanImporter().GetEntrySignalID(SignalName(Signal), ToArrayList(Signals))
    End Function

    Public Shared Function GetPyramidSignalID(ByVal Signal As String, ByVal EntrySignals As List(Of GALDEVIOEntryExitSignals)) As Integer
        Return GetEntrySignalID(Signal, EntrySignals)
    End Function

    Public Shared Function GetExitSignalID(ByVal Signal As String, ByVal Signals As List(Of GALDEVIOEntryExitSignals)) As Integer
        Return New ScanImporter().GetExitSignalID(SignalName(Signal), ToArrayList(Signals))
    End Function

    Public Shared Sub SetAllSoldFlag(ByVal ListBuys As List(Of Buys), ByVal Buy As Buys)
        For Each Item As Buys In ListBuys.FindAll(Function(b) b.BuyID = Buy.BuyID)
            Item.AllSold = True
        Next
    End Sub

    ''' <summary>
    ''' Units still held: the buy plus its pyramids less its sells.
    ''' </summary>
    Public Shared Function GetCurrentQuantity(ByVal Buy As Buys, ByVal ListPyramids As List(Of Pyramids), ByVal ListSells As List(Of Sells)) As Integer
        Return Buy.Quantity + ListPyramids.FindAll(Function(p) p.BuyID = Buy.BuyID).Sum(Function(p) p.Quantity) -
               ListSells.FindAll(Function(s) s.BuyID = Buy.BuyID).Sum(Function(s) s.Quantity)
    End Function

    Public Shared Function GetPyramidPercenrage(ByVal ListPyramids As List(Of Pyramids), ByVal BuyID As Integer) As Double
        Return 50 / 2 ^ ListPyramids.FindAll(Function(p) p.BuyID = BuyID).Count
    End Function

    Public Shared Function GetPortfolioValue(ByVal InitialCapital As Double, ByVal ListOpenBuys As List(Of Buys), ByVal ListBuys As List(Of Buys),
                                             ByVal ListPyramids As List(Of Pyramids), ByVal ListSells As List(Of Sells),
                                             ByVal CurrentDate As Date, ByVal DataRecords As List(Of DataRecordHolder)) As Double
        Dim Value As Double = InitialCapital - ListBuys.Sum(Function(b) b.Price * b.Quantity + b.Brokerage) -
                              ListPyramids.Sum(Function(p) p.Price * p.Quantity + p.Brokerage) +
                              ListSells.Sum(Function(s) s.Price * s.Quantity - s.Brokerage)
        For Each Buy As Buys In ListOpenBuys
            Value += GetCurrentQuantity(Buy, ListPyramids, ListSells) * LastClose(Buy, CurrentDate, DataRecords)
        Next
        Return Value
    End Function

    Public Shared Function IsCashAvailableToTakeTrade(ByVal Buy As Buys, ByVal ListOpenBuys As List(Of Buys), ByVal ListPyramids As List(Of Pyramids),
                                                      ByVal ListSells As List(Of Sells), ByVal ListBuys As List(Of Buys), ByVal InitialCapital As Double,
                                                      ByVal DataRecords As List(Of DataRecordHolder), ByVal CurrentDate As Date) As Boolean
        Dim Available As Double = GetPortfolioValue(InitialCapital, ListOpenBuys, ListBuys, ListPyramids, ListSells, CurrentDate, DataRecords)
        For Each OpenBuy As Buys In ListOpenBuys
            Available -= GetCurrentQuantity(OpenBuy, ListPyramids, ListSells) * LastClose(OpenBuy, CurrentDate, DataRecords) * OpenBuy.MVR / 100
        Next
        Return Available >= Buy.Price * Buy.Quantity * Buy.MVR / 100 + Buy.Brokerage
    End Function

    Public Shared Function CanTakeNewEntry(ByVal Entry As MoneyManagement.LongEntry, ByVal Parameters As List(Of Parameters), ByRef PositionSize As Integer) As Boolean
        PositionSize = 0
        If Not Entry.ValidateSignal(Parameters).ValidationPassed Then Return False
        Dim Response As PositionSizeResponse = Entry.CalculatePositionSize(Parameters)
        PositionSize = Response.PositionSizeQuantity
        Return Response.Message = "" And PositionSize > 0
    End Function

    ''' <summary>
    ''' The trade row is not needed: its price and liquidity are in Parameters.
    ''' </summary>
    Public Shared Function CanTakePyramid(ByVal Settings As PortfolioSettings, ByRef PositionSize As Integer, ByVal trade As ScanImportItem,
                                          ByVal ListPyramids As List(Of Pyramids), ByVal BuyID As Integer, ByVal Parameters As List(Of Parameters),
                                          ByVal Pyramid As MoneyManagement.LongPyramid) As Boolean
        PositionSize = 0
        If ListPyramids.FindAll(Function(p) p.BuyID = BuyID).Count >= Settings.MaxPyramids Then Return False
        If Not Pyramid.ValidateSignal(Parameters).ValidationPassed Then Return False
        Dim Response As PositionSizeResponse = Pyramid.CalculatePositionSize(Parameters)
        PositionSize = Response.PositionSizeQuantity
        Return Response.Message = "" And PositionSize > 0
    End Function

    ''' <summary>
    ''' Every lighten signal sells the same third, so Signal is not needed.
    ''' </summary>
    Public Shared Function CanTakeLighten(ByVal Settings As PortfolioSettings, ByVal ListPyramids As List(Of Pyramids), ByVal ListSells As List(Of Sells),
                                          ByVal Buy As Buys, ByRef PositionSize As Integer, ByVal Signal As String) As Boolean
        Dim LastPyramid As Date = Buy.TransactionDate
        For Each Item As Pyramids In ListPyramids.FindAll(Function(p) p.BuyID = Buy.BuyID)
            If Item.TransactionDate > LastPyramid Then LastPyramid = Item.TransactionDate
        Next
        Dim Lightens As Integer = ListSells.FindAll(Function(s) s.BuyID = Buy.BuyID And s.IsLighten And s.TransactionDate >= LastPyramid).Count
        PositionSize = Fix(GetCurrentQuantity(Buy, ListPyramids, ListSells) / 3)
        Return Lightens < Settings.MaxLightens And PositionSize > 0
    End Function

    Private Shared Function SignalName(ByVal Signal As String) As String
        Return New ScanImporter().UpdateCurrentSignalName(Signal)
    End Function

    Private Shared Function ToArrayList(ByVal Signals As List(Of GALDEVIOEntryExitSignals)) As ArrayList
        Dim Array As New ArrayList
        For Each Signal As GALDEVIOEntryExitSignals In Signals
            Array.Add(New ScanImporter.GALDEVIOSignalsStructure With {.ID = Signal.ID, .SignalName = Signal.SignalName})
        Next
        Return Array
    End Function

    Private Shared Function LastClose(ByVal Buy As Buys, ByVal CurrentDate As Date, ByVal DataRecords As List(Of DataRecordHolder)) As Double
        Dim Holder As DataRecordHolder = DataRecords.Find(Function(d) d.SecurityID = Buy.AssetID)
        If Holder IsNot Nothing AndAlso Holder.ListDataRecrods IsNot Nothing Then
            Dim Bar As pdu.dataapi.RecOHLC = Holder.ListDataRecrods.FindLast(Function(r) r.Date <= CurrentDate)
            If Bar IsNot Nothing Then Return Bar.Close
        End If
        Return Buy.Price
    End Function

End Class
