<TestClass()> Public Class ScanImporterTests

    Private Const Header As String = "Code,SecurityId,SecurityName,ATRVE,ActionDate,Database,MarketRisk,SectorRisk,Sector,MarketCap,Signal,SignalPrice,ActionPrice"

    ''' <summary>
    ''' A scan export in the temporary folder: the given lines (the header first).
    ''' </summary>
    Private Shared Function ScanFile(ByVal ParamArray Lines() As String) As String
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "RalsaVelScan" & Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(file, Lines)
        Return file
    End Function

    ''' <summary>
    ''' The rows of a query, each row's r joined with " ; ".
    ''' </summary>
    Private Shared Function Rows(ByVal dbFile As String, ByVal sql As String) As String
        Return Convert.ToString(ReadValue(dbFile, "SELECT group_concat(r, ' ; ') FROM (" & sql & ")"))
    End Function

    ''' <summary>
    ''' Starts with a portfolio "Main" on the blank database's shipped signals.
    ''' </summary>
    Private Shared Function StartWithMainPortfolio() As String
        Dim dbFile As String = StartProgram()
        NewPortfolio("Main")
        Return dbFile
    End Function

    ''' <summary>
    ''' Create makes the test portfolio; Edit (the second click) sets two pyramids, the maximum
    ''' position size and risk % and a portfolio leverage of 1 in its profile. NewPortfolio answers
    ''' its own message boxes, so the answerer for the others starts after it.
    ''' </summary>
    Private Shared Function CreateAndEditPortfolio(ByVal f As frmScanImporter, ByVal steps As DialogSteps, ByVal MaxPosSize As String, ByVal PctRisk As String) As MessageBoxAnswerer
        NewPortfolio("Scan Test", Sub() DialogSteps.Click(f.cmdNew))
        Dim answers As New MessageBoxAnswerer()
        steps.Then(Of frmPortProfile)(Sub(p)
                                          Do While p.Timer1.Enabled : Application.DoEvents() : Loop
                                          p.txtMaxPyramids.Text = "2"
                                          p.txtMaxPosSize.Text = MaxPosSize
                                          p.txb_Pct_Risk.Text = PctRisk
                                          p.txtLeverage.Text = "1" : p.txtPortfolioLeverage.Text = "1"
                                          p.cmdOK.PerformClick()
                                      End Sub)
        DialogSteps.Click(f.cmdNew)
        Return answers
    End Function

    ''' <summary>
    ''' Research › Scan Importer creates a test portfolio (Create, then Edit) and imports a
    ''' scan as a portfolio: two buys sized by the money-management rules, a pyramid on a repeated
    ''' entry held to the maximum position size, a lighten of a third and an exit of all units (on the
    ''' IDs the buys got), and the capital as an injection two weeks before the first buy. View &amp;
    ''' Edit and the Financial Statement list the lighten (no exit signal of its name: 320) and the exit.
    ''' </summary>
    <TestMethod()> Public Sub ImportScanAsPortfolio()
        Dim dbFile As String = StartWithMainPortfolio()
        Dim file As String = ScanFile(Header,
                                      "CTM,1001,Contoso Mining Ltd,1.5,2026-09-15,0,LOW,LOW,Materials,5000000000,WCB2,42.18,42.18",
                                      "NWT,1003,Northwind Traders Ltd,3,2026-09-15,0,LOW,LOW,Industrials,800000000,WCB2,3.243,3.243",
                                      "CTM,1001,Contoso Mining Ltd,1.5,2026-10-01,0,LOW,LOW,Materials,5000000000,WCB2,41.46,41.46",
                                      "NWT,1003,Northwind Traders Ltd,3,2026-10-02,0,LOW,LOW,Industrials,800000000,Lighten,3.421,3.421",
                                      "CTM,1001,Contoso Mining Ltd,1.5,2026-10-20,0,LOW,LOW,Materials,5000000000,TSL,37.82,37.82")
        Dim splash As New frmSplash
        Dim answers As MessageBoxAnswerer = Nothing
        Using steps As New DialogSteps()
            steps.Then(Of frmScanImporter)(Sub(f)
                                               answers = CreateAndEditPortfolio(f, steps, "20", "1")
                                               f.txtImportFile.Text = file
                                               f.txtPositionSize.Text = "100000"
                                               DialogSteps.Click(f.cmdImport)
                                               DialogSteps.Click(f.cmdCancel)
                                           End Sub)
            splash.mmuImporter.PerformClick()
            Assert.IsTrue(steps.Done)
        End Using
        answers.Dispose()
        Assert.AreEqual("GALDEVIO3 scan import complete", answers.Texts.Last())
        splash.Dispose()
        Assert.AreEqual("Scan Test", tPortSettings.PortfolioName)
        Dim portfolio As String = " WHERE b.PortfolioID = " & tPortSettings.PortfolioID
        Assert.AreEqual("CTM:333:-1 ; NWT:2289:0", Rows(dbFile, "SELECT ShareCode || ':' || Quantity || ':' || AllSold AS r FROM tblBuys b" & portfolio & " ORDER BY ID"))
        Assert.AreEqual("CTM:151", Rows(dbFile, "SELECT b.ShareCode || ':' || p.Quantity AS r FROM tblPyramids p JOIN tblBuys b ON b.ID = p.BuyID" & portfolio))
        Assert.AreEqual("NWT:763:-1 ; CTM:484:0", Rows(dbFile, "SELECT b.ShareCode || ':' || s.Quantity || ':' || s.IsLighten AS r FROM tblSells s JOIN tblBuys b ON b.ID = s.BuyID" & portfolio & " ORDER BY s.ID"))
        Assert.AreEqual("10:100000:" & #9/1/2026#.ToOADate(), Rows(dbFile, "SELECT TypeID || ':' || Amount || ':' || Date AS r FROM tblAdjustments b" & portfolio))
        Dim listed As String = ""
        Using New MessageBoxAnswerer()
            Using WhenShown(Of frmAllTrades)(Sub(all)
                                                 all.TabControl1.SelectedIndex = 2
                                                 all.TabControl1.SelectedIndex = 3
                                                 listed = all.lvLightens.Items.Count & " " & all.lvSells.Items.Count
                                             End Sub)
                RalsaVel.My.MyProject.Forms.frmSplash.mmuTransEdit_Click(Nothing, EventArgs.Empty)
            End Using
            Using WhenShown(Of frmTransact)(Sub(frm) frm.Close())
                RalsaVel.My.MyProject.Forms.frmSplash.mmuPortState.PerformClick()
            End Using
        End Using
        Assert.AreEqual("1 1", listed)
        Assert.AreEqual("Lighten NWT DS Lighten ; Sell CTM TSL", Rows(dbFile, "SELECT Type || ' ' || ShareCode || ' ' || GALDEVIOCode AS r FROM tblTransactions WHERE Type IN ('Sell', 'Lighten') ORDER BY Date"))
    End Sub

    ''' <summary>
    ''' Trades: each entry is bought for the fixed position size (whole units, at the signal
    ''' price when there is no action price), an exit sells the open position, a security name
    ''' holding a comma is joined back, and the capital recorded is 100000.
    ''' </summary>
    <TestMethod()> Public Sub ImportScanAsTrades()
        Dim dbFile As String = StartWithMainPortfolio()
        Dim file As String = ScanFile(Header,
                                      "CTM,1001,Contoso Mining Ltd,1.5,2026-09-15,0,LOW,LOW,Materials,5000000000,WCB2,42.18,42.18",
                                      "FBK,1002,""Fabrikam Bank, Ltd"",3,2026-09-15,0,LOW,LOW,Banks,9000000000,WCB2,119.44,0",
                                      "CTM,1001,Contoso Mining Ltd,1.5,2026-10-20,0,LOW,LOW,Materials,5000000000,TSL,37.82,37.82")
        Dim frm As New frmScanImporter
        frm.Show()
        NewPortfolio("Scan Test", Sub() DialogSteps.Click(frm.cmdNew))
        Using answers As New MessageBoxAnswerer()
            frm.cboImportType.SelectedItem = "Trades"
            frm.txtImportFile.Text = file
            frm.txtPositionSize.Text = "5000"
            DialogSteps.Click(frm.cmdImport)
            Assert.AreEqual("GALDEVIO3 scan import complete", answers.Texts.Last())
        End Using
        Dim portfolio As String = " WHERE b.PortfolioID = " & tPortSettings.PortfolioID
        Assert.AreEqual("CTM:118:42.18:-1 ; FBK:41:119.44:0", Rows(dbFile, "SELECT ShareCode || ':' || Quantity || ':' || Price || ':' || AllSold AS r FROM tblBuys b" & portfolio & " ORDER BY ID"))
        Assert.AreEqual("Fabrikam Bank  Ltd", ReadValue(dbFile, "SELECT ShareName FROM tblBuys WHERE ShareCode = 'FBK'"))
        Assert.AreEqual("CTM:118:37.82", Rows(dbFile, "SELECT b.ShareCode || ':' || s.Quantity || ':' || s.Price AS r FROM tblSells s JOIN tblBuys b ON b.ID = s.BuyID" & portfolio))
        Assert.AreEqual(100000D, ReadValue(dbFile, "SELECT Amount FROM tblAdjustments b" & portfolio))
        frm.Close()
    End Sub

    ''' <summary>
    ''' Cash check: in Portfolio mode a buy that the cash left after the open positions can't
    ''' cover is not taken.
    ''' </summary>
    <TestMethod()> Public Sub PortfolioImportSkipsBuysTheCashCannotCover()
        Dim dbFile As String = StartWithMainPortfolio()
        Dim file As String = ScanFile(Header,
                                      "CTM,1001,Contoso Mining Ltd,1,2026-09-15,0,LOW,LOW,Materials,5000000000,WCB2,42.18,42.18",
                                      "NWT,1003,Northwind Traders Ltd,1,2026-09-15,0,LOW,LOW,Industrials,800000000,WCB2,3.243,3.243")
        Dim frm As New frmScanImporter
        frm.Show()
        Using steps As New DialogSteps(), answers As MessageBoxAnswerer = CreateAndEditPortfolio(frm, steps, "60", "5")
            frm.txtImportFile.Text = file
            frm.txtPositionSize.Text = "100000"
            DialogSteps.Click(frm.cmdImport)
            Assert.AreEqual("GALDEVIO3 scan import complete", answers.Texts.Last())
        End Using
        Assert.AreEqual("CTM:1422", Rows(dbFile, "SELECT ShareCode || ':' || Quantity AS r FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID))
        frm.Close()
    End Sub

    ''' <summary>
    ''' Cash check of a pyramid: the pyramid is taken when the cash left covers the pyramid itself,
    ''' though not the first buy of its share.
    ''' </summary>
    <TestMethod()> Public Sub PortfolioImportChecksTheCashForThePyramidItself()
        Dim dbFile As String = StartWithMainPortfolio()
        Dim file As String = ScanFile(Header,
                                      "CTM,1001,Contoso Mining Ltd,1.5,2026-09-15,0,LOW,LOW,Materials,5000000000,WCB2,42.18,42.18",
                                      "NWT,1003,Northwind Traders Ltd,1.5,2026-09-15,0,LOW,LOW,Industrials,800000000,WCB2,3.243,3.243",
                                      "FBK,1002,Fabrikam Bank Ltd,1.5,2026-09-15,0,LOW,LOW,Banks,9000000000,WCB2,117.54,117.54",
                                      "CTM,1001,Contoso Mining Ltd,1.5,2026-10-01,0,LOW,LOW,Materials,5000000000,WCB2,41.46,41.46")
        Dim frm As New frmScanImporter
        frm.Show()
        Using steps As New DialogSteps(), answers As MessageBoxAnswerer = CreateAndEditPortfolio(frm, steps, "40", "2")
            frm.txtImportFile.Text = file
            frm.txtPositionSize.Text = "100000"
            DialogSteps.Click(frm.cmdImport)
            Assert.AreEqual("GALDEVIO3 scan import complete", answers.Texts.Last())
        End Using
        Dim portfolio As String = " WHERE b.PortfolioID = " & tPortSettings.PortfolioID
        Assert.AreEqual("CTM:667 ; NWT:8680 ; FBK:239", Rows(dbFile, "SELECT ShareCode || ':' || Quantity AS r FROM tblBuys b" & portfolio & " ORDER BY ID"))
        Assert.AreEqual("CTM:316", Rows(dbFile, "SELECT b.ShareCode || ':' || p.Quantity AS r FROM tblPyramids p JOIN tblBuys b ON b.ID = p.BuyID" & portfolio))
        frm.Close()
    End Sub

    ''' <summary>
    ''' MVR of the buys in a leveraged portfolio that forces MVR 100: a share bought while market
    ''' risk is high gets 100, another keeps the MVR of the portfolio's MVR file.
    ''' </summary>
    <TestMethod()> Public Sub PortfolioImportKeepsThePortfoliosMVRSettings()
        Dim dbFile As String = StartWithMainPortfolio()
        ListExchanges.Single().LeveragedEnabled = True
        Dim mvrFile As String = ScanFile("CTM,50", "NWT,50")
        Dim file As String = ScanFile(Header,
                                      "CTM,1001,Contoso Mining Ltd,1.5,2026-09-15,0,HIGH,LOW,Materials,5000000000,WCB2,42.18,42.18",
                                      "NWT,1003,Northwind Traders Ltd,3,2026-09-15,0,LOW,LOW,Industrials,800000000,WCB2,3.243,3.243")
        Dim frm As New frmScanImporter
        frm.Show()
        Using steps As New DialogSteps(), answers As MessageBoxAnswerer = CreateAndEditPortfolio(frm, steps, "20", "1")
            ReadValue(dbFile, "UPDATE tblPortfolios SET IsLeverage = 1, ForceMVR100 = 1, MVRFile = '" & mvrFile & "' WHERE ID = " & tPortSettings.PortfolioID)
            GetAllPortfolioValues(tPortSettings.PortfolioID)
            frm.txtImportFile.Text = file
            frm.txtPositionSize.Text = "100000"
            DialogSteps.Click(frm.cmdImport)
            Assert.AreEqual("GALDEVIO3 scan import complete", answers.Texts.Last())
        End Using
        Assert.AreEqual("CTM:100.0 ; NWT:50.0", Rows(dbFile, "SELECT ShareCode || ':' || MVR AS r FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " ORDER BY ID"))
        frm.Close()
    End Sub

    ''' <summary>
    ''' Checks and Cancel: no file, a missing file, no portfolio, no capital, a file in another
    ''' format and one without rows are refused with the importer's own messages; Cancel then deletes
    ''' the test portfolio and makes the previous one current again.
    ''' </summary>
    <TestMethod()> Public Sub ImportChecksItsFieldsAndCancelRestoresThePreviousPortfolio()
        Dim dbFile As String = StartWithMainPortfolio()
        Dim frm As New frmScanImporter
        frm.Show()
        Dim texts As New List(Of String)
        Using answers As New MessageBoxAnswerer()
            DialogSteps.Click(frm.cmdImport)
            frm.txtImportFile.Text = IO.Path.Combine(IO.Path.GetTempPath(), "NoSuchScan.csv")
            DialogSteps.Click(frm.cmdImport)
            frm.txtImportFile.Text = ScanFile(Header)
            DialogSteps.Click(frm.cmdImport)
            texts.AddRange(answers.Texts)
        End Using
        NewPortfolio("Scan Test", Sub() DialogSteps.Click(frm.cmdNew))
        Assert.AreEqual("Scan Test", frm.txtPortfolioName.Text)
        Using answers As New MessageBoxAnswerer()
            DialogSteps.Click(frm.cmdImport)
            frm.txtPositionSize.Text = "100000"
            DialogSteps.Click(frm.cmdImport)
            frm.txtImportFile.Text = ScanFile(Header.Replace("Signal,", "Signals,"))
            DialogSteps.Click(frm.cmdImport)
            CollectionAssert.AreEqual({"Please select a GALDEVIO3 scan results file to import.",
                                       "The selected GALDEVIO3 scan results file could not be found. Please select another GALDEVIO3 scan results file to import.",
                                       "Please create a portfolio for importing the GALDEVIO3 scan results.",
                                       "Please enter the initial capital for the portfolio",
                                       "There was an error reading the selected input file. Please resave the file from GPS and try again.",
                                       "The selected file is not in the required format." & vbLf & "Please resave the GALDEVIO3 scan results from within GPS and try again."},
                                      texts.Concat(answers.Texts).ToList())
            DialogSteps.Click(frm.cmdCancel)
        End Using
        Assert.IsFalse(frm.Visible)
        Assert.AreEqual("Main", tPortSettings.PortfolioName)
        Assert.AreEqual("Main", ReadValue(dbFile, "SELECT group_concat(Name) FROM tblPortfolios"))
    End Sub

    ''' <summary>
    ''' The scan table holds the data rows only: the header line gives its columns, not a row.
    ''' </summary>
    <TestMethod()> Public Sub ScanTableLeavesTheHeaderLineOut()
        Dim table As Data.DataTable = New ScanImporter().ReadCSVFileIntoDataTable(ScanFile(Header,
                                      "CTM,1001,Contoso Mining Ltd,1.5,2026-09-15,0,LOW,LOW,Materials,5000000000,WCB2,42.18,42.18"))
        Assert.AreEqual(1, table.Rows.Count)
        Assert.AreEqual("CTM", table.Rows(0)("Code"))
    End Sub

End Class
