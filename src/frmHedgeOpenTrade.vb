' Shows the one open hedge trade for the current portfolio in a list view, with its profit or
' loss, and lets the user edit or sell it. Load builds the columns, then calls ShowCurrentHoldings
' to fill the single row and the summary labels from the tblHedgeBuys table. The Edit and Sell
' buttons read the buy ID stored in that row's Tag, open the matching dialog, and then refresh
' through ShowCurrentHoldings. bOnLoad tells ShowCurrentHoldings whether it is running during Load
' or after a dialog, which decides how it reacts when no open trade is found.
Imports EntityLayerTM

Friend Class frmHedgeOpenTrade
    Inherits System.Windows.Forms.Form

#Region " Attributes Private to the Class"

    ''' <summary>
    ''' True only while Load runs. When no open trade is found, ShowCurrentHoldings shows a message
    ''' in that case and closes the form otherwise.
    ''' </summary>
    Private bOnLoad As Boolean ' Identifies whether the form is still loading or is loaded

#End Region

#Region " Event Handlers for Buttons, Checkboxes Radiobuttons "

    Private Sub btnOK_Click(ByVal eventSender As System.Object, _
                            ByVal eventArgs As System.EventArgs) _
                            Handles btnOK.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' Opens the buy dialog on the listed trade, then refreshes the row and labels to show any
    ''' changes.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        Dim iHedgeBuyID As Integer

        If lvTransaction.Items.Count = 0 Then Exit Sub
        ' Tag holds the BuyID set in ShowCurrentHoldings, and only the first list item is read.
        iHedgeBuyID = lvTransaction.Items(0).Tag
        Dim aHedgeSell As New frmHedgeBuy(Enumerators.TransactionType.Buy, iHedgeBuyID)
        aHedgeSell.ShowDialog()
        ' bOnLoad is False here, so if the trade is no longer open this refresh closes the form.
        ShowCurrentHoldings()

    End Sub

    Private Sub cmdSell_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSell.Click
        Dim iHedgeBuyID As Integer

        If lvTransaction.Items.Count = 0 Then Exit Sub
        ' The -1 and False arguments are passed as they stand to the sell dialog.
        iHedgeBuyID = lvTransaction.Items(0).Tag
        Dim aHedgeSell As New frmHedgeSell(Enumerators.TransactionType.Sell, iHedgeBuyID, -1, False)
        aHedgeSell.ShowDialog()
        ' After a sale that leaves nothing open, this refresh finds no row and closes the form.
        ShowCurrentHoldings()

    End Sub

#End Region

#Region " Form Control Events "

    Private Sub frmHedgeOpenTrade_FormClosed(ByVal sender As Object, _
              ByVal e As System.Windows.Forms.FormClosedEventArgs) _
              Handles Me.FormClosed

        Me.Dispose(True)

    End Sub

    Private Sub frmHedgeOpenTrade_FormClosing(ByVal sender As Object, _
             ByVal e As System.Windows.Forms.FormClosingEventArgs) _
             Handles Me.FormClosing

        ' Stores the current size so that Load can restore it through SavedFormSize on the next
        ' opening.
        SaveFormSize(Me.Name, Me.Width, Me.Height)

    End Sub

    Private Sub frmHedgeOpenTrade_Load(ByVal eventSender As System.Object, _
            ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Description:  Load event is triggered when the form is loaded

        bOnLoad = True

        Me.Cursor = Cursors.WaitCursor

        lblProfitLoss.Text = "$0.00"
        lblProfitLossPerc.Text = "0.00%"

        SetLVColumnHeadings()

        ShowCurrentHoldings()

        Me.Text = "Open Hedge Trade - " & tPortSettings.PortfolioName

        Me.Cursor = Cursors.Default

        ' Resize the form from the last resized value stored in database
        Dim iWidth As Integer, iHeight As Integer

        ' A saved size is applied and the form is then centred on the primary working area. For
        ' example, a 1920-wide area and an 800-wide form give Left = (1920 - 800) / 2 = 560.
        If SavedFormSize(Me.Name, iWidth, iHeight) Then
            Me.Height = iHeight
            Me.Width = iWidth

            Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
            Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
        End If

        bOnLoad = False

    End Sub

    ''' <summary>
    ''' Adds the twelve columns in the same order that ShowCurrentHoldings adds the date text and
    ''' its eleven sub-items, so the two must change together.
    ''' </summary>
    Public Sub SetLVColumnHeadings()
        ' ------------------------------------------------------------------------------------------------------------------------------------------
        'Purpose : Sets the Columns of the List View
        '
        'Inputs  : None
        '
        'Returns : None
        ' ------------------------------------------------------------------------------------------------------------------------------------------

        ' Sets the properties of the List View
        clmX = lvTransaction.Columns.Add("", "Date", 75)
        clmX = lvTransaction.Columns.Add("", "Code", 60, HorizontalAlignment.Center, "")
        clmX = lvTransaction.Columns.Add("", "Contracts ", 60, HorizontalAlignment.Center, "")
        clmX = lvTransaction.Columns.Add("", "Cycle", 50, HorizontalAlignment.Center, "")
        clmX = lvTransaction.Columns.Add("", "Factor", 50, HorizontalAlignment.Center, "")

        clmX = lvTransaction.Columns.Add("", "Price Paid", 70, HorizontalAlignment.Right, "")
        clmX = lvTransaction.Columns.Add("", "Allocated", 80, HorizontalAlignment.Right, "")
        clmX = lvTransaction.Columns.Add("", "Current Price", 80, HorizontalAlignment.Right, "")
        clmX = lvTransaction.Columns.Add("", "Market Value", 80, HorizontalAlignment.Right, "")
        clmX = lvTransaction.Columns.Add("", "Profit $", 70, HorizontalAlignment.Right, "")
        clmX = lvTransaction.Columns.Add("", "Profit %", 70, HorizontalAlignment.Right, "")
        clmX = lvTransaction.Columns.Add("", "Comments", 260, HorizontalAlignment.Left, "")

    End Sub

#End Region

#Region " Populate Functional Controls Like ListView, Textbox   "

    Public Sub ShowCurrentHoldings()

        Dim strSQL As String
        Dim recHoldings As DAO.Recordset
        Dim fCurrentPrice As Double
        Dim fProfitLoss As Double

        ' AllSold = False limits the query to open buys in the current portfolio, and the aliases
        ' are the field names read below.
        strSQL = "SELECT ID as BuyID, TransDate as BuyDate, ShareCode as Share_Code, " & _
                            "Quantity as Contracts, Price AS Buy_Price, comments AS Entry_Comments, " & _
                            "HedgeFactor as Factor, HedgeCycle as Cycle, AssetID as Asset_ID, DB as Asset_DB " & _
                            "FROM tblHedgeBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND AllSold = False"

        recHoldings = dbRalsaVel.OpenRecordset(strSQL)

        If recHoldings.EOF = True Then
            recHoldings.Close()
            If bOnLoad Then
                MsgBox("Could not load current open hedge trade details. Please contact PrideTec for further assistance.", MsgBoxStyle.Exclamation)
            Else
                Me.Close()
            End If

        Else


            ' The current price is looked up once, from the first row's asset ID and asset
            ' database columns.
            fCurrentPrice = GetClosePrice(recHoldings.Fields("Asset_ID").Value, recHoldings.Fields("Asset_DB").Value, False, DateTime.MinValue)
            ' Clearing the list first makes each refresh replace the row instead of appending a
            ' second one.
            lvTransaction.Items.Clear()

            itmX = lvTransaction.Items.Add(Format(recHoldings.Fields("BuyDate").Value, g_sDateFormat))

            itmX.Tag = recHoldings.Fields("BuyID").Value

            ' Turning off the item style lets the two profit cells take their own colours.
            itmX.UseItemStyleForSubItems = False
            itmX.SubItems.Add(recHoldings.Fields("Share_Code").Value)
            itmX.SubItems.Add(Format(recHoldings.Fields("contracts").Value, "0"))
            itmX.SubItems.Add(Format(recHoldings.Fields("cycle").Value, "0"))

            ' The factor's text is checked for a decimal point. A whole number such as 1500 shows
            ' as "1,500", while 1.333 shows as "1.33".
            If InStr(1, recHoldings.Fields("factor").Value, ".") = 0 Then
                itmX.SubItems.Add(Format(recHoldings.Fields("factor").Value, "#,##0;-#,##0"))
            Else
                itmX.SubItems.Add(Format(recHoldings.Fields("factor").Value, "0.##"))
            End If

            itmX.SubItems.Add(Format(recHoldings.Fields("buy_price").Value, g_sFormatPrice3Dec))
            itmX.SubItems.Add(Format(recHoldings.Fields("buy_price").Value * recHoldings.Fields("contracts").Value, g_sFormatPrice))
            itmX.SubItems.Add(Format(fCurrentPrice, g_sFormatPrice3Dec))
            itmX.SubItems.Add(Format(fCurrentPrice * recHoldings.Fields("contracts").Value, g_sFormatPrice3Dec))

            ' Profit is the allocated amount minus the market value, so it is positive when the
            ' current price is below the price paid. For example, a price of 2.00 on 10 contracts
            ' with a current price of 1.50 gives 20 - 15 = 5, which is 25%.
            fProfitLoss = ((recHoldings.Fields("buy_price").Value * recHoldings.Fields("contracts").Value) - (fCurrentPrice * recHoldings.Fields("contracts").Value))
            itmX.SubItems.Add(Format(fProfitLoss, g_sFormatPrice))
            itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fProfitLoss)

            itmX.SubItems.Add(Format(fProfitLoss / (recHoldings.Fields("buy_price").Value * recHoldings.Fields("contracts").Value), "Percent"))
            itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fProfitLoss)

            itmX.SubItems.Add(recHoldings.Fields("Entry_Comments").Value)

            ' The portfolio label shows the global portfolio value plus this trade's profit.
            lblPortfolio.Text = Format(g_fPortfolioValue + fProfitLoss, g_sFormatPrice)
            lblProfitLoss.Text = Format(fProfitLoss, g_sFormatPrice)
            lblProfitLoss.ForeColor = GetLabelColour(fProfitLoss)
            lblProfitLossPerc.Text = Format(fProfitLoss / (recHoldings.Fields("buy_price").Value * recHoldings.Fields("contracts").Value), "Percent")
            lblProfitLossPerc.ForeColor = GetLabelColour(fProfitLoss)

            ' The recordset is closed in both branches before the method returns.
            recHoldings.Close()

        End If

    End Sub

#End Region

End Class
