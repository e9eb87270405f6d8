Imports System.IO
Imports System.Net
Imports System.Reflection

''' <summary>
''' Drives the program's portfolio screens end to end: each test starts the program, creates
''' portfolios through NewPortfolio, clicks the forms' buttons, then checks the message-box texts,
''' the database rows and the global portfolio settings. Modal dialogs are handled through OnDialog,
''' which polls on a timer because the menu call that shows them blocks until they close. OpenTools
''' opens the tools form directly, after pointing the documents folder at the database location so
''' that exports and profiles land where the tests read them back. The download tests send the
''' program's web requests to a loopback port found by FreePort. Every global they change (default
''' proxy, in-house flag, GPS flag, XDG_CONFIG_HOME) is restored in a Finally block so later tests
''' start clean.
''' </summary>
<TestClass()> Public Class PortfolioTests

    ''' <summary>
    ''' Runs action on the program's form of type T once the program has shown it (with ShowDialog).
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal action As Action(Of T))
        ' The timer is armed before the caller makes the blocking menu call, so its Tick runs from
        ' the message loop that ShowDialog pumps; the form is looked for every 50 ms.
        Dim tmr As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler tmr.Tick,
            Sub()
                ' Only a visible form counts, so a form of type T that exists but is not yet shown
                ' is skipped and the next tick tries again.
                Dim frm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                If frm Is Nothing Then Return
                ' Disposing the timer before running the action stops further ticks, so the action
                ' runs once even when it pumps messages itself, as the DoEvents loops in
                ' ProfileEditIsSaved do.
                tmr.Dispose()
                action(frm)
            End Sub
    End Sub

    ''' <summary>
    ''' File › Portfolio Tools with name selected; the user's documents folder is the database's
    ''' temporary folder.
    ''' </summary>
    Private Shared Function OpenTools(ByVal name As String) As frmPortfolioTools
        ' Exports and profiles are written below the documents folder, and the tests later read
        ' them from under g_sDBLocation.
        g_ALTALIXMyDocsFolder = g_sDBLocation
        Dim tools As New frmPortfolioTools
        tools.Show()
        ' The tools' buttons act on the portfolio selected here, matched by its displayed name.
        tools.List1.SelectedItem = name
        Return tools
    End Function

    ''' <summary>
    ''' A port on this machine where nothing listens yet.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        ' Port 0 makes the operating system pick an unused loopback port; stopping the probe frees
        ' it again for the test's HttpListener, or leaves it with nothing listening to play an
        ' unreachable proxy.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' File › New Portfolio stores the profile with its exchange, system and risk table, and
    ''' makes it the current portfolio.
    ''' </summary>
    <TestMethod()> Public Sub NewPortfolioIsStoredAndMadeCurrent()
        Dim dbFile As String = StartProgram()
        Dim id As Integer = NewPortfolio("Growth One")
        ' One query checks every default that NewPortfolio stores; if any column differs, no row
        ' matches and the returned ID is not the expected one.
        Assert.AreEqual(CLng(id), ReadValue(dbFile, "SELECT ID FROM tblPortfolios WHERE Name = 'Growth One' AND MMSeriesName = 'GrowthOne' AND MarketID = 10 AND RiskTableID = 1 AND MoneyManagementRule = 1 AND PCT_RISK = 1 AND BROKERAGE = 20 AND MaxOpenPositions = 30"))
        ' TheLong of tblMiscEntries row 10 holds the current portfolio's ID, and the later tests
        ' use this same query to see which portfolio is current.
        Assert.AreEqual(CLng(id), ReadValue(dbFile, "SELECT TheLong FROM tblMiscEntries WHERE ID = 10"))
        Assert.AreEqual("XASX", tPortSettings.Exchange)
        Assert.IsFalse(g_bBlankDB)
    End Sub

    ''' <summary>
    ''' Rules: the name may not be empty nor repeat another portfolio's (in any case); the
    ''' exchange's defaults, when taken, fill the profile (its % risk too), which then saves.
    ''' </summary>
    <TestMethod()> Public Sub NewPortfolioRefusesAnEmptyOrTakenName()
        Dim dbFile As String = StartProgram()
        NewPortfolio("Growth One")
        Using answers As New MessageBoxAnswerer("OK", "Yes"), installed As New InstalledFiles("Profiles/Defaults_XASX_01.xml"),
              frm As New frmPortProfile(TransactionType.New_Entry)
            frm.Show()
            ' Messages are pumped until Timer1 stops, so whatever its ticks set up on the form is
            ' done before any button is pressed.
            Do While frm.Timer1.Enabled : Application.DoEvents() : Loop
            ' OK with the name still empty gives the first message, which the answerer's "OK"
            ' dismisses.
            frm.cmdOK.PerformClick()
            ' The lower-case spelling of an existing name checks that the duplicate test ignores
            ' case.
            frm.txtPortName.Text = "growth one"
            frm.cboSystem.SelectedItem = "GALDEVIO3"
            ' Picking the exchange asks whether to apply its defaults; the "Yes" answer loads them
            ' from the installed defaults file, which sets the 0.50 % risk checked next.
            frm.cboExchange.SelectedItem = "XASX"
            Assert.AreEqual("0.50", frm.txb_Pct_Risk.Text)
            frm.cmdOK.PerformClick()
            ' The order is: empty name, the defaults question, the defaults loaded, then the
            ' refused duplicate name.
            CollectionAssert.AreEqual({"Please enter a Portfolio Name", "Would you like to apply the defaults settings for the XASX exchange?",
                "Default settings for XASX exchange successfully loaded",
                "The portfolio with the name 'growth one' already exists." & vbLf & vbLf & "Please enter a new portfolio name."}, answers.Texts)
            ' Still one portfolio, so the refused duplicate wrote nothing.
            Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblPortfolios"))
            frm.txtPortName.Text = "Growth Two" : frm.txtMMSeriesName.Text = "GrowthTwo" : frm.cboRiskTables.SelectedIndex = 0
            frm.txtBrokerage.Text = "20" : frm.txtBrokPer.Text = "0.1" : frm.txtBrokAbove.Text = "20000"
            frm.cmdOK.PerformClick()
            ' A fifth text would mean the valid save was refused; the last text is shown if the
            ' assertion fails.
            Assert.AreEqual(4, answers.Texts.Count, answers.Texts.Last())
        End Using
        ' The 0.50 taken from the defaults file, not the new-portfolio 1, is what got saved.
        Assert.AreEqual(0.5, ReadValue(dbFile, "SELECT PCT_RISK FROM tblPortfolios WHERE Name = 'Growth Two'"))
    End Sub

    ''' <summary>
    ''' Portfolio › Profile shows the saved settings and stores changed ones and another risk
    ''' table; each Default button fills its section from the exchange's defaults file.
    ''' </summary>
    <TestMethod()> Public Sub ProfileEditIsSaved()
        Dim dbFile As String = StartProgram()
        Dim id As Integer = NewPortfolio("Growth One")
        Using answers As New MessageBoxAnswerer(), installed As New InstalledFiles("Profiles/Defaults_XASX_01.xml")
            OnDialog(Of frmPortProfile)(
                Sub(frm)
                    ' The same wait as in the new-portfolio test, now inside the dialog's own
                    ' message loop.
                    Do While frm.Timer1.Enabled : Application.DoEvents() : Loop
                    Assert.AreEqual("XASX", frm.cboExchange.Text)
                    Assert.AreEqual("Default XASX SIROC 21:08", frm.cboRiskTables.Text)
                    ' OnNodeMouseClick is protected, so reflection is used to run the form's
                    ' NodeMouseClick handling as for a left click on the Pyramids node.
                    GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.TV1,
                        {New TreeNodeMouseClickEventArgs(frm.TV1.Nodes.Find("Pyramids", True)(0), MouseButtons.Left, 1, 0, 0)})
                    ' The value 7 is written into a field of each section so the assertion below
                    ' can show that every Default button overwrote its section.
                    frm.txtMaxPyramids.Text = "7" : frm.txtMaxLightens.Text = "7" : frm.txtCat2Low.Text = "7" : frm.txb_atrve_high.Text = "7"
                    frm.chkForceLev1.Checked = True : frm.txtMaxPosSize.Text = "7"
                    For Each b As Button In {frm.cmdDefaultPyr, frm.cmdDefaultLightens, frm.cmdDefaultCat, frm.cmdDefaultVol, frm.cmdDefaultMR, frm.cmdDefaultPosSize}
                        DialogSteps.Click(b)
                    Next
                    ' None of the 7s survive; each value comes from the exchange's defaults file.
                    Assert.AreEqual("0|1|100|500|20|10.00|5.0|False|50|20", String.Join("|", frm.txtMaxPyramids.Text, frm.txtMaxLightens.Text, frm.txtCat2Low.Text,
                        frm.txtCat2High.Text, frm.txtNoTradeLimit.Text, frm.txb_atrve_high.Text, frm.txtLiquidityMultiple.Text, frm.chkForceLev1.Checked, frm.txtRisk0.Text, frm.txtMaxPosSize.Text))
                    frm.txtBrokerage.Text = "25"
                    ' The second risk table is stored as RiskTableID 2, checked in both the
                    ' database and tPortSettings below.
                    frm.cboRiskTables.SelectedIndex = 1
                    frm.cmdOK.PerformClick()
                End Sub)
            ' This call blocks in ShowDialog until cmdOK closes the form, which is why the
            ' dialog's work is queued through OnDialog first.
            RalsaVel.My.MyProject.Forms.frmSplash.mmuPortProfile_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual(0, answers.Texts.Count)
        End Using
        Assert.AreEqual(25.0, ReadValue(dbFile, "SELECT BROKERAGE FROM tblPortfolios WHERE ID = " & id))
        Assert.AreEqual(2L, ReadValue(dbFile, "SELECT RiskTableID FROM tblPortfolios WHERE ID = " & id))
        Assert.AreEqual(2, tPortSettings.RiskTableID)
    End Sub

    ''' <summary>
    ''' File › Change Portfolio makes the chosen portfolio current.
    ''' </summary>
    <TestMethod()> Public Sub ChangePortfolioMakesTheChosenOneCurrent()
        Dim dbFile As String = StartProgram()
        Dim first As Integer = NewPortfolio("Growth One")
        NewPortfolio("Income Two")
        ' Queued before the menu call, which shows the selection dialog modally.
        OnDialog(Of frmSelectPortfolio)(
            Sub(frm)
                frm.List1.SelectedItem = "Growth One"
                frm.cmdOK.PerformClick()
            End Sub)
        RalsaVel.My.MyProject.Forms.frmSplash.mmuFileChangePort_Click(Nothing, EventArgs.Empty)
        Assert.AreEqual(CLng(first), ReadValue(dbFile, "SELECT TheLong FROM tblMiscEntries WHERE ID = 10"))
        Assert.AreEqual("Growth One", tPortSettings.PortfolioName)
    End Sub

    ''' <summary>
    ''' Portfolio Tools › Export writes the portfolio as XML under the exports folder.
    ''' </summary>
    <TestMethod()> Public Sub ExportWritesThePortfolioFile()
        StartProgram()
        NewPortfolio("Growth One")
        Using answers As New MessageBoxAnswerer(), tools As frmPortfolioTools = OpenTools("Growth One")
            tools.cmdExport.PerformClick()
            StringAssert.StartsWith(answers.Texts(0), "The Portfolio 'Growth One' has been exported to:")
        End Using
        ' The export file is named after the portfolio, in the Exports folder under the redirected
        ' documents folder.
        Dim xml As String = File.ReadAllText(g_sDBLocation & "RalsaVel\Exports\Growth One.xml")
        StringAssert.Contains(xml, "<PortfolioName>Growth One</PortfolioName>")
        StringAssert.Contains(xml, "<FileType>2</FileType>")
    End Sub

    ''' <summary>
    ''' Portfolio Tools › Import reads an export back over the same-name portfolio (after
    ''' asking), its sell pointing at the buy's new ID.
    ''' </summary>
    <TestMethod()> Public Sub ImportReplacesTheSameNamePortfolioAndRemapsIDs()
        Dim dbFile As String = StartProgram()
        Dim id As Integer = NewPortfolio("Growth One")
        ' A buy is inserted directly so the export carries a trade whose sell must be re-linked on
        ' import.
        dbRalsaVel.Execute("INSERT INTO tblBuys (PortfolioID, GALDEVIOEntryID, ATRVE, ShareCapCategory, TradeRiskID, Quantity, Price, Brokerage, Comments, Interest, MSPer, PortLev, LevFactor, MarketCap, MVR, ExchangeID, AssetID, DB, SectorName, ShareCode, TransactionDate, ShareName, StockRisk, DollarRisk) " &
                           "VALUES (" & id & ", 1, 5, 0, 0, 100, 42.5, 20, '', 0, 100, 1, 1, 0, 100, 10, 1001, 0, '', 'CTM', 46280, 'Contoso Mining Ltd', 0, 0)")
        ' Taking BuyID from tblBuys makes the sell point at the buy's ID as it stands before the
        ' export.
        dbRalsaVel.Execute("INSERT INTO tblSells (PortfolioID, BuyID, GALDEVIOExitID, Quantity, Price, Brokerage, Comments, TransactionDate) " &
                           "SELECT PortfolioID, ID, 1, 100, 43, 20, '', 46282 FROM tblBuys")
        ' "OK" dismisses the export message and "Yes" agrees to overwrite the same-name portfolio.
        Using answers As New MessageBoxAnswerer("OK", "Yes"), tools As frmPortfolioTools = OpenTools("Growth One")
            tools.cmdExport.PerformClick()
            ' The open-file dialog is preset to the export, so Import reads it without user input.
            ChooseFile(tools.OpenFileDialog1, g_sDBLocation & "RalsaVel\Exports\Growth One.xml")
            tools.cmdImport.PerformClick()
            StringAssert.StartsWith(answers.Texts(1), "The Portfolio name 'Growth One' already exists.")
            StringAssert.StartsWith(answers.Texts(2), "A new Portfolio has been created from the file:")
        End Using
        Dim newID As Long = CLng(ReadValue(dbFile, "SELECT ID FROM tblPortfolios WHERE Name = 'Growth One'"))
        ' The portfolio read back replaced the old one under a new ID, and became current.
        Assert.AreNotEqual(CLng(id), newID)
        Assert.AreEqual(newID, ReadValue(dbFile, "SELECT TheLong FROM tblMiscEntries WHERE ID = 10"))
        ' The buy must have a new ID above 1, and the joined sell must carry both that buy's ID
        ' and the new portfolio ID.
        Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblBuys b JOIN tblSells s ON s.BuyID = b.ID WHERE b.ID > 1 AND b.PortfolioID = " & newID & " AND s.PortfolioID = " & newID))
        ' The old sell went with the replaced portfolio, so only the imported one remains.
        Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblSells"))
    End Sub

    ''' <summary>
    ''' Rule: declining to overwrite the same-name portfolio imports nothing.
    ''' </summary>
    <TestMethod()> Public Sub ImportDeclinedKeepsThePortfolio()
        Dim dbFile As String = StartProgram()
        Dim id As Integer = NewPortfolio("Growth One")
        Using answers As New MessageBoxAnswerer("OK", "No"), tools As frmPortfolioTools = OpenTools("Growth One")
            tools.cmdExport.PerformClick()
            ChooseFile(tools.OpenFileDialog1, g_sDBLocation & "RalsaVel\Exports\Growth One.xml")
            tools.cmdImport.PerformClick()
            ' Only the export message and the declined overwrite question were shown; no import
            ' message followed.
            Assert.AreEqual(2, answers.Texts.Count)
        End Using
        ' group_concat returns just the original ID, so no second portfolio row was added.
        Assert.AreEqual(CStr(id), ReadValue(dbFile, "SELECT group_concat(ID) FROM tblPortfolios"))
    End Sub

    ''' <summary>
    ''' Download &amp; Import fetches the published zip over HTTP, here from a listener on this
    ''' machine set as the HTTP proxy, unpacks it and imports the portfolio in it.
    ''' </summary>
    <TestMethod()> Public Sub DownloadImportsThePublishedPortfolio()
        StartProgram()
        Dim model As Integer = NewPortfolio("Model One")
        ' The first start only builds the model export; the second StartProgram below starts over,
        ' and the zip bytes stay in memory.
        Call New ExportPortfolio().ExportPortfolioToXML(model, "Model One", False, g_sDBLocation)
        Dim zipped As New MemoryStream
        ' The Using must end before zipped.ToArray() is read, so the archive's closing records are
        ' written; ToArray still works after the MemoryStream is closed.
        Using zip As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(zipped)
            ' The entry name matches the item picked from the download list below.
            zip.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry("GALDEVIO3 Portfolio - Risk Profile 1.xml"))
            Dim xml() As Byte = File.ReadAllBytes(g_sDBLocation & "Model One.xml")
            zip.Write(xml, 0, xml.Length)
        End Using

        Dim dbFile As String = StartProgram()
        NewPortfolio("Growth One")
        Dim port As Integer = FreePort()
        Dim listener As New HttpListener
        ' The wildcard host makes the listener accept requests for any host, as a proxy receives
        ' them.
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Dim requests As New List(Of String)
        Dim server As New Threading.Thread(
            Sub()
                Try
                    Do
                        Dim ctx As HttpListenerContext = listener.GetContext()
                        ' Each request's host and unescaped path is recorded, in order, for the
                        ' check after the download.
                        requests.Add(ctx.Request.Url.Host & Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath))
                        ' Only paths ending in .zip get the archive; any other request gets an
                        ' empty body.
                        Dim body() As Byte = If(ctx.Request.Url.AbsolutePath.EndsWith(".zip"), zipped.ToArray(), New Byte() {})
                        ctx.Response.ContentLength64 = body.Length
                        ctx.Response.OutputStream.Write(body, 0, body.Length)
                        ctx.Response.Close()
                    Loop
                Catch ex As HttpListenerException
                End Try
            End Sub) With {.IsBackground = True}
        server.Start()
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        ' The program's web requests use the default proxy, so they all go to the listener.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Try
            Using answers As New MessageBoxAnswerer(), tools As frmPortfolioTools = OpenTools("Growth One")
                tools.cboPortfolioToDownload.SelectedItem = "GALDEVIO3 Portfolio - Risk Profile 1"
                tools.cmdSFPort.PerformClick()
                StringAssert.StartsWith(answers.Texts(0), "A new Portfolio has been created from the file:")
            End Using
        Finally
            WebRequest.DefaultWebProxy = proxy
            listener.Stop()
        End Try
        ' Two requests arrive: a site root first, then the zip under its published path.
        CollectionAssert.AreEqual({"www.pridetec.com/", "www.pridetec.example/members/files/galdevio/GALDEVIO3 Portfolio - Risk Profile 1.zip"}, requests)
        ' The downloaded archive is kept in the Exports folder of the database location.
        Assert.IsTrue(File.Exists(g_sDBLocation & "Exports\GALDEVIO3 Portfolio - Risk Profile 1.zip"))
        ' The portfolio inside the zip was imported and made current.
        Assert.AreEqual("Model One", ReadValue(dbFile, "SELECT Name FROM tblPortfolios WHERE ID = (SELECT TheLong FROM tblMiscEntries WHERE ID = 10)"))
    End Sub

    ''' <summary>
    ''' Rule: without a connection (nothing answers at the proxy) the program says so and
    ''' imports nothing.
    ''' </summary>
    <TestMethod()> Public Sub DownloadWithoutConnectionImportsNothing()
        Dim dbFile As String = StartProgram()
        NewPortfolio("Growth One")
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        ' A free port with nothing listening makes every request through the proxy fail to
        ' connect.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & FreePort())
        Try
            Using answers As New MessageBoxAnswerer(), tools As frmPortfolioTools = OpenTools("Growth One")
                tools.cmdSFPort.PerformClick()
                ' Single also proves that exactly one message was shown.
                StringAssert.StartsWith(answers.Texts.Single(), "No Internet connection found.")
            End Using
        Finally
            WebRequest.DefaultWebProxy = proxy
        End Try
        Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblPortfolios"))
    End Sub

    ''' <summary>
    ''' Portfolio Tools › Delete removes the current portfolio and has another one chosen.
    ''' </summary>
    <TestMethod()> Public Sub DeleteRemovesThePortfolio()
        Dim dbFile As String = StartProgram()
        Dim first As Integer = NewPortfolio("Growth One")
        NewPortfolio("Income Two")
        OnDialog(Of frmSelectPortfolio)(
            Sub(frm)
                frm.List1.SelectedItem = "Growth One"
                frm.cmdOK.PerformClick()
            End Sub)
        Using answers As New MessageBoxAnswerer("Yes"), tools As frmPortfolioTools = OpenTools("Income Two")
            tools.cmdDelete.PerformClick()
            CollectionAssert.AreEqual({"Growth One"}, tools.List1.Items)
        End Using
        Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblPortfolios"))
        Assert.AreEqual(CLng(first), ReadValue(dbFile, "SELECT TheLong FROM tblMiscEntries WHERE ID = 10"))
    End Sub

    ''' <summary>
    ''' Deleting a portfolio that is not current, with GPS installed, writes the deleted
    ''' portfolio's watch list (not the current one's).
    ''' </summary>
    <TestMethod()> Public Sub DeleteWritesTheDeletedPortfoliosWatchList()
        Dim dbFile As String = StartProgram()
        NewPortfolio("Growth One")
        NewPortfolio("Income Two")
        ' On this platform XDG_CONFIG_HOME decides the application-data folder, so pointing it
        ' beside the database puts the watch lists where the test can list them.
        Dim config As String = Path.Combine(Path.GetDirectoryName(dbFile.Replace("\", "/")), "config")
        Dim oldConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", config)
        g_GPSFound = True
        Try
            ' Growth One is not current, because Income Two, created last, is.
            Using answers As New MessageBoxAnswerer("Yes"), tools As frmPortfolioTools = OpenTools("Growth One")
                tools.cmdDelete.PerformClick()
            End Using
        Finally
            g_GPSFound = False
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", oldConfig)
        End Try
        ' Only the deleted portfolio's watch list, named from its series name GrowthOne, is
        ' written.
        CollectionAssert.AreEqual({"SPATM - GrowthOne.watch"}, Directory.GetFiles(Path.Combine(config, "GPS", "WatchLists")).Select(Function(f) Path.GetFileName(f)).ToArray())
    End Sub

    ''' <summary>
    ''' Rule: a lock file in the database folder stops Import, Download and Delete.
    ''' </summary>
    <TestMethod()> Public Sub LockFileStopsImportAndDelete()
        Dim dbFile As String = StartProgram()
        NewPortfolio("Growth One")
        ' An empty file is enough; only its existence in the database folder is checked.
        File.WriteAllText(g_sDBLocation & "TrademasterIsLocked.DoNotDelete", "")
        Using answers As New MessageBoxAnswerer(), tools As frmPortfolioTools = OpenTools("Growth One")
            tools.cmdImport.PerformClick()
            tools.cmdSFPort.PerformClick()
            tools.cmdDelete.PerformClick()
            ' Each of the three actions was stopped with the same message.
            Assert.AreEqual(3, answers.Texts.FindAll(Function(t) t = "This action is not permitted due to the existence of a lock file.").Count)
        End Using
        Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblPortfolios"))
    End Sub

    ''' <summary>
    ''' Save Profile writes a portfolio's settings to a profile file; Load Profile
    ''' reads them into another portfolio.
    ''' </summary>
    <TestMethod()> Public Sub SavedProfileLoadsIntoAnotherPortfolio()
        Dim dbFile As String = StartProgram()
        NewPortfolio("Growth One")
        Dim second As Integer = NewPortfolio("Income Two")
        ' A brokerage differing from the default shows whether Load Profile carries values across.
        dbRalsaVel.Execute("UPDATE tblPortfolios SET BROKERAGE = 30 WHERE Name = 'Growth One'")
        Dim profile As String = g_sDBLocation & "RalsaVel\Profiles\SPATM - Growth One.xml"
        Using answers As New MessageBoxAnswerer("OK", "Yes"), tools As frmPortfolioTools = OpenTools("Growth One")
            tools.cmdSave.PerformClick()
            StringAssert.Contains(File.ReadAllText(profile), "<MinBrokerage>30</MinBrokerage>")
            tools.List1.SelectedItem = "Income Two"
            ChooseFile(tools.OpenFileDialog1, profile)
            tools.cmdLoad.PerformClick()
            ' The third text, after the save message and the overwrite question answered "Yes",
            ' reports the load.
            Assert.AreEqual("Portfolio profile successfully loaded", answers.Texts(2))
        End Using
        ' The target keeps its name, but takes the saved series name and brokerage.
        Assert.AreEqual("Income Two|GrowthOne|30.0", ReadValue(dbFile, "SELECT Name || '|' || MMSeriesName || '|' || BROKERAGE FROM tblPortfolios WHERE ID = " & second))
    End Sub

    ''' <summary>
    ''' Load Profile into a portfolio that is not current leaves the current portfolio and
    ''' its value in place.
    ''' </summary>
    <TestMethod()> Public Sub LoadProfileIntoAnotherPortfolioKeepsTheCurrentOne()
        StartProgram()
        NewPortfolio("Growth One")
        Dim current As Integer = NewPortfolio("Income Two")
        Using answers As New MessageBoxAnswerer("OK", "Yes"), tools As frmPortfolioTools = OpenTools("Income Two")
            ' The adjust form injects 1000 into the current portfolio, Income Two, giving the
            ' value asserted at the end.
            Dim adjust As New frmAdjust(0, -1, False)
            adjust.Show()
            adjust.txtInjectAmount.Text = "1000"
            adjust.btnOK.PerformClick()
            tools.cmdSave.PerformClick()
            tools.List1.SelectedItem = "Growth One"
            ChooseFile(tools.OpenFileDialog1, g_sDBLocation & "RalsaVel\Profiles\SPATM - Income Two.xml")
            tools.cmdLoad.PerformClick()
            Assert.AreEqual("Portfolio profile successfully loaded", answers.Texts.Last())
        End Using
        ' Loading into Growth One leaves Income Two current, with its injected 1000 still as the
        ' portfolio value.
        Assert.AreEqual(current, tPortSettings.PortfolioID)
        Assert.AreEqual(1000.0, g_fPortfolioValue)
    End Sub

    ''' <summary>
    ''' Export and Upload (in-house) writes the .tm export; the FTP upload can't reach its
    ''' host here and says so.
    ''' </summary>
    <TestMethod()> Public Sub ExportAndUploadWritesTheTmFile()
        StartProgram()
        NewPortfolio("Growth One")
        g_bInHouse = True
        Try
            Using answers As New MessageBoxAnswerer(), tools As frmPortfolioTools = OpenTools("Growth One")
                tools.cmdTortedex.PerformClick()
                ' The .tm file is written before the upload fails, so the file check below still
                ' holds.
                CollectionAssert.AreEqual({"Could not connect to website. Please try again"}, answers.Texts)
            End Using
        Finally
            g_bInHouse = False
        End Try
        Dim lines() As String = File.ReadAllLines(g_sDBLocation & "Exports\Growth One.tm")
        ' The second line names the table and the third holds the portfolio's quoted name followed
        ' by its values.
        Assert.AreEqual("tblPortfolio", lines(1))
        StringAssert.StartsWith(lines(2), """Growth One"",1000,0,0,100,")
    End Sub

End Class
