Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Starts the program the way frmMainSplash does, behind the licence check, on a fresh database
''' made from src/TradeMaster.sql in a temporary folder and on the price stand-in's sample folder.
''' </summary>
Public Module TestStart

    Public ReadOnly RepoRoot As String = FindRepoRoot()

    Private Function FindRepoRoot() As String
        Dim folder As String = Path.GetDirectoryName(GetType(TestStart).Assembly.Location)
        Do Until File.Exists(Path.Combine(folder, "RalsaVel.sln"))
            folder = Path.GetDirectoryName(folder)
        Loop
        Return folder
    End Function

    ''' <summary>
    ''' A new database file made from src/TradeMaster.sql, as the start command makes it.
    ''' </summary>
    Public Function NewDatabase() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "RalsaVelTest" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' The program joins its paths with backslashes (MONO_IOMAP=all lets them work).
        Dim dbFile As String = folder & "\TradeMaster.mdb"
        Using cn As New SqliteConnection("Data Source=" & dbFile.Replace("\", "/"))
            cn.Open()
            Using cmd As New SqliteCommand(File.ReadAllText(Path.Combine(RepoRoot, "src", "TradeMaster.sql")), cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Return dbFile
    End Function

    ''' <summary>
    ''' Opens and upgrades the database through the program's own code, then loads the settings and
    ''' the price lists. The licence would enable the exchanges; here the test does it.
    ''' </summary>
    Public Function StartProgram(Optional ByVal dbFile As String = Nothing) As String
        If dbFile Is Nothing Then dbFile = NewDatabase()
        Environment.SetEnvironmentVariable("RALSAVEL_PRICEDATA", Path.Combine(RepoRoot, "stubs", "PriceData"))
        g_sAppData = dbFile.Substring(0, dbFile.LastIndexOf("\"))
        If Not CheckDBIsOK(False, dbFile) Then Throw New InvalidOperationException("CheckDBIsOK failed on " & dbFile)
        CleanMiscTable()
        If Not InitApp() Then Throw New InvalidOperationException("InitApp failed")

        ListExchanges.Clear()
        ListExchanges.Add(New ExchangeInformation With {.ExchangeName = "XASX", .MarketID = 10, .ExchangeEnabled = True})
        g_NorgateDBLocation = New pdu.dataapi.Utils().NgdbBinPath
        ngDB = New pdu.dataapi.PduApi(g_NorgateDBLocation)
        g_EquitiesList.Clear()
        g_IndicesList.Clear()
        Dim worker As New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True}
        LoadNorgateData(worker)
        Return dbFile
    End Function

    ''' <summary>
    ''' Creates a portfolio through File › New Portfolio (frmPortProfile, New_Entry): GALDEVIO3 on
    ''' XASX with the first risk table, 1% risk, brokerage 20 or 0.1% above 20000. Returns its ID;
    ''' it is left current with its settings loaded. start, if given, opens the form another way.
    ''' </summary>
    Public Function NewPortfolio(ByVal name As String, Optional ByVal start As Action = Nothing) As Integer
        Using answers As New MessageBoxAnswerer("No"), filler As New Timer With {.Interval = 50, .Enabled = True}
            AddHandler filler.Tick,
                Sub()
                    Dim frm As frmPortProfile = Application.OpenForms.OfType(Of frmPortProfile)().FirstOrDefault()
                    If frm Is Nothing OrElse frm.Timer1.Enabled Then Return
                    filler.Stop()
                    frm.txtPortName.Text = name
                    frm.txtMMSeriesName.Text = name.Replace(" ", "")
                    frm.cboSystem.SelectedItem = "GALDEVIO3"
                    frm.cboExchange.SelectedItem = "XASX"
                    frm.cboRiskTables.SelectedIndex = 0
                    frm.txb_Pct_Risk.Text = "1"
                    frm.txtRisk0.Text = "50" : frm.txtRisk1.Text = "50" : frm.txtRisk2.Text = "25"
                    frm.txtMaxPosSize.Text = "20"
                    frm.txb_atrve_low.Text = "1" : frm.txb_atrve_high.Text = "10" : frm.txtLiquidityMultiple.Text = "5"
                    frm.txtBrokerage.Text = "20" : frm.txtBrokPer.Text = "0.1" : frm.txtBrokAbove.Text = "20000"
                    frm.cmdOK.PerformClick()
                End Sub
            If start Is Nothing Then start = Sub() RalsaVel.My.MyProject.Forms.frmSplash.mmuFileNewPort_Click(Nothing, EventArgs.Empty)
            start()
        End Using
        Return tPortSettings.PortfolioID
    End Function

    ''' <summary>
    ''' Picks fileName in the program's file dialog once it is shown (Mono's dialog is a form).
    ''' </summary>
    Public Sub ChooseFile(ByVal dlg As FileDialog, ByVal fileName As String)
        Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim tmr As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler tmr.Tick,
            Sub()
                Dim frm As Form = CType(GetType(CommonDialog).GetField("form", Flags).GetValue(dlg), Form)
                If frm Is Nothing OrElse Not frm.Visible Then Return
                tmr.Dispose()
                CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(dlg), ComboBox).Text = fileName
                CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(dlg), Button).PerformClick()
            End Sub
    End Sub

    ''' <summary>
    ''' Puts files the build copies beside the program (paths under its output folder) beside the
    ''' test host, which is Application.StartupPath here, as an installation does; Dispose removes them.
    ''' </summary>
    Public Class InstalledFiles
        Implements IDisposable

        Private ReadOnly Made As New List(Of String)

        Public Sub New(ByVal ParamArray names() As String)
            For Each name As String In names
                Dim target As String = Path.Combine(Application.StartupPath, name)
                If Not Directory.Exists(Path.GetDirectoryName(target)) Then Made.Add(Directory.CreateDirectory(Path.GetDirectoryName(target)).FullName)
                If File.Exists(target) Then Continue For
                File.Copy(Path.Combine(RalsaVel.My.Application.Info.DirectoryPath, name), target)
                Made.Insert(0, target)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Made.ForEach(Sub(f) If File.Exists(f) Then File.Delete(f) Else Directory.Delete(f))
        End Sub
    End Class

    ''' <summary>
    ''' One value read straight from the database file, for checking what a job left behind.
    ''' </summary>
    Public Function ReadValue(ByVal dbFile As String, ByVal sql As String) As Object
        Using cn As New SqliteConnection("Data Source=" & dbFile.Replace("\", "/"))
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Answers the message boxes that the code under test shows (Mono's MessageBox is a Form):
    ''' each one's text is kept in Texts, and it is closed with the button whose caption is next in
    ''' Answers, or with its first button.
    ''' </summary>
    Public Class MessageBoxAnswerer
        Implements IDisposable

        Public ReadOnly Texts As New List(Of String)
        Public ReadOnly Answers As New Queue(Of String)
        Private WithEvents m_Timer As New Timer With {.Interval = 50, .Enabled = True}

        Public Sub New(ByVal ParamArray answers() As String)
            For Each answer As String In answers
                Me.Answers.Enqueue(answer)
            Next
        End Sub

        Private Sub m_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                Dim textField As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If textField Is Nothing OrElse Not frm.Visible Then Continue For
                Texts.Add(CStr(textField.GetValue(frm)))
                Dim buttons() As Button = CType(frm.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), Button())
                Dim caption As String = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
                Dim chosen As Button = buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso (caption Is Nothing OrElse b.Text.Replace("&", "") = caption))
                chosen.PerformClick()
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_Timer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Drives the dialogs the program shows modally: each step waits until a form it picks has been
    ''' shown (Mono's Form keeps whether Shown was raised), then runs on it; a step that opens a further
    ''' dialog waits there while the next steps run. A form its step left open is closed unless a later
    ''' step is for it; a step that fails closes its form, and Dispose reports the failure.
    ''' </summary>
    Public Class DialogSteps
        Implements IDisposable

        Private Shared ReadOnly ShownRaised As FieldInfo = GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance)
        Private ReadOnly Steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        Private ReadOnly Timers As New List(Of Timer)
        ' Forms whose step is still running: their next step waits until it has returned.
        Private ReadOnly Busy As New List(Of Form)
        Public Failure As Exception

        Public Sub New()
            NextTimer()
        End Sub

        Public Function [Then](Of T As Form)(ByVal Act As Action(Of T)) As DialogSteps
            Return [Then](Function(f) f.GetType() Is GetType(T), Sub(f) Act(DirectCast(f, T)))
        End Function

        Public Function [Then](ByVal Pick As Func(Of Form, Boolean), ByVal Act As Action(Of Form)) As DialogSteps
            Steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Pick, Act))
            Return Me
        End Function

        Public ReadOnly Property Done As Boolean
            Get
                Return Steps.Count = 0 AndAlso Failure Is Nothing
            End Get
        End Property

        ' Mono does not re-enter a timer's Tick, so each step runs on a timer of its own.
        Private Sub NextTimer()
            Dim t As New Timer With {.Interval = 50}
            AddHandler t.Tick, AddressOf Tick
            Timers.Add(t)
            t.Start()
        End Sub

        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
            If Steps.Count = 0 Then Exit Sub
            Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso CBool(ShownRaised.GetValue(f)) AndAlso Steps.Peek().Key(f) AndAlso Not Busy.Contains(f))
            If frm Is Nothing Then Exit Sub
            DirectCast(sender, Timer).Stop()
            NextTimer()
            Busy.Add(frm)
            Try
                Steps.Dequeue().Value.Invoke(frm)
            Catch ex As Exception
                If Failure Is Nothing Then Failure = ex
            Finally
                Busy.Remove(frm)
                If Not frm.IsDisposed AndAlso frm.Visible AndAlso (Failure IsNot Nothing OrElse Not Steps.Any(Function(s) s.Key(frm))) Then frm.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Clicks a control or menu item as the user would (raises its Click through OnClick).
        ''' </summary>
        Public Shared Sub Click(ByVal Target As Object)
            Target.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, New Object() {EventArgs.Empty})
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Timers.ForEach(Sub(t) t.Dispose())
            If Failure IsNot Nothing Then Throw New AssertFailedException("dialog step failed: " & Failure.GetBaseException().ToString(), Failure)
        End Sub
    End Class

    ''' <summary>
    ''' One step: act runs on the form of type T once the program has shown it.
    ''' </summary>
    Public Function WhenShown(Of T As Form)(ByVal act As Action(Of T)) As DialogSteps
        Return New DialogSteps().Then(Of T)(act)
    End Function

End Module
