Option Strict Off
Option Explicit On

''' <summary>
''' Shows the slippage that modSlippage.CalculateSlippage worked out: one row per trade and the
''' totals per trade type. Slippage % is the slippage over the trade price.
''' </summary>
Friend Class frmSlippage
    Inherits System.Windows.Forms.Form

    Private Sub frmSlippage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim tAll As Functions.UDTSlippageTotals

        Me.Text = "Slippage - " & tPortSettings.PortfolioName

        lvSlippage.Columns.Add("Type", 60)
        lvSlippage.Columns.Add("Date", 75)
        lvSlippage.Columns.Add("Code", 60)
        lvSlippage.Columns.Add("Price", 75, HorizontalAlignment.Right)
        lvSlippage.Columns.Add("Close", 75, HorizontalAlignment.Right)
        lvSlippage.Columns.Add("Slippage", 75, HorizontalAlignment.Right)
        lvSlippage.Columns.Add("Slippage %", 75, HorizontalAlignment.Right)
        lvSlippage.Columns.Add("Comments", 200)

        lvTotals.Columns.Add("Type", 100)
        lvTotals.Columns.Add("Trades", 75, HorizontalAlignment.Right)
        lvTotals.Columns.Add("Total Slippage %", 100, HorizontalAlignment.Right)
        lvTotals.Columns.Add("Average Slippage %", 110, HorizontalAlignment.Right)

        tBuySlippage = ShowTrades(tBuys)
        tPyramidSlippage = ShowTrades(tPyramids)
        tLightenSlippage = ShowTrades(tLightens)
        tSellSlippage = ShowTrades(tSells)

        ShowTotals("Buys", tBuySlippage)
        ShowTotals("Pyramids", tPyramidSlippage)
        ShowTotals("Lightens", tLightenSlippage)
        ShowTotals("Sells", tSellSlippage)

        tAll.lTotalTrades = tBuySlippage.lTotalTrades + tPyramidSlippage.lTotalTrades + tLightenSlippage.lTotalTrades + tSellSlippage.lTotalTrades
        tAll.fToalSlipapgePerc = tBuySlippage.fToalSlipapgePerc + tPyramidSlippage.fToalSlipapgePerc + tLightenSlippage.fToalSlipapgePerc + tSellSlippage.fToalSlipapgePerc
        ShowTotals("All Trades", tAll)
    End Sub

    ''' <summary>
    ''' Lists one kind of trade and returns its count and summed slippage %. An array that
    ''' CalculateSlippage never filled holds no trades.
    ''' </summary>
    Private Function ShowTrades(ByVal tRecords() As Functions.UDTSlippage) As Functions.UDTSlippageTotals
        Dim tTotals As Functions.UDTSlippageTotals
        Dim itmX As ListViewItem
        Dim fPerc As Double

        If tRecords Is Nothing Then Return tTotals

        For Each tRec As Functions.UDTSlippage In tRecords
            ' A zero price gives no percentage.
            fPerc = 0
            If tRec.fPrice <> 0 Then fPerc = tRec.fSlippage / tRec.fPrice

            itmX = lvSlippage.Items.Add(tRec.sType)
            itmX.SubItems.Add(Format(tRec.dDate, g_sDateFormat))
            itmX.SubItems.Add(tRec.sCode)
            itmX.SubItems.Add(Format(tRec.fPrice, g_sFormatPrice3Dec))
            itmX.SubItems.Add(Format(tRec.fClosePrice, g_sFormatPrice3Dec))
            itmX.SubItems.Add(Format(tRec.fSlippage, g_sFormatPrice3Dec))
            itmX.SubItems.Add(Format(fPerc, "0.00%"))
            itmX.SubItems.Add(tRec.sComments)
            itmX.UseItemStyleForSubItems = False
            itmX.SubItems(5).ForeColor = GetLabelColour(tRec.fSlippage)

            tTotals.lTotalTrades += 1
            tTotals.fToalSlipapgePerc += fPerc
        Next

        Return tTotals
    End Function

    Private Sub ShowTotals(ByVal sType As String, ByVal tTotals As Functions.UDTSlippageTotals)
        Dim itmX As ListViewItem

        itmX = lvTotals.Items.Add(sType)
        itmX.SubItems.Add(CStr(tTotals.lTotalTrades))
        itmX.SubItems.Add(Format(tTotals.fToalSlipapgePerc, "0.00%"))
        If tTotals.lTotalTrades > 0 Then
            itmX.SubItems.Add(Format(tTotals.fToalSlipapgePerc / tTotals.lTotalTrades, "0.00%"))
        Else
            itmX.SubItems.Add("")
        End If
    End Sub

    Private Sub frmSlippage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' CalculateSlippage only refills a kind of trade that has rows, so the figures shown are
        ' dropped here and the next run cannot show trades of an earlier one.
        tBuys = Nothing
        tPyramids = Nothing
        tLightens = Nothing
        tSells = Nothing
        Me.Dispose(True)
    End Sub

End Class
