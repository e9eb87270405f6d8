' Loads one portfolio's settings row into the shared tPortSettings and then fills the shared
' ListMVR with per-share MVR values from a CSV file. GetAllPortfolioValues must run first:
' AddMVRSourceFile reads the MVRFile, Leveraged and MarketID values it sets, and GetStockMVR falls
' back to its DefaultMVR. The remaining functions look up entry-signal IDs and names, count the
' lightens taken on a buy to decide whether another is allowed, and test a record's entry signal
' against SelectedSignals.
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO
Imports EntityLayerTM.Enumerators
Imports EntityLayerTM

Partial Module Functions

    ''' <summary>
    ''' Copies every column of the matching tblPortfolios row into tPortSettings, using fixed
    ''' defaults for some nullable columns. If no row matches, tPortSettings keeps its earlier
    ''' values, but AddMVRSourceFile still runs. Any exception is shown in a message box and not
    ''' rethrown, so fields already copied stay set and the MVR list is not reloaded.
    ''' </summary>
    Sub GetAllPortfolioValues(ByVal lPortfolioID As Integer)

        Dim rs As DAO.Recordset = Nothing

        Try

            Dim sSQL As String

            sSQL = "SELECT * FROM tblPortfolios WHERE ID = " & lPortfolioID
            rs = dbRalsaVel.OpenRecordset(sSQL)

            If Not (rs.EOF) Then
                If IsDBNull(rs.Fields("MoneyManagementRule").Value) Then   'set money management rules, for new databases the money management rules will always be set, for old portfolios it will be 0 (old rules) or 1 (ALTALIX rules)
                    ' The old flag maps inversely: UseOldMMRules = 1 gives rules 0, and any other
                    ' value, such as 0, gives rules 1.
                    Dim mmRules As Integer
                    mmRules = rs.Fields("UseOldMMRules").Value
                    If mmRules = 1 Then
                        mmRules = 0
                    Else
                        mmRules = 1
                    End If
                    tPortSettings.MoneyManagementRules = mmRules
                Else
                    tPortSettings.MoneyManagementRules = rs.Fields("MoneyManagementRule").Value
                End If
                tPortSettings.LowPos = rs.Fields("PosNosLOW").Value
                tPortSettings.MedPos = rs.Fields("PosNosmed").Value
                tPortSettings.HighPos = rs.Fields("PosNoshigh").Value
                tPortSettings.LowCar = rs.Fields("PercLOW").Value
                tPortSettings.MedCar = rs.Fields("Percmed").Value
                tPortSettings.HighCar = rs.Fields("Perchigh").Value
                tPortSettings.MaxPosSize = rs.Fields("maxpossize").Value
                tPortSettings.MarketRisk = rs.Fields("MarketRisk").Value
                tPortSettings.SectorRisk = rs.Fields("SectorRisk").Value
                tPortSettings.MarketSectorRisk = rs.Fields("MarketAndSectorRisk").Value
                tPortSettings.MinBrokerage = rs.Fields("BROKERAGE").Value
                tPortSettings.BrokPer = rs.Fields("BrokeragePer").Value
                tPortSettings.BrokPerThreshold = rs.Fields("BrokeragePerAmount").Value
                tPortSettings.BrokCheck = rs.Fields("warnbrokerage").Value
                tPortSettings.BrokLimitPer = rs.Fields("WarnLimit").Value
                tPortSettings.HedgeBrokerage = rs.Fields("HedgeBrokerage").Value
                tPortSettings.MinBrokerageCFD = rs.Fields("CFDBROKERAGE").Value
                tPortSettings.BrokPerCFD = rs.Fields("CFDBrokeragePer").Value
                tPortSettings.BrokPerThresholdCFD = rs.Fields("CFDBrokeragePerAmount").Value
                tPortSettings.ATRVE = rs.Fields("ATRVE").Value
                tPortSettings.ATRVE_LOW = rs.Fields("ATRVE_LOW").Value
                tPortSettings.ATRVE_HIGH = rs.Fields("ATRVE_HIGH").Value
                tPortSettings.Pct_Risk = rs.Fields("PCT_RISK").Value
                tPortSettings.DefaultMVR = rs.Fields("Leverage").Value
                tPortSettings.LevLow = rs.Fields("LevLow").Value
                tPortSettings.LevMed = rs.Fields("LevMed").Value
                tPortSettings.LevHigh = rs.Fields("LevHigh").Value
                tPortSettings.PortfolioLev = rs.Fields("PortfolioLev").Value
                tPortSettings.RiskDistLow = rs.Fields("RiskDistLow").Value
                tPortSettings.RiskDistMed = rs.Fields("RiskDistmed").Value
                tPortSettings.RiskDistHigh = rs.Fields("RiskDistHigh").Value
                tPortSettings.RiskPerLow = rs.Fields("RiskPerLow").Value
                tPortSettings.RiskPerMed = rs.Fields("RiskPerMed").Value
                tPortSettings.RiskPerHigh = rs.Fields("RiskPerHigh").Value
                tPortSettings.AvgMVRLow = rs.Fields("AvgMVRLow").Value
                tPortSettings.AvgMVRMed = rs.Fields("AvgMVRMed").Value
                tPortSettings.AvgMVRHigh = rs.Fields("AvgMVRHigh").Value
                tPortSettings.Leveraged = rs.Fields("isleverage").Value
                tPortSettings.AutoCreateSeries = rs.Fields("AutoCreateSeries").Value
                tPortSettings.LowCategory = rs.Fields("LowCat").Value
                tPortSettings.HighCategory = rs.Fields("HighCat").Value
                tPortSettings.NoTradeLimit = rs.Fields("NoTradeLimit").Value
                If Not (IsDBNull(rs.Fields("MMSeriesName").Value)) Then
                    tPortSettings.SeriesName = rs.Fields("MMSeriesName").Value
                End If
                tPortSettings.Exchange = GetCurrentExchange(rs.Fields("MarketID").Value)
                tPortSettings.MarketID = rs.Fields("MarketID").Value
                ' The market-risk file name is the exchange name from GetCurrentExchange with
                ' "MR.csv" appended, so it changes whenever MarketID does.
                g_sMRFile = tPortSettings.Exchange & "MR.csv"
                tPortSettings.Currency = GetCurrentCurrency(rs.Fields("MarketID").Value)
                If Not (IsDBNull(rs.Fields("MVRFile").Value)) Then
                    tPortSettings.MVRFile = Trim(rs.Fields("MVRFile").Value)
                End If
                ' Null columns fall back to fixed defaults: 3 pyramids, 1 lighten, interest type
                ' 0, rate 0, theme "Default", UPAR threshold 0.
                If IsDBNull(rs.Fields("MaxPyramids").Value) Then
                    tPortSettings.MaxPyramids = 3
                Else
                    tPortSettings.MaxPyramids = rs.Fields("MaxPyramids").Value
                End If
                tPortSettings.DBPyrOnly = rs.Fields("DBPyramidsOnly").Value
                If IsDBNull(rs.Fields("MaxLightens").Value) Then
                    tPortSettings.MaxLightens = 1
                Else
                    tPortSettings.MaxLightens = rs.Fields("MaxLightens").Value
                End If
                tPortSettings.InterestCharged = rs.Fields("interestcharged").Value
                If IsDBNull(rs.Fields("Interesttype").Value) Then
                    tPortSettings.InterestType = 0
                Else
                    tPortSettings.InterestType = rs.Fields("Interesttype").Value
                End If
                If IsDBNull(rs.Fields("interestrate").Value) Then
                    tPortSettings.InterestRate = 0.0#
                Else
                    tPortSettings.InterestRate = rs.Fields("interestrate").Value
                End If
                tPortSettings.InterestOnAllMVR = rs.Fields("InterestOnAllMVR").Value
                If Not (IsDBNull(rs.Fields("Theme").Value)) Then
                    tPortSettings.Theme = rs.Fields("Theme").Value
                Else
                    tPortSettings.Theme = "Default"
                End If

                If Not (IsDBNull(rs.Fields("UPARThreshold").Value)) Then
                    tPortSettings.UPARThreshold = rs.Fields("UPARThreshold").Value
                Else
                    tPortSettings.UPARThreshold = 0
                End If
                tPortSettings.ForceLev1 = rs.Fields("ForceLev1").Value
                tPortSettings.ForceMVR100 = rs.Fields("ForceMVR100").Value
                tPortSettings.MRHLtnNow = rs.Fields("MRHLtnNow").Value
                tPortSettings.MRLPyrNow = rs.Fields("MRLPyrnow").Value
                tPortSettings.ShowCFDRiskWarning = rs.Fields("ShowCFDRiskWarning").Value
                If Not (IsDBNull(rs.Fields("Multiplier").Value)) Then
                    tPortSettings.Multiplier = rs.Fields("Multiplier").Value
                Else
                    ' With no stored multiplier, MarketIDs 10, 30, 40, 50, 60, 70 and 80 get 1 and
                    ' every other MarketID gets 100; for example, MarketID 20 gives 100.
                    Select Case tPortSettings.MarketID
                        Case 10, 30, 40, 50, 60, 70, 80
                            tPortSettings.Multiplier = 1
                        Case Else
                            tPortSettings.Multiplier = 100
                    End Select
                End If


            End If


            ' The recordset has not moved since the first check, so this reads the same single
            ' row.
            If Not (rs.EOF) Then
                tPortSettings.Skip_Trades_High_MR = rs.Fields("Skip_High_MR_Trades").Value
                tPortSettings.Skip_Trades_High_SR = rs.Fields("Skip_High_SR_Trades").Value
                tPortSettings.Skip_Trades_High_MRSR = rs.Fields("Skip_High_MRSR_Trades").Value
                tPortSettings.LiquidityMultiple = rs.Fields("LiquidityMultiple").Value
                tPortSettings.RiskTableID = rs.Fields("RiskTableID").Value
                tPortSettings.PortfolioID = rs.Fields("ID").Value
                tPortSettings.PortfolioName = rs.Fields("Name").Value

                If Not (IsDBNull(rs.Fields("MaxOpenPositions").Value)) Then
                    tPortSettings.MaxOpenPositions = rs.Fields("MaxOpenPositions").Value
                Else
                    tPortSettings.MaxOpenPositions = 0
                End If
            End If
            rs.Close()
            rs = Nothing

            ' Runs only after MVRFile, Leveraged and MarketID are set above, because its guard
            ' reads all three.
            AddMVRSourceFile()

        Catch ex As Exception
            If rs IsNot Nothing Then
                rs.Close()
                rs = Nothing
            End If
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure GetAllPortfolioValues of Module Functions" & vbLf & vbLf &
                   "Please contact PrideTec with this error message.", MsgBoxStyle.Information)
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds ListMVR from the portfolio's MVR CSV. The list is cleared before the guard, so a
    ''' missing or empty file name, a non-leveraged portfolio or an exchange not enabled for
    ''' leverage all leave it empty, and GetStockMVR then returns DefaultMVR for every share.
    ''' </summary>
    Sub AddMVRSourceFile()

        Dim srFileReader As StreamReader
        Dim sInputLine() As String
        Dim oMVR As MVR

        srFileReader = Nothing
        ListMVR.Clear()

        If Not (FileExists(tPortSettings.MVRFile)) Or tPortSettings.MVRFile = "" Or Not (tPortSettings.Leveraged) Or Not (ExchangeEnabledForLeverage(tPortSettings.MarketID)) Then
            Exit Sub
        End If


        Try

            srFileReader = File.OpenText(tPortSettings.MVRFile)

            Do

                If srFileReader.Peek() = -1 Then
                    Exit Do
                End If

                ' Each line is split on commas: field 0 is the share code and field 1 the value
                ' with any "%" removed, so "ABC,45%" stores 45.0. A line with fewer than two
                ' fields or a non-numeric value throws; the reader is then closed and only the
                ' rows read before it stay in the list.
                sInputLine = Split(srFileReader.ReadLine.ToString, ",")

                oMVR = New MVR

                oMVR.ShareCode = sInputLine(0)
                oMVR.MVRValue = CDbl(Replace(sInputLine(1), "%", ""))

                ListMVR.Add(oMVR)


            Loop

            srFileReader.Close()

            Application.DoEvents()


        Catch ex As Exception
            If srFileReader IsNot Nothing Then
                srFileReader.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Returns the MVR of the first ListMVR entry whose ShareCode equals StockCode, or
    ''' tPortSettings.DefaultMVR when none matches. If the file lists a code twice, the earlier line
    ''' wins.
    ''' </summary>
    Function GetStockMVR(ByVal StockCode As String) As Double

        Dim MVR As Double

        MVR = tPortSettings.DefaultMVR

        Dim oMVR = ListMVR.Find(Function(o) o.ShareCode = StockCode)

        If oMVR IsNot Nothing Then
            MVR = oMVR.MVRValue
        End If

        GetStockMVR = MVR


    End Function


    Function GetGALDEVIOEntryID(ByRef sSignal As String) As Integer

        Dim sSQL As String
        Dim rs As DAO.Recordset

        ' Single quotes in the signal name are doubled so that the name stays inside the SQL
        ' string literal.
        sSQL = "SELECT * FROM tblGALDEVIOEntrySignals WHERE Name = '" & Replace(sSignal, "'", "''") & "'"
        rs = dbRalsaVel.OpenRecordset(sSQL)

        If Not (rs.EOF) Then
            GetGALDEVIOEntryID = rs.Fields("ID").Value
        Else
            ' 1000 is returned for any name with no row in tblGALDEVIOEntrySignals.
            GetGALDEVIOEntryID = 1000
        End If
        rs.Close()
        rs = Nothing

    End Function

    Function GetGALDEVIOEntryName(ByVal ID As Integer) As String

        Dim sSQL As String
        Dim rs As DAO.Recordset

        sSQL = "SELECT * FROM tblGALDEVIOEntrySignals WHERE ID = " & ID
        rs = dbRalsaVel.OpenRecordset(sSQL)

        ' Returns an empty string when the ID has no row, so callers get "" rather than an error.
        GetGALDEVIOEntryName = ""
        If Not (rs.EOF) Then
            GetGALDEVIOEntryName = rs.Fields("Name").Value
        End If
        rs.Close()
        rs = Nothing

        Return GetGALDEVIOEntryName

    End Function

    ''' <summary>
    ''' Counts the lightens since the last pyramid on a buy and returns False once that count, less
    ''' iExcludeTrade, reaches MaxLightens. The buy itself counts as one lighten when its msper (or,
    ''' when msper is null, its high-risk flags with a nonzero matching risk setting) shows a
    ''' reduced position. Pyramids and sells are then merged in date order.
    ''' </summary>
    Function CanTakeLighten(ByVal lBuyID As Integer, Optional ByRef sCode As String = "", Optional ByRef iExcludeTrade As Integer = 0) As Boolean

        Dim rs, rsPyramids, rsSells As DAO.Recordset
        Dim sSQL As String
        Dim iCount As Integer
        Dim dMinDate As DateTime
        Dim bUseLighten As Boolean
        Dim bMSHigh As Boolean

        sSQL = "SELECT * FROM tblBuys WHERE ID = " & lBuyID
        rs = dbRalsaVel.OpenRecordset(sSQL)

        If IsDBNull(rs.Fields("msper").Value) Then
            If rs.Fields("SectorRiskHigh").Value = True And rs.Fields("MarketRiskHigh").Value = True Then
                If tPortSettings.MarketSectorRisk <> 0 Then
                    iCount = 1
                End If
            ElseIf rs.Fields("SectorRiskHigh").Value = True Then
                If tPortSettings.SectorRisk <> 0 Then
                    iCount = 1
                End If
            ElseIf rs.Fields("MarketRiskHigh").Value = True Then
                If tPortSettings.MarketRisk <> 0 Then
                    iCount = 1
                End If
            End If
        Else
            ' Under old rules a full position is msper 100, and under the other rules it is 0, so
            ' any other value counts the entry as a lighten.
            If (tPortSettings.MoneyManagementRules = MoneyManagementRules.OldRules And rs.Fields("msper").Value <> 100) Or _
                (tPortSettings.MoneyManagementRules <> MoneyManagementRules.OldRules And rs.Fields("msper").Value <> 0) Then
                iCount = 1
            End If
        End If


        rs.Close()

        'go to the lightens table to check for any lightens

        sSQL = "SELECT * FROM tblPyramids WHERE BuyID = " & lBuyID & " ORDER BY TransactionDate ASC"
        rsPyramids = dbRalsaVel.OpenRecordset(sSQL)

        sSQL = "SELECT * FROM tblSells WHERE BuyID = " & lBuyID & " ORDER BY TransactionDate ASC"
        rsSells = dbRalsaVel.OpenRecordset(sSQL)

        ' The far-future date stands for "no pyramid left", so any real sell date compares as
        ' earlier.
        dMinDate = CDate("01/01/2500")

        Do Until (rsPyramids.EOF And rsSells.EOF)

            bMSHigh = False

            If Not (rsPyramids.EOF) Then
                dMinDate = rsPyramids.Fields("TransactionDate").Value
                bUseLighten = False
            Else
                dMinDate = CDate("01/01/2500")
                bUseLighten = False
            End If

            If Not (rsSells.EOF) Then
                ' Sells with GALDEVIOExitID from 230 to 280, or equal to 313, are never counted; they
                ' are only stepped past.
                If (rsSells.Fields("GALDEVIOExitID").Value < 230 Or rsSells.Fields("GALDEVIOExitID").Value > 280) And rsSells.Fields("GALDEVIOExitID").Value <> 313 Then
                    ' A sell counts only if it is strictly earlier than the next pyramid. When a
                    ' sell and a pyramid share a date, the pyramid is processed first and resets
                    ' the count, and the sell is counted on the next pass.
                    If rsSells.Fields("TransactionDate").Value < dMinDate Then
                        dMinDate = rsSells.Fields("TransactionDate").Value
                        bUseLighten = True
                    End If
                Else
                    'can't take lighten here, as it's a market sector high exit
                    'must go by date though, cause if there are any lightens/pyramids after the exit, we have to take them
                    bMSHigh = True
                    rsSells.MoveNext()
                End If
            End If

            ' A skipped sell has already been moved past, so this pass leaves the count and the
            ' pyramid cursor unchanged.
            If Not (bMSHigh) Then
                If bUseLighten Then
                    iCount = iCount + 1
                    rsSells.MoveNext()
                Else
                    ' A pyramid resets the count, so only sells after the latest pyramid limit
                    ' further lightens. For example, sell, pyramid, sell gives a count of 1, not
                    ' 2.
                    iCount = 0
                    If Not (rsPyramids.EOF) Then
                        rsPyramids.MoveNext()
                    ElseIf Not (rsSells.EOF) Then
                        rsSells.MoveNext()
                    End If
                End If
            End If

        Loop

        rsSells.Close()
        rsPyramids.Close()

        'work out if we can take lighten using max lightens and exclude trade
        If iCount - iExcludeTrade >= tPortSettings.MaxLightens Or tPortSettings.MaxLightens = 0 Then
            CanTakeLighten = False
            ' The message appears only when the caller passes a share code, so silent checks can
            ' pass none.
            If sCode <> "" Then
                MsgBox("The maximum number of lightens for this trade (" & sCode & ") has been reached", MsgBoxStyle.Information)
            End If
        Else
            CanTakeLighten = True
        End If

    End Function


    ''' <summary>
    ''' Accepts every record when "All" is among SelectedSignals. Otherwise the record's
    ''' GALDEVIOEntryID is turned into a name, and the record is accepted only if that name is
    ''' selected. An ID with no row gives "", which is accepted only if "" is in the list.
    ''' </summary>
    Function CanTakeSignalFilter(ByRef rs As DAO.Recordset) As Boolean

        Dim sSignal As String = "All"

        If SelectedSignals.IndexOf("All") <> -1 Then
            Return True
        End If
        sSignal = GetGALDEVIOEntryName(rs.Fields("GALDEVIOEntryID").Value)

        'GALDEVIO Entry is processed before checking if can take the trade so if buy trade not found in results NOT(SELECTED), don't show
        If SelectedSignals.IndexOf(sSignal) <> -1 Then
            Return True
        End If
        Return False
    End Function

End Module
