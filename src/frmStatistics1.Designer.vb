Partial Class frmStatistics1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents picChartBase As System.Windows.Forms.Panel
    Public WithEvents _FrameTab_3 As System.Windows.Forms.Panel
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblHeadLossTrades As System.Windows.Forms.Label
    Public WithEvents lblHeadProfitTrades As System.Windows.Forms.Label
    Public WithEvents lblPessRR As System.Windows.Forms.Label
    Public WithEvents lblPessRRLabel As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents lblProfitToTolalTrades As System.Windows.Forms.Label
    Public WithEvents lblProfitRatio As System.Windows.Forms.Label
    Public WithEvents lblConsProfitTrades As System.Windows.Forms.Label
    Public WithEvents lblConsLossTrades As System.Windows.Forms.Label
    Public WithEvents lblExpectancy As System.Windows.Forms.Label
    Public WithEvents lblProfitPerc As System.Windows.Forms.Label
    Public WithEvents lblProfTradesAmtPerc As System.Windows.Forms.Label
    Public WithEvents lblLossTradesAmtPerc As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesAmtPerc As System.Windows.Forms.Label
    Public WithEvents lblProfTradesAvePosition As System.Windows.Forms.Label
    Public WithEvents lblLossTradesAvePosition As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesAvePosition As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesAveHold As System.Windows.Forms.Label
    Public WithEvents lblLossTradesAveHold As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesAmtAve As System.Windows.Forms.Label
    Public WithEvents lblLossTradesAmtAve As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesAmt As System.Windows.Forms.Label
    Public WithEvents lblLossTradesAmt As System.Windows.Forms.Label
    Public WithEvents lblTotalTradesNumber As System.Windows.Forms.Label
    Public WithEvents lblLossTradesNumber As System.Windows.Forms.Label
    Public WithEvents lblProfTradesAveHold As System.Windows.Forms.Label
    Public WithEvents lblProfTradesAmtAve As System.Windows.Forms.Label
    Public WithEvents lblProfTradesAmt As System.Windows.Forms.Label
    Public WithEvents lblProfTradesNumber As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents lblPMaxDDPerc As System.Windows.Forms.Label
    Public WithEvents lblPMaxDDPercDate As System.Windows.Forms.Label
    Public WithEvents lblPRRAmt As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents lblMaxDrawdownDate As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents lblMaxDrawdown As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblPTotalP As System.Windows.Forms.Label
    Public WithEvents lblPMaxDDPercAmt As System.Windows.Forms.Label
    Public WithEvents lblMaxDrawdownPerc As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents lblTotalInterest As System.Windows.Forms.Label
    Public WithEvents lblInterestPer As System.Windows.Forms.Label
    Public WithEvents lblAvgBrokPer As System.Windows.Forms.Label
    Public WithEvents lblTotalBrok As System.Windows.Forms.Label
    Public WithEvents lblAvgInterest As System.Windows.Forms.Label
    Public WithEvents lblAvgBrok As System.Windows.Forms.Label
    Public WithEvents lblCostsTotalAvg As System.Windows.Forms.Label
    Public WithEvents lblCostsTotalPer As System.Windows.Forms.Label
    Public WithEvents lblCostsTotal As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox

End Class
