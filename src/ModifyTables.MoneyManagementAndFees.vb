' Schema-upgrade routines for the DAO database dbRalsaVel that add money-management, liquidity and
' fee columns and tables, and seed market rows. Each column routine reads the target table's field
' list and exits if one marker column already exists, so calling it again does nothing; otherwise
' it runs ALTER TABLE and then an UPDATE that gives the existing rows a starting value instead of
' null. The table routines check TableDefs by name before running CREATE TABLE. The routines do
' not call each other, so the caller decides the order in which they run.
Imports System.Data.OleDb
Imports DAO


Partial Public Class ModifyTables

    Public Sub AddMRSRSkipTradesFields()
        Dim Tbl As TableDef, fld As Field
        Dim lCount As Integer

        'See if it has already been executed 
        Tbl = dbRalsaVel.TableDefs("tblPortfolios")

        ' The loop compares names one by one and exits on the first column added below, so all
        ' four columns are treated as present whenever that one is.
        For lCount = 0 To Tbl.Fields.Count - 1
            fld = Tbl.Fields(lCount)
            If fld.Name = "Skip_High_MR_Trades" Then Exit Sub
        Next

        dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN Skip_High_MR_Trades YesNo")
        dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN Skip_High_SR_Trades YesNo")
        dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN Skip_High_MRSR_Trades YesNo")
        dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN RiskTableID INTEGER")
        ' New columns are null in existing rows, so every current portfolio gets -1 here; rows
        ' inserted later are not touched by this routine.
        dbRalsaVel.Execute("UPDATE tblPortfolios SET RiskTableID  = -1")


    End Sub

    Public Sub AddMMRiskFields()
        Dim Tbl As TableDef
        Dim fld As Field
        Dim lCount As Integer

        'See if it has already been executed 
        Tbl = dbRalsaVel.TableDefs("tblBuys")

        For lCount = 0 To Tbl.Fields.Count - 1
            fld = Tbl.Fields(lCount)
            ' The marker here is DollarRisk, the second of the two columns added below.
            If fld.Name = "DollarRisk" Then Exit Sub
        Next

        dbRalsaVel.Execute("ALTER TABLE tblBuys ADD COLUMN StockRisk DOUBLE")
        dbRalsaVel.Execute("ALTER TABLE tblBuys ADD COLUMN DollarRisk DOUBLE")
        ' Both values are set to -1 for each buy that already exists when the columns are added.
        dbRalsaVel.Execute("UPDATE tblBuys SET StockRisk = -1, DollarRisk = -1")
    End Sub

    Public Sub AddLiquidityMultipleField()
        Dim Tbl As TableDef
        Dim fld As Field
        Dim lCount As Integer

        'See if it has already been executed 
        Tbl = dbRalsaVel.TableDefs("tblPortfolios")

        For lCount = 0 To Tbl.Fields.Count - 1
            fld = Tbl.Fields(lCount)
            If fld.Name = "LiquidityMultiple" Then Exit Sub
        Next

        dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN LiquidityMultiple DOUBLE")
        ' Every existing portfolio starts with a multiple of 5.
        dbRalsaVel.Execute("UPDATE tblPortfolios SET LiquidityMultiple = 5")

    End Sub

    Public Sub AddLiquidityAndZeroDayFieldsToProspectsTable()
        Dim Tbl As TableDef
        Dim fld As Field
        Dim lCount As Integer

        'See if it has already been executed 
        Tbl = dbRalsaVel.TableDefs("tblProspects")

        For lCount = 0 To Tbl.Fields.Count - 1
            fld = Tbl.Fields(lCount)
            If fld.Name = "Liquidity" Then Exit Sub
        Next

        dbRalsaVel.Execute("ALTER TABLE tblProspects ADD COLUMN Liquidity DOUBLE")
        dbRalsaVel.Execute("ALTER TABLE tblProspects ADD COLUMN ZeroVolumeDays LONG")
        ' Existing prospects start with 0 for both values, so they are not null for code that
        ' reads them.
        dbRalsaVel.Execute("UPDATE tblProspects SET Liquidity = 0, ZeroVolumeDays =0")

    End Sub

    Public Sub UpdateMarketsTable()
        ' No existence check is needed, because repeating these updates writes the same names
        ' again; if no row has the ID, nothing changes.
        dbRalsaVel.Execute("UPDATE tblMarkets SET MarketName = 'XASX' WHERE MarketID = 10")
        dbRalsaVel.Execute("UPDATE tblMarkets SET MarketName = 'ARCX' WHERE MarketID = 80")

    End Sub

    Public Sub AddMaxMarketValueField()
        Dim Tbl As TableDef
        Dim fld As Field
        Dim lCount As Integer

        'See if it has already been executed 
        Tbl = dbRalsaVel.TableDefs("tblMarkets")

        For lCount = 0 To Tbl.Fields.Count - 1
            fld = Tbl.Fields(lCount)
            If fld.Name = "MaxMarketValue" Then Exit Sub
        Next

        dbRalsaVel.Execute("ALTER TABLE tblMarkets ADD COLUMN MaxMarketValue DOUBLE")

        dbRalsaVel.Execute("UPDATE tblMarkets SET MaxMarketValue = 50000 WHERE MarketID = 10 or 30 or 40")
        ' Only the row with MarketID 20 gets the 300000 value.
        dbRalsaVel.Execute("UPDATE tblMarkets SET MaxMarketValue = 300000 WHERE MarketID = 20")


    End Sub

    Public Sub UpdateAutoCreateWatchList()
        ' Runs without any guard and sets AutoCreateSeries to 1 on every portfolio each time it is
        ' called.
        dbRalsaVel.Execute("UPDATE tblPortfolios SET AutoCreateSeries = 1")
    End Sub

    Public Sub AddFeeGroupTable()
        Dim lCount As Integer
        'See if it has already been executed 
        For lCount = 0 To dbRalsaVel.TableDefs.Count - 1
            ' This is an exact name match against every table definition in the database.
            If dbRalsaVel.TableDefs.Item(lCount).Name = "tblFeeGroups" Then Exit Sub
        Next

        ' ID is an AUTOINCREMENT primary key, so groups are numbered by the database.
        dbRalsaVel.Execute("CREATE TABLE tblFeeGroups(ID AUTOINCREMENT, FeeGroupName TEXT(255), CONSTRAINT tblFeeGroups_PK PRIMARY KEY(ID))")

    End Sub


    Public Sub AddFeeGroupIemsTable()
        Dim lCount As Integer

        'See if it has already been executed 
        For lCount = 0 To dbRalsaVel.TableDefs.Count - 1
            If dbRalsaVel.TableDefs.Item(lCount).Name = "tblFeeGroupItems" Then Exit Sub
        Next

        ' FeeGroupID and FeeID are LONG so they can hold the AUTOINCREMENT IDs of tblFeeGroups and
        ' tblFees. No foreign-key constraint is declared, so nothing in the database enforces
        ' those links.
        dbRalsaVel.Execute("CREATE TABLE [tblFeeGroupItems] (" & _
      "[ID] AUTOINCREMENT, " & _
      "[FeeGroupID] LONG, " & _
       "[FeeID] LONG, " & _
        "[InFeeTable1] YESNO, " & _
      "CONSTRAINT [PrimaryKey] PRIMARY KEY ([ID]))")

    End Sub


    Public Sub AddFeesTable()
        Dim lCount As Integer

        'See if it has already been executed 
        For lCount = 0 To dbRalsaVel.TableDefs.Count - 1
            If dbRalsaVel.TableDefs.Item(lCount).Name = "tblFees" Then Exit Sub
        Next

        ' The MEMO column XMLFeeItems holds text longer than the 255-character limit of the TEXT
        ' columns.
        dbRalsaVel.Execute("CREATE TABLE [tblFees] (" & _
      "[ID] AUTOINCREMENT, " & _
      "[FeeName] Text(255), " & _
       "[FeeType] Text(255), " & _
        "[TransactionType] Text(255), " & _
         "[XMLFeeItems] MEMO, " & _
      "CONSTRAINT [PrimaryKey] PRIMARY KEY ([ID]))")

    End Sub

    Public Sub AddFeeIDToPortfolioTable()
        Dim Tbl As TableDef
        Dim fld As Field
        Dim lCount As Integer

        'See if it has already been executed 
        Tbl = dbRalsaVel.TableDefs("tblPortfolios")

        For lCount = 0 To Tbl.Fields.Count - 1
            fld = Tbl.Fields(lCount)
            If fld.Name = "FeeGroupID" Then Exit Sub
        Next

        ' No UPDATE follows, so existing portfolios keep a null FeeGroupID until something else
        ' sets it.
        dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN FeeGroupID LONG")


    End Sub

    Public Sub AddUSAMarketIDs()
        Dim Rst As Recordset
        Dim sSQL As String

        'Check first if the NASDAQ market exists
        sSQL = "SELECT * FROM tblMarkets WHERE MarketName ='XNAS'"

        ' Each market is looked up by name, and an empty result (EOF) is the only case that
        ' inserts a row.
        Rst = dbRalsaVel.OpenRecordset(sSQL)

        If Rst.EOF Then
            ' The VALUES list is positional, so it depends on tblMarkets having exactly these five
            ' columns in this order. The quoted numbers are converted by Jet to the column types.
            dbRalsaVel.Execute("INSERT INTO tblMarkets Values('50','XNAS','USD$','$', '50000')")
        End If

        Rst.Close()
        'Check first if the NYSE market exists
        sSQL = "SELECT * FROM tblMarkets WHERE MarketName ='XNYS'"

        Rst = dbRalsaVel.OpenRecordset(sSQL)

        If Rst.EOF Then
            dbRalsaVel.Execute("INSERT INTO tblMarkets Values('60','XNYS','USD$','$', '50000')")
        End If

        Rst.Close()
        'Check first if the NYSE MKT market exists
        sSQL = "SELECT * FROM tblMarkets WHERE MarketName ='XASE'"

        Rst = dbRalsaVel.OpenRecordset(sSQL)

        If Rst.EOF Then
            dbRalsaVel.Execute("INSERT INTO tblMarkets Values('70','XASE','USD$','$', '50000')")
        End If

        Rst.Close()
        'Check first if the NYSE Arca market exists
        sSQL = "SELECT * FROM tblMarkets WHERE MarketName ='ARCX'"

        Rst = dbRalsaVel.OpenRecordset(sSQL)

        If Rst.EOF Then
            ' UpdateMarketsTable renames MarketID 80 to ARCX, so a row it renamed is found here
            ' and not inserted again.
            dbRalsaVel.Execute("INSERT INTO tblMarkets Values('80','ARCX','USD$','$', '50000')")
        End If

        Rst.Close()
        'Check first if the USA market exists
        sSQL = "SELECT * FROM tblMarkets WHERE MarketName ='USA'"
        Rst = dbRalsaVel.OpenRecordset(sSQL)
        If Rst.EOF Then
            dbRalsaVel.Execute("INSERT INTO tblMarkets Values('40','USA','USD$','$', '50000')")
        End If

        Rst.Close()

    End Sub

End Class
