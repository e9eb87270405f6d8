Imports MoneyManagement

''' <summary>
''' Issue 6: the money-management rules a new buy is sized by (the rules are written at the top of
''' MoneyManagement's GenericMethods), through the buy form and, where the form can't reach a
''' branch, directly.
''' </summary>
<TestClass()> Public Class MoneyManagementTests

    ''' <summary>
    ''' A signal whose coefficients give no risk may not be traded: the buy form shows NO TRADE with
    ''' the reason and refuses to commit.
    ''' </summary>
    <TestMethod()> Public Sub SignalWithoutRiskIsNoTrade()
        Dim dbFile As String = TradeTests.StartTrading()
        Dim shown As String
        Using answers As New MessageBoxAnswerer()
            Dim frm As New frmBuy(TransactionType.New_Entry, 0)
            frm.Show()
            TradeTests.FillBuy(frm, "FBK", "WCB1", "3", "120", #12/1/2026#)
            frm.cmdCommit.PerformClick()
            shown = frm.lblCARPositionSize.Text & ": " & frm.txtComments.Text & " / " & String.Join(" | ", answers.Texts)
            frm.Close()
        End Using
        Assert.AreEqual("NO TRADE: The signal WCB1 has no risk at an ATRVE of 3 and may not be traded / You can not save a trade categorised as a 'NO TRADE'", shown)
        Assert.AreEqual(0L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblBuys"))
    End Sub

    ''' <summary>
    ''' The risk table decides each signal/ATRVE pair: its Trade Risk % scales the dollar risk, and a
    ''' band with Trade Risk 0, or no band, refuses the pair (the shipped tables trade every pair at
    ''' 100%, so the form can't reach this).
    ''' </summary>
    <TestMethod()> Public Sub RiskTableBandsSizeOrRefuseThePair()
        Dim settings As New PortfolioSettings With {.Pct_Risk = 1, .ATRVE_LOW = 1, .ATRVE_HIGH = 20}
        Dim bands As New List(Of ATRVEAndSignals) From {
            New ATRVEAndSignals With {.EntrySignal = "WCB2", .ATRVEFrom = 0, .ATRVETo = 5, .TradeRisk = 50},
            New ATRVEAndSignals With {.EntrySignal = "WCB2", .ATRVEFrom = 5, .ATRVETo = 10, .TradeRisk = 0}}
        Dim coefficients As New List(Of Coefficients) From {
            New Coefficients With {.EntrySignal = "WCB2", .Coefficient1 = 1.7554, .Coefficient2 = -6.7387, .Coefficient3 = 0.5548}}
        Dim entry As New LongEntry
        Dim sized As PositionSizeResponse = entry.CalculatePositionSize(GenericMethods.GetBuyParameters(settings, 100000, False, False, 3, "WCB2", 120, coefficients, bands, 0))
        ' Half of 1% of $100,000 over 13.4675% of $120.
        Assert.AreEqual(30, sized.PositionSizeQuantity)
        For Each atrve As Double In {7, 12}
            Dim refused As ValidationResponse = entry.ValidateSignal(GenericMethods.GetBuyParameters(settings, 100000, False, False, atrve, "WCB2", 120, coefficients, bands, 0))
            Assert.IsFalse(refused.ValidationPassed)
            Assert.AreEqual("The signal WCB2 may not be traded at an ATRVE of " & atrve, refused.ValidationFailedMessage)
        Next
    End Sub

    ''' <summary>
    ''' Liquidity check: a signal whose liquidity is less than the trade value times the portfolio's
    ''' liquidity multiple keeps its size but is NO TRADE, with the reason, and can't be committed.
    ''' </summary>
    <TestMethod()> Public Sub IlliquidSignalIsNoTrade()
        Dim dbFile As String = TradeTests.StartTrading()
        Dim signal As ProspectInformation = ConvertClipboardInfoToProspect(ReadActOnSignalFromClipboard(TradeTests.SignalLine(1002, "FBK", "WCB2", "120", "3", "20000")))
        Dim shown As String
        Using answers As New MessageBoxAnswerer()
            Dim frm As New frmBuy(TransactionType.New_Entry, signal)
            frm.Show()
            frm.cmdCommit.PerformClick()
            shown = frm.txtQuantity.Text & " " & frm.lblCARPositionSize.Text & ": " & frm.txtComments.Text & " / " & String.Join(" | ", answers.Texts)
            frm.Close()
        End Using
        Assert.AreEqual("61 NO TRADE: Trade value of 7,320.00 times 5 is more than the liquidity of 20,000 / You can not save a trade categorised as a 'NO TRADE'", shown)
        Assert.AreEqual(0L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblBuys"))
    End Sub

    ''' <summary>
    ''' Brokerage check: with the portfolio's warning on, a buy whose brokerage is above the limit
    ''' asks first (No keeps it unsaved, Yes commits); the sizing rules' own check says why.
    ''' </summary>
    <TestMethod()> Public Sub BrokerageAboveTheLimitAsksFirst()
        Dim dbFile As String = TradeTests.StartTrading()
        tPortSettings.BrokCheck = True
        tPortSettings.BrokLimitPer = 1
        Dim afterNo As Object, texts As List(Of String)
        Using answers As New MessageBoxAnswerer("No", "Yes")
            Dim frm As New frmBuy(TransactionType.New_Entry, 0)
            frm.Show()
            TradeTests.FillBuy(frm, "NWT", "WCB2", "3", "3.3", #12/1/2026#)
            frm.txtQuantity.Text = "100"
            frm.cmdCommit.PerformClick()
            afterNo = ReadValue(dbFile, "SELECT COUNT(*) FROM tblBuys")
            frm.cmdCommit.PerformClick()
            If frm.Visible Then frm.Close()
            texts = answers.Texts
        End Using
        Assert.AreEqual(0L, afterNo)
        Assert.AreEqual(2, texts.Count)
        StringAssert.StartsWith(texts(0), "The brokerage amount is greater than 1.00% of the Trade Value.")
        Assert.AreEqual("NWT 100 20.0", ReadValue(dbFile, "SELECT ShareCode || ' ' || Quantity || ' ' || Brokerage FROM tblBuys"))
        Assert.AreEqual("The brokerage amount is greater than 1% of the trade value", GenericMethods.DoPositionSizeBrokerageCheck(100, 3.3, tPortSettings))
        Assert.AreEqual("", GenericMethods.DoPositionSizeBrokerageCheck(2250, 3.3, tPortSettings))
    End Sub

End Class
