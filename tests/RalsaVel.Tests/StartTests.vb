Imports System.IO
Imports System.Reflection

<TestClass()> Public Class StartTests

    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
    Private Const StartUpKey As String = "HKEY_CURRENT_USER\GPS\StartUp"

    Private Shared ReadOnly Property Splash As frmSplash
        Get
            Return RalsaVel.My.MyProject.Forms.frmSplash
        End Get
    End Property

    ''' <summary>
    ''' Runs the program's (private) method of form, e.g. an event handler as its control would.
    ''' </summary>
    Private Shared Sub Run(ByVal form As Object, ByVal method As String, ByVal ParamArray args() As Object)
        form.GetType().GetMethod(method, Flags).Invoke(form, args)
    End Sub

    ''' <summary>
    ''' A copy of the price stand-in's sample folder, for jobs that change or move the price files.
    ''' </summary>
    Private Shared Function CopyPrices() As String
        Dim source As String = Path.Combine(RepoRoot, "stubs", "PriceData")
        Dim folder As String = Path.Combine(Path.GetTempPath(), "RalsaVelPrices" & Guid.NewGuid().ToString("N"))
        For Each f As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            Directory.CreateDirectory(Path.GetDirectoryName(folder & f.Substring(source.Length)))
            File.Copy(f, folder & f.Substring(source.Length))
        Next
        Return folder
    End Function

    ''' <summary>
    ''' Pumps the program's events until done() holds (at most seconds).
    ''' </summary>
    Private Shared Function WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return done()
    End Function

    ''' <summary>
    ''' Runs action on the dialog the program shows next (with ShowDialog): a form of type T, or the
    ''' form of a common dialog.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal action As Action(Of T), Optional ByVal dlg As CommonDialog = Nothing)
        Dim tmr As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler tmr.Tick,
            Sub()
                Dim frm As Form = If(dlg Is Nothing, Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible),
                                     CType(GetType(CommonDialog).GetField("form", Flags).GetValue(dlg), Form))
                If frm Is Nothing OrElse Not frm.Visible Then Return
                tmr.Dispose()
                action(CType(frm, T))
            End Sub
    End Sub

    ''' <summary>
    ''' Clicks button (a private field of the common dialog dlg) once text is set in its field box.
    ''' </summary>
    Private Shared Sub Choose(ByVal dlg As CommonDialog, ByVal box As String, ByVal text As String, ByVal button As String)
        OnDialog(Of Form)(
            Sub(frm)
                Dim owner As Type = If(TypeOf dlg Is FileDialog, GetType(FileDialog), dlg.GetType())
                If box IsNot Nothing Then CType(owner.GetField(box, Flags).GetValue(dlg), Control).Text = text
                If TypeOf dlg Is FolderBrowserDialog Then CType(dlg, FolderBrowserDialog).SelectedPath = text
                CType(owner.GetField(button, Flags).GetValue(dlg), Button).PerformClick()
            End Sub, dlg)
    End Sub

    ''' <summary>
    ''' Makes xdg-open hand whatever the program opens to a script that notes it; returns the note file.
    ''' </summary>
    Private Shared Function NoteOpened() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "RalsaVelOpen" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "open.sh"), "echo ""$1"" >> """ & Path.Combine(folder, "opened.txt") & """" & vbLf)
        Environment.SetEnvironmentVariable("BROWSER", "sh " & Path.Combine(folder, "open.sh"))
        Return Path.Combine(folder, "opened.txt")
    End Function

    Private Shared Function Opened(ByVal noteFile As String, Optional ByVal count As Integer = 1) As String()
        WaitFor(Function() File.Exists(noteFile) AndAlso File.ReadAllLines(noteFile).Length >= count)
        Return File.ReadAllLines(noteFile)
    End Function

    ''' <summary>
    ''' Adds a row to a table through the program's DAO, as older versions of the program left it.
    ''' </summary>
    Private Shared Sub AddRow(ByVal table As String, ByVal ParamArray fieldsAndValues() As Object)
        Dim rs As DAO.Recordset = dbRalsaVel.OpenRecordset(table)
        rs.AddNew()
        For i As Integer = 0 To fieldsAndValues.Length - 1 Step 2
            rs.Fields(CStr(fieldsAndValues(i))).Value = fieldsAndValues(i + 1)
        Next
        rs.Update()
        rs.Close()
    End Sub

    ''' <summary>
    ''' A fresh database is opened and upgraded, cleaned and initialised twice in a row, as on
    ''' two starts; the upgrade steps leave their tables and rows, the start clears the leftover
    ''' entries of tblMiscEntries, and a blank database asks for a portfolio (only File is usable).
    ''' </summary>
    <TestMethod()> Public Sub StartUpgradesABlankDatabaseAndRunsAgain()
        Dim dbFile As String = StartProgram()
        Assert.IsTrue(g_bBlankDB)
        Assert.AreEqual(160L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblATRVERiskTables"))
        Dim coefficients As Object = ReadValue(dbFile, "SELECT COUNT(*) FROM tblCoefficients")
        Assert.IsTrue(CLng(coefficients) > 0)
        Assert.IsTrue(g_EquitiesList.Count > 0, "the price lists are loaded")
        Assert.IsFalse(Splash.mmuPort.Enabled Or Splash.mmuTrans.Enabled Or Splash.mmuFileChangePort.Enabled)
        Assert.IsTrue(Splash.File.Enabled And Splash.mmuFileNewPort.Enabled)

        AddRow("tblMiscEntries", "ID", 30, "TheLong", 1)
        StartProgram(dbFile)
        Assert.AreEqual(0L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblMiscEntries WHERE ID = 30"))
        Assert.AreEqual(coefficients, ReadValue(dbFile, "SELECT COUNT(*) FROM tblCoefficients"))
        Assert.AreEqual(160L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblATRVERiskTables"))

        ' Buys left without an asset take the asset of their own exchange, also where two
        ' exchanges list the same code.
        Dim prices As String = CopyPrices()
        File.WriteAllText(Path.Combine(prices, "USA.ngdb"), "AssetID,Code,Name,Exchange,GICS,ICB" & vbLf & "2001,CTM,Contoso Mining Inc,NASDAQ,15104020,1775" & vbLf)
        ngDB = New pdu.dataapi.PduApi(prices)
        AddRow("tblBuys", "ShareCode", "CTM", "ExchangeID", 10)
        AddRow("tblBuys", "ShareCode", "CTM", "ExchangeID", 40)
        Assert.IsTrue(InsertAssetID(dbRalsaVel))
        Assert.AreEqual("10:1001:0,40:2001:4", ReadValue(dbFile, "SELECT group_concat(ExchangeID || ':' || AssetID || ':' || DB) FROM (SELECT * FROM tblBuys ORDER BY ExchangeID)"))
    End Sub

    ''' <summary>
    ''' Rule: in-house, a database file that does not exist is refused at start-up and the
    ''' splash offers its database picker.
    ''' </summary>
    <TestMethod()> Public Sub MissingDatabaseIsRefused()
        g_bInHouse = True
        Try
            Assert.IsFalse(CheckDBIsOK(True, Path.Combine(Path.GetTempPath(), "NoSuchTradeMaster.mdb")))
            Dim splashForm As frmMainSplash = RalsaVel.My.MyProject.Forms.frmMainSplash
            Assert.AreEqual("Please select a RalsaVel database.", splashForm.lblMessage.Text)
            Assert.IsTrue(splashForm.cmdDBLocation.Enabled)
        Finally
            g_bInHouse = False
        End Try
    End Sub

    ''' <summary>
    ''' The splash refuses a stored database whose name is not a TradeMaster one with the
    ''' program's message and offers its picker; a file picked there is checked the same way, and a
    ''' refused one is not stored as the database location.
    ''' </summary>
    <TestMethod()> Public Sub SplashPickerRefusesAFileNotNamedTradeMaster()
        Dim dbFile As String = StartProgram()
        Dim other As String = g_sDBLocation & "Accounts.mdb"
        File.Copy(dbFile, other)
        Dim splashForm As frmMainSplash = RalsaVel.My.MyProject.Forms.frmMainSplash
        Dim stored As Object = Microsoft.Win32.Registry.GetValue(StartUpKey, "DatabaseName", Nothing)
        Using answers As New MessageBoxAnswerer()
            Assert.IsFalse(splashForm.CheckStartUpOptions(other))
            Assert.IsTrue(splashForm.cmdDBLocation.Enabled)
            Choose(Splash.OpenFileDialog1, "fileNameComboBox", Path.GetFullPath(other), "openSaveButton")
            Run(splashForm, "cmdDBLocation_Click", Nothing, EventArgs.Empty)
            Assert.AreEqual(2, answers.Texts.Count)
            StringAssert.StartsWith(answers.Texts(1), "The file selected is not a recognised GALDEVIO3 TradeMaster database.")
        End Using
        Assert.AreEqual(stored, Microsoft.Win32.Registry.GetValue(StartUpKey, "DatabaseName", Nothing))
    End Sub

    ''' <summary>
    ''' Behind the licence: an older database's buys get their price-database IDs, the
    ''' portfolio is valued at the latest closes, and the main window shows the prices' date and the
    ''' portfolio's menus.
    ''' </summary>
    <TestMethod()> Public Sub StartValuesThePortfolioAndShowsThePricesDate()
        Dim dbFile As String = StartProgram()
        Dim id As Integer = NewPortfolio("Start One")
        AddRow("tblAdjustments", "PortfolioID", id, "TypeID", 10, "Date", #10/1/2026#, "Amount", 10000)
        AddRow("tblBuys", "PortfolioID", id, "ShareCode", "TSE", "ExchangeID", 10, "TransactionDate", #10/1/2026#, "Quantity", 1000, "Price", 1.0, "Brokerage", 20, "MVR", 0)
        AddRow("tblProspects", "PortfolioID", id, "AssetID", -1)

        InsertAssetID(dbRalsaVel)
        ConvertSectorIDToName(dbRalsaVel)
        UpdateProspectsTable(dbRalsaVel)
        RalsaVel.My.MyProject.Forms.frmMainSplash.LoadData()
        Splash.GetPricesAsAtDate()
        SetVariableMenuItems()

        Assert.AreEqual(1004L, ReadValue(dbFile, "SELECT AssetID FROM tblBuys WHERE ShareCode = 'TSE' AND DB = 0"))
        Assert.AreEqual(0L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblProspects"))
        Assert.AreEqual(10000 - 1020 + 1276, g_fPortfolioValue, 0.001)
        StringAssert.EndsWith(Splash.Text, " - Start One - Prices as of Friday, 11 December 2026")
        Assert.IsTrue(Splash.mmuPort.Enabled And Splash.mmuDiviView.Available)
        Assert.IsFalse(Splash.menuRiskWarning.Available)
    End Sub

    ''' <summary>
    ''' On exit (OnEnd, after the database is closed) the temporary files are removed and
    ''' frmCompact compacts the database file in place, keeping its data.
    ''' </summary>
    <TestMethod()> Public Sub ExitRemovesTempFilesAndCompactsTheDatabase()
        Dim dbFile As String = StartProgram()
        g_ALTALIXMyDocsFolder = g_sDBLocation
        Directory.CreateDirectory(g_sDBLocation & "RalsaVel\Temp")
        File.WriteAllText(g_sDBLocation & "RalsaVel\Temp\exports1.csv", "Code")
        Dim gone As Integer = 99
        For i As Integer = 1 To 200
            AddRow("tblBuys", "PortfolioID", gone, "Comments", New String("x"c, 240))
        Next
        DeletePortfolioData(gone)
        Assert.IsTrue(CLng(ReadValue(dbFile, "PRAGMA freelist_count")) > 0)
        Dim size As Long = New FileInfo(dbFile).Length

        dbRalsaVel.Close()
        dbRalsaVel = Nothing
        DeleteTempFiles()
        RalsaVel.My.MyProject.Forms.frmCompact.ShowDialog()

        Assert.IsFalse(Directory.Exists(g_sDBLocation & "RalsaVel\Temp"))
        Assert.AreEqual(0L, ReadValue(dbFile, "PRAGMA freelist_count"))
        Assert.IsTrue(New FileInfo(dbFile).Length < size)
        Assert.IsFalse(File.Exists(g_sDBLocation & "CompactDatabase.mdb"))
        Assert.AreEqual(160L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblATRVERiskTables"))
    End Sub

    ''' <summary>
    ''' Closing a window stores its size in tblFormSize, one row per window, and the next
    ''' opening restores it; the main window stores its size as it closes.
    ''' </summary>
    <TestMethod()> Public Sub WindowSizesAreRemembered()
        Dim dbFile As String = StartProgram()
        For Each width As Integer In {760, 700}
            Dim view As New frmAdjustView
            view.Show()
            view.Size = New Drawing.Size(width, 480)
            view.Close()
        Next
        Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblFormSize WHERE FormName = 'frmAdjustView'"))
        Dim reopened As New frmAdjustView
        reopened.Show()
        Assert.AreEqual(New Drawing.Size(700, 480), reopened.Size)
        reopened.Close()

        Splash.Size = New Drawing.Size(900, 600)
        Run(Splash, "frmSplash_FormClosing", Nothing, New FormClosingEventArgs(CloseReason.UserClosing, False))
        Dim w, h As Integer
        Assert.IsTrue(SavedFormSize("frmSplash", w, h))
        Assert.AreEqual(900, w)
        Assert.AreEqual(600, h)
    End Sub

    ''' <summary>
    ''' Options › Database Location and Installation Location hand their folders to the
    ''' desktop to open.
    ''' </summary>
    <TestMethod()> Public Sub DatabaseAndInstallationFoldersAreOpened()
        StartProgram()
        Dim note As String = NoteOpened()
        Splash.mmuDBLocation_Click(Nothing, EventArgs.Empty)
        Splash.mmuInstallLocation_Click(Nothing, EventArgs.Empty)
        CollectionAssert.AreEquivalent({Path.GetFullPath(g_sDBLocation), RalsaVel.My.Application.Info.DirectoryPath}, Opened(note, 2))
    End Sub

    ''' <summary>
    ''' Options › Change Database opens, checks and loads another database file, makes its
    ''' portfolio current and stores its location for the next start.
    ''' </summary>
    <TestMethod()> Public Sub ChangeDatabaseLoadsAnotherFile()
        Dim other As String = StartProgram()
        NewPortfolio("Other One")
        StartProgram()
        Dim storedLocation As Object = If(Microsoft.Win32.Registry.GetValue(StartUpKey, "DatabaseLocation", ""), "")
        Dim storedName As Object = If(Microsoft.Win32.Registry.GetValue(StartUpKey, "DatabaseName", ""), "")
        Try
            Using answers As New MessageBoxAnswerer()
                Choose(Splash.OpenFileDialog1, "fileNameComboBox", Path.GetFullPath(other), "openSaveButton")
                Splash.mmuChangeDB_Click(Nothing, EventArgs.Empty)
                WaitFor(Function() Not Splash.bgwStockRename.IsBusy)
                Assert.AreEqual(0, answers.Texts.Count, String.Join(" | ", answers.Texts))
            End Using
            Assert.AreEqual(Path.GetFullPath(other), Path.GetFullPath(g_sDBLocation & g_sDBName))
            Assert.AreEqual("Other One", tPortSettings.PortfolioName)
            Assert.IsFalse(g_bBlankDB)
            StringAssert.Contains(Splash.Text, " - Other One - Prices as of ")
            Assert.AreEqual(g_sDBLocation, Microsoft.Win32.Registry.GetValue(StartUpKey, "DatabaseLocation", ""))
            Assert.AreEqual(g_sDBName, Microsoft.Win32.Registry.GetValue(StartUpKey, "DatabaseName", ""))
        Finally
            Microsoft.Win32.Registry.SetValue(StartUpKey, "DatabaseLocation", storedLocation)
            Microsoft.Win32.Registry.SetValue(StartUpKey, "DatabaseName", storedName)
        End Try
    End Sub

    ''' <summary>
    ''' Error path: a file that is not a database is refused with the program's message, and
    ''' the database in use stays open.
    ''' </summary>
    <TestMethod()> Public Sub ChangeDatabaseRefusesAFileThatIsNotADatabase()
        Dim dbFile As String = StartProgram()
        Dim broken As String = g_sDBLocation & "BrokenTradeMaster.mdb"
        File.WriteAllText(broken, "not a database")
        Using answers As New MessageBoxAnswerer()
            Choose(Splash.OpenFileDialog1, "fileNameComboBox", Path.GetFullPath(broken), "openSaveButton")
            Splash.mmuChangeDB_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual(1, answers.Texts.Count)
            StringAssert.Contains(answers.Texts(0), "in procedure OpenAppDatabase")
        End Using
        Assert.AreEqual(dbFile, g_sDBLocation & g_sDBName)
        Assert.AreEqual(160, dbRalsaVel.OpenRecordset("SELECT COUNT(*) AS N FROM tblATRVERiskTables").Fields("N").Value)
    End Sub

    ''' <summary>
    ''' Options › Reload Price Data reads the price lists again (a newly listed share is
    ''' found), with the menus off meanwhile and back as they were, then says so.
    ''' </summary>
    <TestMethod()> Public Sub ReloadPriceDataReadsTheListsAgain()
        StartProgram()
        Dim prices As String = CopyPrices()
        ngDB = New pdu.dataapi.PduApi(prices)
        File.AppendAllText(Path.Combine(prices, "AUS.ngdb"), "1005,WWI,Wide World Importers Ltd,Australian Securities Exchange,25503020,5373" & vbLf)
        Using answers As New MessageBoxAnswerer()
            Splash.mmuHelpReload_Click(Nothing, EventArgs.Empty)
            Assert.IsFalse(Splash.File.Enabled)
            Assert.IsTrue(WaitFor(Function() answers.Texts.Count = 1))
            Assert.AreEqual("Data successfully reloaded", answers.Texts(0))
        End Using
        Assert.IsTrue(g_EquitiesList.Exists(Function(a) a.Code = "WWI"))
        Assert.AreEqual(5, g_EquitiesList.Count, "the lists are read afresh, not appended to")
        Assert.IsTrue(Splash.File.Enabled)
        Assert.IsFalse(Splash.mmuPort.Enabled)
    End Sub

    ''' <summary>
    ''' Research › price database location refuses a folder without the licensed price
    ''' databases (the program's message; the old folder stays), and loads from one that has them.
    ''' </summary>
    <TestMethod()> Public Sub PriceDatabaseLocationIsCheckedThenLoaded()
        StartProgram()
        Dim before As String = g_NorgateDBLocation
        Dim prices As String = CopyPrices()
        Dim empty As String = Path.Combine(prices, "AUS")
        Using answers As New MessageBoxAnswerer("Yes", "OK", "Yes")
            Choose(Splash.FolderDialog1, Nothing, empty, "okButton")
            Splash.mmuMM2Location_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual(before, g_NorgateDBLocation)
            Assert.IsTrue(ngDB.DBAvailable(pdu.dataapi.Database.AUS))
            Choose(Splash.FolderDialog1, Nothing, prices, "okButton")
            Splash.mmuMM2Location_Click(Nothing, EventArgs.Empty)
            Assert.IsTrue(WaitFor(Function() answers.Texts.Count = 4))
            Assert.AreEqual("Unable to locate the XASX database. Please download the ASE database via the GPS Data Downloader.", answers.Texts(1))
            Assert.AreEqual("Data successfully reloaded", answers.Texts(3))
        End Using
        Assert.AreEqual(prices & "\", g_NorgateDBLocation)
    End Sub

    ''' <summary>
    ''' Help › Contents hands the help file shipped beside the program to the viewer.
    ''' </summary>
    <TestMethod()> Public Sub HelpContentsOpensTheHelpFile()
        Dim note As String = NoteOpened()
        Using New InstalledFiles("TradeMasterHelp.chm")
            Splash.mmuHelpCont_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual(Path.Combine(Application.StartupPath, "TradeMasterHelp.chm"), Opened(note).Single())
        End Using
    End Sub

    ''' <summary>
    ''' A leveraged portfolio (from before the warning existed, so it is on) gets the CFD
    ''' risk warning menu item and is offered the warning; ticking "don't show again" is saved to
    ''' tblPortfolios, so it is not offered again. Help › CFD Risk Warning shows the warning shipped
    ''' beside the program without the box, or the program's message when the file is missing.
    ''' </summary>
    <TestMethod()> Public Sub CFDRiskWarningIsShownAndCanBeTurnedOff()
        Dim dbFile As String = StartProgram()
        Dim id As Integer = NewPortfolio("Lever One")
        ReadValue(dbFile, "UPDATE tblPortfolios SET IsLeverage = 1, ShowCFDRiskWarning = -1 WHERE ID = " & id)
        GetGlobalSettings()
        SetVariableMenuItems()
        Assert.IsTrue(Splash.menuRiskWarning.Available)
        Dim saved As String = constCFDRiskWarningFileName
        Dim installed As New InstalledFiles("CFDRiskWarning.rtf")
        Try
            constCFDRiskWarningFileName = g_sDBLocation & "CFDRiskWarning.rtf"
            Using answers As New MessageBoxAnswerer()
                Run(Splash, "menuRiskWarning_Click", Nothing, EventArgs.Empty)
                Assert.AreEqual("Could not locate the Risk Warning file", answers.Texts.Single())
            End Using
            constCFDRiskWarningFileName = saved
            OnDialog(Of frmRiskWarning)(
                Sub(frm)
                    StringAssert.Contains(frm.rtbRiskWarning.Text, "losses can exceed the money deposited")
                    StringAssert.Contains(frm.rtbRiskWarning.Text, "http://www.fabrikam.example/cfd-risks")
                    Assert.IsFalse(frm.chkDontShow.Visible)
                    frm.btnCancel.PerformClick()
                End Sub)
            Run(Splash, "menuRiskWarning_Click", Nothing, EventArgs.Empty)

            Dim warning As New CFDRiskWarning With {.FileName = constCFDRiskWarningFileName}
            Assert.IsTrue(warning.ShowCFDRiskWarning(tPortSettings.Leveraged, tPortSettings.ShowCFDRiskWarning))
            OnDialog(Of frmRiskWarning)(
                Sub(frm)
                    frm.chkDontShow.Checked = True
                    frm.btnCancel.PerformClick()
                End Sub)
            Call New frmRiskWarning(warning.FileName, True).ShowDialog()
            Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblPortfolios WHERE ShowCFDRiskWarning = 0 AND ID = " & id))
            GetGlobalSettings()
            Assert.IsFalse(warning.ShowCFDRiskWarning(tPortSettings.Leveraged, tPortSettings.ShowCFDRiskWarning))
        Finally
            constCFDRiskWarningFileName = saved
            installed.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Help › About shows the version, title and company, its website label hands the site
    ''' to the browser, and a click closes it.
    ''' </summary>
    <TestMethod()> Public Sub AboutShowsVersionTitleAndCompany()
        StartProgram()
        Dim note As String = NoteOpened()
        Dim v As Version = RalsaVel.My.Application.Info.Version
        Dim shown As String = Nothing
        OnDialog(Of frmMainSplash)(
            Sub(frm)
                shown = frm.lblVersion.Text & "|" & frm.lblTitle.Text & "|" & frm.lblCompany.Text
                Run(frm, "lblWebsite_Click", Nothing, EventArgs.Empty)
                Run(frm, "frmMainSplash_Click", Nothing, EventArgs.Empty)
            End Sub)
        Splash.mmuHelpAbout_Click(Nothing, EventArgs.Empty)
        Assert.AreEqual(v.Major & "." & v.Minor & ".0" & v.Build & "." & v.Revision & "|GALDEVIO3 TradeMaster|" & Chr(169) & " Fabrikam Research.", shown)
        Assert.AreEqual("http://www.fabrikam.example/", Opened(note).Single())
    End Sub

    ''' <summary>
    ''' The Lite upgrade link hands the vendor's contact page to the browser.
    ''' </summary>
    <TestMethod()> Public Sub LiteUpgradeLinkOpensTheContactPage()
        Dim note As String = NoteOpened()
        Run(Splash, "lblLiteUpgrade_Click", Nothing, EventArgs.Empty)
        Assert.AreEqual("http://www.tradingvendor.example/au/contact", Opened(note).Single())
    End Sub

    ''' <summary>
    ''' When the price files are updated, the main window waits for them to settle, reads the
    ''' new prices' date and revalues the portfolio at the new closes.
    ''' </summary>
    <TestMethod()> Public Sub UpdatedPriceFilesRevalueThePortfolio()
        StartProgram()
        Dim id As Integer = NewPortfolio("Watch One")
        Dim prices As String = CopyPrices()
        Environment.SetEnvironmentVariable("RALSAVEL_PRICEDATA", prices)
        ngDB = New pdu.dataapi.PduApi(prices)
        AddRow("tblAdjustments", "PortfolioID", id, "TypeID", 10, "Date", #10/1/2026#, "Amount", 10000)
        AddRow("tblBuys", "PortfolioID", id, "ShareCode", "TSE", "AssetID", 1004, "DB", 0, "ExchangeID", 10, "TransactionDate", #10/1/2026#, "Quantity", 1000, "Price", 1.0, "Brokerage", 20, "MVR", 0)
        Splash.GetPricesAsAtDate()
        Dim handle As IntPtr = Splash.Handle
        Run(Splash, "MonitorDBChange")

        For Each asset As String In {"1001", "1004"}
            File.AppendAllText(Path.Combine(prices, "AUS", asset & ".csv"), "2026-12-14,1.276,1.40,1.27,1.38,1000" & vbLf)
        Next
        File.WriteAllText(Path.Combine(prices, "AUS.ngdb"), File.ReadAllText(Path.Combine(prices, "AUS.ngdb")))

        Assert.IsTrue(WaitFor(Function() g_dPricesDate = #12/14/2026#, 60))
        Assert.AreEqual(10000 - 1020 + 1380, g_fPortfolioValue, 0.001)
        StringAssert.EndsWith(Splash.Text, " - Watch One - Prices as of Monday, 14 December 2026")
    End Sub

    ''' <summary>
    ''' An open trade whose share has been renamed in the price database takes the new code
    ''' and name; closed trades, and shares the price database does not know, keep theirs.
    ''' </summary>
    <TestMethod()> Public Sub RenamedCodesAreCarriedIntoOpenTrades()
        Dim dbFile As String = StartProgram()
        Dim id As Integer = NewPortfolio("Rename One")
        AddRow("tblBuys", "PortfolioID", id, "ShareCode", "NWTX", "ShareName", "Old Name", "AssetID", 1003, "DB", 0, "AllSold", False)
        AddRow("tblBuys", "PortfolioID", id, "ShareCode", "NWTX", "ShareName", "Old Name", "AssetID", 1003, "DB", 0, "AllSold", True)
        AddRow("tblBuys", "PortfolioID", id, "ShareCode", "GONE", "ShareName", "Gone Ltd", "AssetID", 9999, "DB", 0, "AllSold", False)
        Splash.CheckRenamesOnOpenTrades()
        Assert.IsTrue(WaitFor(Function() Not Splash.bgwStockRename.IsBusy))
        Assert.AreEqual("NWT|Northwind Traders Ltd", ReadValue(dbFile, "SELECT ShareCode || '|' || ShareName FROM tblBuys WHERE AllSold = 0 AND AssetID = 1003"))
        Assert.AreEqual("NWTX", ReadValue(dbFile, "SELECT ShareCode FROM tblBuys WHERE AllSold <> 0"))
        Assert.AreEqual("GONE", ReadValue(dbFile, "SELECT ShareCode FROM tblBuys WHERE AssetID = 9999"))
    End Sub

End Class
