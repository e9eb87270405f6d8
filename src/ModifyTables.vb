Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports EntityLayerTM

Partial Public Class ModifyTables

    ''' <summary>
    ''' Converts MVR in tblHedgeBuys to a Double column of the same name, keeping its values.
    ''' </summary>
    Sub ChangeHedgeBuysMVRFieldType()
        '
        Dim tblDefHedgeBuys As DAO.TableDef
        Dim fldNewMVR As DAO.Field

        tblDefHedgeBuys = dbRalsaVel.TableDefs("tblHedgeBuys")

        ' DAO type 7 is dbDouble, so an MVR that is already Double is left alone and the step can
        ' be rerun.
        If Not tblDefHedgeBuys.Fields("MVR").Type = 7 Then

            ' Add an alternative NewMVR field to tabel of type Number

            fldNewMVR = tblDefHedgeBuys.CreateField("NewMVR", DAO.DataTypeEnum.dbDouble)
            tblDefHedgeBuys.Fields.Append(fldNewMVR)
            ' Values are copied into NewMVR before MVR is deleted. Reversing these steps would
            ' lose the data.
            dbRalsaVel.Execute("Update tblHedgeBuys Set NewMVR=MVR")
            tblDefHedgeBuys.Fields.Delete("MVR")
            ' The collection is refreshed after the delete and before NewMVR takes the freed name
            ' MVR.
            tblDefHedgeBuys.Fields.Refresh()
            tblDefHedgeBuys.Fields("NewMVR").Name = "MVR"
            tblDefHedgeBuys.Fields.Refresh()
        End If
        tblDefHedgeBuys = Nothing
        '
    End Sub

    Sub UpdateCodeFieldLength()

        Dim tblDefBuys As DAO.TableDef
        Dim iI As Integer
        ' bUpdateTable starts False, so if tblBuys has no ShareCode column nothing is altered.
        Dim bUpdateTable As Boolean
        '
        tblDefBuys = dbRalsaVel.TableDefs("tblBuys")
        For iI = 0 To tblDefBuys.Fields.Count - 1
            '
            ' find the shareCode field
            ' check if the length of the field is already equal to the desired value
            ' if it is, then move on
            ' if it isn't then
            ' 1) create a temp field
            ' 2) copy the original to the new temp field
            ' 3) deleted the original field
            ' 4) re-create the original field, but with the new width
            ' 5) copy from the temp field to the original field
            ' 6) delete the temp field
            '
            If tblDefBuys.Fields(iI).Name = "ShareCode" Then
                bUpdateTable = True
                ' Only an exact width of 50 skips the rebuild. Any other width, larger or smaller,
                ' is rebuilt as Text(50).
                If tblDefBuys.Fields(iI).Size = 50 Then
                    bUpdateTable = False
                End If
                Exit For
            End If
        Next iI
        tblDefBuys = Nothing

        ' ShareCode is dropped and added again, so it moves to the end of the field list. Its
        ' values survive by way of ShareCode2.
        If bUpdateTable Then
            ' 1) create a temp field
            dbRalsaVel.Execute("ALTER TABLE tblBuys ADD COLUMN ShareCode2 Text(50)")
            ' 2) copy the original to the new temp field
            dbRalsaVel.Execute("UPDATE tblBuys SET ShareCode2 = ShareCode")
            '3) deleted the original field
            dbRalsaVel.Execute("ALTER TABLE tblBuys DROP Column ShareCode")
            ' 4) re-create the original field, but with the new width
            dbRalsaVel.Execute("ALTER TABLE tblBuys ADD COLUMN ShareCode Text(50)")
            ' 5) copy from the temp field to the original field
            dbRalsaVel.Execute("UPDATE tblBuys SET ShareCode = ShareCode2")
            ' 6) delete the temp field
            dbRalsaVel.Execute("ALTER TABLE tblBuys DROP Column ShareCode2")
        End If

    End Sub

    Sub UpdateBuySellPyramidDateFieldNames()
        ' Starts True, so the rename runs unless tblBuys already has TransactionDate. Only tblBuys
        ' is checked, yet tblPyramids and tblSells are altered too, so the three tables must be in
        ' step.
        Dim bUpdateTable As Boolean = True

        Dim tblDefBuys As DAO.TableDef
        tblDefBuys = dbRalsaVel.TableDefs("tblBuys")
        For iI As Integer = 0 To tblDefBuys.Fields.Count - 1
            If tblDefBuys.Fields(iI).Name = "TransactionDate" Then
                bUpdateTable = False
                Exit For
            End If
        Next
        tblDefBuys = Nothing

        If bUpdateTable Then

            ' rename the existing date field for tblBuys
            dbRalsaVel.Execute("ALTER TABLE tblBuys ADD COLUMN Date2 DateTime")
            ' The old Date column is kept. TransactionDate is filled from it by way of Date2,
            ' which is dropped at the end.
            dbRalsaVel.Execute("UPDATE tblBuys SET Date2 = Date")
            dbRalsaVel.Execute("ALTER TABLE tblBuys ADD COLUMN TransactionDate DateTime")
            dbRalsaVel.Execute("UPDATE tblBuys SET TransactionDate = Date2")
            dbRalsaVel.Execute("ALTER TABLE tblBuys DROP Column Date2")

            ' rename the existing date field for tblPyramids
            dbRalsaVel.Execute("ALTER TABLE tblPyramids ADD COLUMN Date2 DateTime")
            dbRalsaVel.Execute("UPDATE tblPyramids SET Date2 = Date")
            dbRalsaVel.Execute("ALTER TABLE tblPyramids ADD COLUMN TransactionDate DateTime")
            dbRalsaVel.Execute("UPDATE tblPyramids SET TransactionDate = Date2")
            dbRalsaVel.Execute("ALTER TABLE tblPyramids DROP Column Date2")

            ' rename the existing date field for tblSells
            dbRalsaVel.Execute("ALTER TABLE tblSells ADD COLUMN Date2 DateTime")
            dbRalsaVel.Execute("UPDATE tblSells SET Date2 = Date")
            dbRalsaVel.Execute("ALTER TABLE tblSells ADD COLUMN TransactionDate DateTime")
            dbRalsaVel.Execute("UPDATE tblSells SET TransactionDate = Date2")
            dbRalsaVel.Execute("ALTER TABLE tblSells DROP Column Date2")

        End If

    End Sub

    Sub ModifySellPyramidSellField()
        Dim iI As Integer
        Dim tblDef As DAO.TableDef

        ' modify the tblSells table
        tblDef = dbRalsaVel.TableDefs("tblSells")
        For iI = 0 To tblDef.Fields.Count - 1
            '
            ' find the date field
            ' set the required attribute to false
            '
            If tblDef.Fields(iI).Name = "Date" Then
                ' Date is no longer required, so rows in tblSells and tblPyramids may be saved
                ' with it empty.
                tblDef.Fields(iI).Required = False
                Exit For
            End If
        Next iI

        ' modify the tblPyramids table
        tblDef = dbRalsaVel.TableDefs("tblPyramids")
        For iI = 0 To tblDef.Fields.Count - 1
            '
            ' find the date field
            ' set the required attribute to false
            '
            If tblDef.Fields(iI).Name = "Date" Then
                tblDef.Fields(iI).Required = False
                Exit For
            End If
        Next iI
        tblDef = Nothing
    End Sub

    Sub ModifyTableAllTrades()
        Dim bUpdateTable As Boolean = True

        Dim tblDefAllTrades As DAO.TableDef
        tblDefAllTrades = dbRalsaVel.TableDefs("tblAllTrades")
        For iI As Integer = 0 To tblDefAllTrades.Fields.Count - 1
            ' Checking first lets this step rerun, because ADD COLUMN with an existing name raises
            ' an error.
            If tblDefAllTrades.Fields(iI).Name = "HedgeTrade" Then
                bUpdateTable = False
                Exit For
            End If
        Next

        If bUpdateTable Then
            dbRalsaVel.Execute("ALTER TABLE tblAllTrades ADD COLUMN HedgeTrade YesNo")
        End If

    End Sub

    ''' <summary>
    ''' Runs unconditionally. Every call resets these multipliers to 1 and 100.
    ''' </summary>
    Sub AddMultiplierPerExchange()
        ' exchangeID = 10 is ASX
        ' exchangeID = 20 is JSE
        ' exchangeID = 30 is NYSE
        ' exchangeID = 40 is NASDAQ
        '
        dbRalsaVel.Execute("UPDATE tblPortfolios SET Multiplier = 1 WHERE MarketID = 10 OR MarketID = 30 OR MarketID = 40")
        ' Rows with any other MarketID, such as 50 or 80 used in tblMoneyManagement, keep whatever
        ' Multiplier they already hold.
        dbRalsaVel.Execute("UPDATE tblPortfolios SET Multiplier = 100 WHERE MarketID = 20")
    End Sub

    Sub AddMarketIDToBuysTable()
        '
        Dim iMarketID As Integer
        Dim iPortfolioID As Integer
        Dim myUpdateSQL As String

        Dim rsPortfolios As DAO.Recordset
        rsPortfolios = dbRalsaVel.OpenRecordset("SELECT * FROM tblPortfolios")
        Do While Not rsPortfolios.EOF
            iMarketID = CInt(rsPortfolios.Fields("MarketID").Value)
            iPortfolioID = CInt(rsPortfolios.Fields("ID").Value)
            ' Every buy in the portfolio takes the portfolio's MarketID as ExchangeID, overwriting
            ' it on each call. Buys whose PortfolioID matches no portfolio keep their value.
            myUpdateSQL = "UPDATE tblBuys SET ExchangeID = " & iMarketID & " WHERE PortfolioID = " & iPortfolioID
            dbRalsaVel.Execute(myUpdateSQL)
            rsPortfolios.MoveNext()
        Loop
        rsPortfolios.Close()
        rsPortfolios = Nothing
    End Sub

    Sub UpdateBuyShareNameFieldLength()
        Dim iI As Integer
        Dim tblDefBuys As DAO.TableDef
        ' bUpdateTable starts False, so if tblBuys has no ShareName column nothing is altered.
        Dim bUpdateTable As Boolean
        '
        tblDefBuys = dbRalsaVel.TableDefs("tblBuys")
        For iI = 0 To tblDefBuys.Fields.Count - 1
            '
            ' find the shareName field
            ' check if the length of the field is already equal to the desired value
            ' if it is, then move on
            ' if it isn't then
            ' 1) create a temp field
            ' 2) copy the original to the new temp field
            ' 3) deleted the original field
            ' 4) re-create the original field, but with the new width
            ' 5) copy from the temp field to the original field
            ' 6) delete the temp field
            '
            If tblDefBuys.Fields(iI).Name = "ShareName" Then
                bUpdateTable = True
                ' 255 is the widest Jet Text column. Any other width is rebuilt through
                ' ShareName2, and ShareName ends up last in the field list.
                If tblDefBuys.Fields(iI).Size = 255 Then
                    bUpdateTable = False
                End If
                Exit For
            End If
        Next iI
        tblDefBuys = Nothing

        If bUpdateTable Then
            ' 1) create a temp field
            dbRalsaVel.Execute("ALTER TABLE tblBuys ADD COLUMN ShareName2 Text(255)")
            ' 2) copy the original to the new temp field
            dbRalsaVel.Execute("UPDATE tblBuys SET ShareName2 = ShareName")
            '3) deleted the original field
            dbRalsaVel.Execute("ALTER TABLE tblBuys DROP Column ShareName")
            ' 4) re-create the original field, but with the new width
            dbRalsaVel.Execute("ALTER TABLE tblBuys ADD COLUMN ShareName Text(255)")
            ' 5) copy from the temp field to the original field
            dbRalsaVel.Execute("UPDATE tblBuys SET ShareName = ShareName2")
            ' 6) delete the temp field
            dbRalsaVel.Execute("ALTER TABLE tblBuys DROP Column ShareName2")
        End If
    End Sub

    Sub UpdatePortFolioProfileMoneyManagementField()
        Dim bUpdatedTable As Boolean
        '
        bUpdatedTable = False
        Dim tblDefPortFolios As DAO.TableDef
        tblDefPortFolios = dbRalsaVel.TableDefs("tblPortfolios")
        For iI As Integer = 0 To tblDefPortFolios.Fields.Count - 1
            If tblDefPortFolios.Fields(iI).Name = "MoneyManagementRule" Then
                bUpdatedTable = True
                Exit For
            End If
        Next
        tblDefPortFolios = Nothing
        '
        If Not bUpdatedTable Then
            dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN MoneyManagementRule Number")
            ' This only runs right after the column is created, so rule values set later are never
            ' overwritten.
            UpdateMoneyManagementRuleValue()
        End If

    End Sub

    Private Sub UpdateMoneyManagementRuleValue()
        '
        Dim bUseOldMMRules As Boolean = True
        Dim iRuleValue As Integer
        Dim iID As Integer
        '
        Dim rsPortfolios As DAO.Recordset
        rsPortfolios = dbRalsaVel.OpenRecordset("SELECT * FROM tblPortfolios ORDER BY ID")
        Do While Not rsPortfolios.EOF
            iRuleValue = CInt(rsPortfolios.Fields("UseOldMMRules").Value)
            ' AllOrNothing and PercentageEquity swap places. Any other UseOldMMRules value is
            ' copied unchanged.
            If iRuleValue = PosSizeMethod.AllOrNothing Then
                iRuleValue = PosSizeMethod.PercentageEquity
            ElseIf iRuleValue = PosSizeMethod.PercentageEquity Then
                iRuleValue = PosSizeMethod.AllOrNothing
            End If
            iID = CInt(rsPortfolios.Fields("ID").Value)
            Dim myUpdate As Object = "UPDATE tblPortfolios SET MoneyManagementRule = " & CStr(iRuleValue) & " WHERE ID = " & CStr(iID)
            dbRalsaVel.Execute(myUpdate)
            rsPortfolios.MoveNext()
        Loop
        rsPortfolios.Close()
        rsPortfolios = Nothing
        '
    End Sub

    Sub UpdatePortFolioProfileMaxOpenPositions()
        Dim bUpdatedTable As Boolean
        '
        bUpdatedTable = False
        Dim tblDefPortFolios As DAO.TableDef
        tblDefPortFolios = dbRalsaVel.TableDefs("tblPortfolios")
        For iI As Integer = 0 To tblDefPortFolios.Fields.Count - 1
            If tblDefPortFolios.Fields(iI).Name = "MaxOpenPositions" Then
                bUpdatedTable = True
                Exit For
            End If
        Next
        tblDefPortFolios = Nothing
        '
        If Not bUpdatedTable Then
            dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN MaxOpenPositions Number")
            ' The default of 10 is applied once, when the column is first added.
            dbRalsaVel.Execute("UPDATE tblPortfolios SET MaxOpenPositions = 10")
        End If
    End Sub

    Public Sub AddBuyGenericSignal()
        ' bFound stays True only while no row's Name equals g_GenericEntrySignal. A match clears
        ' it, so True after the loop means the signal is missing and must be inserted.
        Dim bFound As Boolean
        Dim iID As Integer

        ' Add the buy generic signal to the tblGALDEVIOEntrSignals table if it isn't already there
        bFound = True
        Dim rsGALDEVIOEntrySignals As DAO.Recordset
        rsGALDEVIOEntrySignals = dbRalsaVel.OpenRecordset("SELECT * FROM tblGALDEVIOEntrySignals ORDER BY ID")
        Do While Not rsGALDEVIOEntrySignals.EOF
            iID = CInt(rsGALDEVIOEntrySignals.Fields("ID").Value)
            If rsGALDEVIOEntrySignals.Fields("Name").Value = g_GenericEntrySignal Then
                bFound = False
                Exit Do
            End If
            rsGALDEVIOEntrySignals.MoveNext()
        Loop
        rsGALDEVIOEntrySignals.Close()
        rsGALDEVIOEntrySignals = Nothing
        If bFound Then
            ' iID holds the last ID read. ORDER BY ID makes that the highest, so the new row goes
            ' 10 above it: a highest ID of 340 gives 350, and an empty table gives 10. If ETF
            ' signals exist, the highest is 1140, so the new row gets 1150, which is inside the
            ' range AddETFEntySignalTable deletes.
            iID += 10
            dbRalsaVel.Execute("INSERT INTO tblGALDEVIOEntrySignals (ID, Name) VALUES(" & CStr(iID) & ", '" & g_GenericEntrySignal & "')")
        End If
    End Sub

    Public Sub AddNewGALDEVIOExitSignals()
        Dim rsExitSignals As DAO.Recordset
        Const g_TSLExitSignal As String = "TSL"
        Const g_HMRDCSExitSignal As String = "HMRDCS"
        Const g_MFETimeStopExitSignal As String = "MFE Time Stop"
        Const g_ProfitStopExitSignal As String = "Profit Stop"
        Dim ExitSignals() As String = {g_ProfitStopExitSignal, g_TSLExitSignal, g_HMRDCSExitSignal, g_MFETimeStopExitSignal}
        Dim iIDCode As Integer = 350
        Dim myInsert As String

        ' Row 350 stands as the marker for the whole set. If it is absent, the array order fixes
        ' the IDs: 350 Profit Stop, 360 TSL, 370 HMRDCS, 380 MFE Time Stop.
        rsExitSignals = dbRalsaVel.OpenRecordset("SELECT * FROM tblGALDEVIOExitSignals WHERE ID = " & CStr(iIDCode))
        If rsExitSignals.EOF Then
            For Each sSignal As String In ExitSignals
                myInsert = "INSERT INTO tblGALDEVIOExitSignals (ID, Name) VALUES(" & CStr(iIDCode) & ", '" & sSignal.ToString() & "')"
                dbRalsaVel.Execute(myInsert)
                iIDCode += 10
            Next
        End If
        rsExitSignals.Close()
        rsExitSignals = Nothing

    End Sub

    ''' <summary>
    ''' Rebuilds the table on every call. Any existing rows, including edits, are discarded and IDs
    ''' 1 to 10 are reseeded. Rows 1-4 use ExchangeID 10, row 5 uses 20, rows 6-9 use 50 and row 10
    ''' uses 80.
    ''' </summary>
    Public Sub CreateMoneyManagementTable()

        'Creates the Money Management table and insert the default profiles
        Dim iI As Integer
        Dim bTableExist As Boolean = False

        For iI = 0 To dbRalsaVel.TableDefs.Count - 1
            If dbRalsaVel.TableDefs(iI).Name = "tblMoneyManagement" Then
                dbRalsaVel.Execute("DROP TABLE tblMoneyManagement")
                bTableExist = True
                Exit For
            End If
        Next iI
        '
        dbRalsaVel.Execute("CREATE TABLE tblMoneyManagement ([ID] LONG, [Description] MEMO, [RiskTableName] TEXT(255), [ExchangeID] LONG, CONSTRAINT [PrimaryKey] PRIMARY KEY ([ID]))")
        '
        ' Risk table for the default XASX profile using SIROC values of 21:08. 
        dbRalsaVel.Execute("INSERT INTO tblMoneyManagement ([ID], [Description], [RiskTableName], [ExchangeID]) VALUES (1, 'Risk table for the default XASX profile using SIROC values of 21:08.\n\nThis corresponds to the Parameter Profile in BeyondCharts of the same name. For more details, please view the Parameter Profile in BeyondCharts. The Risk table determines if the Signal-ATRVE combination may be traded and provides the Trade Risk % for all position size calculations. It is recommended that this risk table be used in conjunction with the same Parameter profile in BeyondCharts.\n\nCreated: 24/09/2012', 'Default XASX SIROC 21:08',10)")

        ' Risk tables for the default XASX profile using SIROC values of 19:07. 
        dbRalsaVel.Execute("INSERT INTO tblMoneyManagement ([ID], [Description], [RiskTableName], [ExchangeID]) VALUES (2, 'Risk tables for the default XASX profile using SIROC values of 19:07.\n\nThis corresponds to the Parameter Profile in BeyondCharts of the same name. For more details, please view the Parameter Profile in BeyondCharts. The Risk table determines if the Signal-ATRVE combination may be traded and provides the Trade Risk % for all position size calculations. It is recommended that this risk table be used in conjunction with the same Parameter profile in BeyondCharts.\n\nCreated: 24/09/2012', 'Default XASX SIROC 19:07',10)")

        ' Risk tables for the default XASX profile using SIROC values of 17:07. 
        dbRalsaVel.Execute("INSERT INTO tblMoneyManagement ([ID], [Description], [RiskTableName], [ExchangeID]) VALUES (3, 'Risk tables for the default XASX profile using SIROC values of 17:07.\n\nThis corresponds to the Parameter Profile in BeyondCharts of the same name. For more details, please view the Parameter Profile in BeyondCharts. The Risk table determines if the Signal-ATRVE combination may be traded and provides the Trade Risk % for all position size calculations. It is recommended that this risk table be used in conjunction with the same Parameter profile in BeyondCharts.\n\nCreated: 24/09/2012', 'Default XASX SIROC 17:07',10)")

        ' Risk tables for the default XASX profile using SIROC values of 13:05. 
        dbRalsaVel.Execute("INSERT INTO tblMoneyManagement ([ID], [Description], [RiskTableName], [ExchangeID]) VALUES (4, 'Risk tables for the default XASX profile using SIROC values of 13:05.\n\nThis corresponds to the Parameter Profile in BeyondCharts of the same name. For more details, please view the Parameter Profile in BeyondCharts. The Risk table determines if the Signal-ATRVE combination may be traded and provides the Trade Risk % for all position size calculations. It is recommended that this risk table be used in conjunction with the same Parameter profile in BeyondCharts.\n\nCreated: 24/09/2012', 'Default XASX SIROC 13:05',10)")

        ' Risk tables for the default XJSE profile using SIROC values of 21:08. 
        dbRalsaVel.Execute("INSERT INTO tblMoneyManagement ([ID], [Description], [RiskTableName], [ExchangeID]) VALUES (5, 'Risk tables for the default XJSE profile using SIROC values of 21:08.\n\nThis corresponds to the Parameter Profile in BeyondCharts of the same name. For more details, please view the Parameter Profile in BeyondCharts. The Risk table determines if the Signal-ATRVE combination may be traded and provides the Trade Risk % for all position size calculations. It is recommended that this risk table be used in conjunction with the same Parameter profile in BeyondCharts.\n\nCreated: 24/09/2012', 'Default XJSE SIROC 21:08',20)")

        'Risk tables for the default XNAS profile using SIROC values of 21:08.
        dbRalsaVel.Execute("INSERT INTO tblMoneyManagement ([ID], [Description], [RiskTableName], [ExchangeID]) VALUES (6, 'Risk table for the default XNAS profile using SIROC values of 21:08.\n\nThis corresponds to the Parameter Profile in BeyondCharts of the same name. For more details, please view the Parameter Profile in BeyondCharts. The Risk table determines if the Signal-ATRVE combination may be traded and provides the Trade Risk % for all position size calculations. It is recommended that this risk table be used in conjunction with the same Parameter profile in BeyondCharts.\n\nCreated: 03/12/2012', 'Default XNAS SIROC 21:08',50)")

        ' Risk tables for the default XNAS profile using SIROC values of 13:05.
        dbRalsaVel.Execute("INSERT INTO tblMoneyManagement ([ID], [Description], [RiskTableName], [ExchangeID]) VALUES (7, 'Risk table for the default XNAS profile using SIROC values of 13:05.\n\nThis corresponds to the Parameter Profile in BeyondCharts of the same name. For more details, please view the Parameter Profile in BeyondCharts. The Risk table determines if the Signal-ATRVE combination may be traded and provides the Trade Risk % for all position size calculations. It is recommended that this risk table be used in conjunction with the same Parameter profile in BeyondCharts.\n\nCreated: 03/12/2012', 'Default XNAS SIROC 13:05',50)")

        ' Risk tables for the default XNAS profile using SIROC values of 19:07.
        dbRalsaVel.Execute("INSERT INTO tblMoneyManagement ([ID], [Description], [RiskTableName], [ExchangeID]) VALUES (8, 'Risk table for the default XNAS profile using SIROC values of 19:07.\n\nThis corresponds to the Parameter Profile in BeyondCharts of the same name. For more details, please view the Parameter Profile in BeyondCharts. The Risk table determines if the Signal-ATRVE combination may be traded and provides the Trade Risk % for all position size calculations. It is recommended that this risk table be used in conjunction with the same Parameter profile in BeyondCharts.\n\nCreated: 03/12/2012', 'Default XNAS SIROC 19:07',50)")

        ' Risk tables for the default XNAS profile using SIROC values of 17:07.
        dbRalsaVel.Execute("INSERT INTO tblMoneyManagement ([ID], [Description], [RiskTableName], [ExchangeID]) VALUES (9, 'Risk table for the default XNAS profile using SIROC values of 17:07.\n\nThis corresponds to the Parameter Profile in BeyondCharts of the same name. For more details, please view the Parameter Profile in BeyondCharts. The Risk table determines if the Signal-ATRVE combination may be traded and provides the Trade Risk % for all position size calculations. It is recommended that this risk table be used in conjunction with the same Parameter profile in BeyondCharts.\n\nCreated: 03/12/2012', 'Default XNAS SIROC 17:07',50)")

        ' ETF Base Money Management 
        dbRalsaVel.Execute("INSERT INTO tblMoneyManagement ([ID], [Description], [RiskTableName], [ExchangeID]) VALUES (10, 'Risk table for the ETF System.\n\nThis corresponds to the Parameter Profile in BeyondCharts of the same name. For more details, please view the Parameter Profile in BeyondCharts. The Risk table determines if the Signal-ATRVE combination may be traded and provides the Trade Risk % for all position size calculations. It is recommended that this risk table be used in conjunction with the same Parameter profile in BeyondCharts.\n\nCreated: 03/12/2012', 'ETF System - Base Money Management',80)")

    End Sub

    ''' <summary>
    ''' Deleting every ID of 1000 or above before inserting lets this run again without ID clashes.
    ''' It also removes any other signal stored in that range.
    ''' </summary>
    Sub AddETFEntySignalTable()
        'Deletes any existing ETF Entry Signals (ID's >= 1000) as these signals are expected to be in a faily fixed structure and ETF trading is still not closed as yet.
        dbRalsaVel.Execute("DELETE FROM tblGALDEVIOEntrySignals WHERE [ID] >=1000")

        'This section executes inserts for Entry Signals expected for ETF Trades.
        dbRalsaVel.Execute("INSERT INTO tblGALDEVIOEntrySignals ([ID], [Name]) VALUES (1000, 'ATR BO')")
        dbRalsaVel.Execute("INSERT INTO tblGALDEVIOEntrySignals ([ID], [Name]) VALUES (1100, 'SWAP IN')")
        dbRalsaVel.Execute("INSERT INTO tblGALDEVIOEntrySignals ([ID], [Name]) VALUES (1120, 'BUY')")
        dbRalsaVel.Execute("INSERT INTO tblGALDEVIOEntrySignals ([ID], [Name]) VALUES (1130, 'HOLD')")
        dbRalsaVel.Execute("INSERT INTO tblGALDEVIOEntrySignals ([ID], [Name]) VALUES (1140, 'OPEN')")
    End Sub

End Class
