''' <summary>
''' Computes slippage for the current portfolio's trades between the portfolio start date and
''' g_dPricesDate. For each of four trade kinds (opening buys, pyramids, lightens, closing sells),
''' CalculateSlippage runs a query, sizes the matching public array to the row count and hands the
''' recordset to DoSlipCalcs. DoSlipCalcs fills each slot with the trade price, the day's close from
''' GetClosePrice and their difference. One ProgressBar is shared, and its maximum is reset for each
''' kind. Arrays are erased at the start, so a kind with no rows is left as Nothing.
''' </summary>
Module modSlippage

    Public tBuys() As Functions.UDTSlippage
    Public tPyramids() As Functions.UDTSlippage
    Public tLightens() As Functions.UDTSlippage
    Public tSells() As Functions.UDTSlippage

    Public tBuySlippage As Functions.UDTSlippageTotals
    Public tPyramidSlippage As Functions.UDTSlippageTotals
    Public tLightenSlippage As Functions.UDTSlippageTotals
    Public tSellSlippage As Functions.UDTSlippageTotals

    Public Function CalculateSlippage(ByVal pb As ProgressBar) As Boolean

        Dim i As Integer
        Dim dStartDate As Date
        Dim rs As DAO.Recordset
        Dim q As Integer
        Dim strSQL As String = String.Empty

        ' Dates are compared as OLE Automation day numbers; CLng rounds rather than truncates, so
        ' a bound with a time after noon moves to the next day (45000.75 becomes 45001).
        dStartDate = Functions.GetPortfolioStartDate()

        Try
            ' Erase sets all four arrays to Nothing, so results from an earlier run never survive
            ' for a kind that now has no rows.
            Erase tBuys, tPyramids, tLightens, tSells
            For i = 1 To 4

                ' Cases 3 and 4 split tblSells on IsLighten: -1 (True) rows are lightens and 0
                ' rows are closing sells.
                Select Case i
                    Case 1
                        ' Opening Buy Trades
                        strSQL = "SELECT tblBuys.AssetID As Asset_ID, tblBuys.DB As Asset_DB, tblBuys.ShareCode as SXCode, tblBuys.TransactionDate as ActionDate, tblBuys.Price as ActionPrice " & _
                            "FROM tblBuys " & _
                            "WHERE tblBuys.PortfolioID = " & Functions.tPortSettings.PortfolioID & _
                            " AND tblBuys.TransactionDate >= " & CLng(dStartDate.ToOADate) & _
                            " AND tblBuys.TransactionDate <= " & CLng(g_dPricesDate.ToOADate) & _
                            " ORDER BY tblBuys.TransactionDate ASC"
                    Case 2
                        ' Pyramids
                        strSQL = "SELECT tblBuys.AssetID As Asset_ID, tblBuys.DB As Asset_DB, tblBuys.ShareCode as SXCode, tblPyramids.TransactionDate as ActionDate, tblPyramids.Price as ActionPrice " & _
                            "FROM tblBuys, tblPyramids " & _
                            "WHERE tblPyramids.PortfolioID = " & Functions.tPortSettings.PortfolioID & _
                            " AND tblBuys.ID = tblPyramids.BuyID" & _
                            " AND tblPyramids.TransactionDate >= " & CLng(dStartDate.ToOADate) & _
                            " AND tblPyramids.TransactionDate <= " & CLng(g_dPricesDate.ToOADate) & _
                            " ORDER BY tblPyramids.TransactionDate ASC"
                    Case 3
                        ' Lightens
                        strSQL = "SELECT tblBuys.AssetID As Asset_ID, tblBuys.DB As Asset_DB, tblBuys.ShareCode as SXCode, tblSells.TransactionDate as ActionDate, tblSells.Price as ActionPrice " & _
                            "FROM tblBuys, tblSells " & _
                            "WHERE tblSells.PortfolioID = " & Functions.tPortSettings.PortfolioID & _
                            " AND tblBuys.ID = tblSells.BuyID" & _
                            " AND tblSells.IsLighten = -1" & _
                            " AND tblSells.TransactionDate >= " & CLng(dStartDate.ToOADate) & _
                            " AND tblSells.TransactionDate <= " & CLng(g_dPricesDate.ToOADate) & _
                            " ORDER BY tblSells.TransactionDate ASC"
                    Case 4
                        ' Closing Sell Trades
                        strSQL = "SELECT tblBuys.AssetID As Asset_ID, tblBuys.DB As Asset_DB, tblBuys.ShareCode as SXCode, tblSells.TransactionDate as ActionDate, tblSells.Price as ActionPrice " & _
                            "FROM tblBuys, tblSells " & _
                            "WHERE tblSells.PortfolioID = " & Functions.tPortSettings.PortfolioID & _
                            " AND tblBuys.ID = tblSells.BuyID" & _
                            " AND tblSells.IsLighten = 0" & _
                            " AND tblSells.TransactionDate >= " & CLng(dStartDate.ToOADate) & _
                            " AND tblSells.TransactionDate <= " & CLng(g_dPricesDate.ToOADate) & _
                            " ORDER BY tblSells.TransactionDate ASC"
                End Select

                rs = dbRalsaVel.OpenRecordset(strSQL)
                If Not rs.EOF Then
                    ' A DAO RecordCount reflects only rows visited so far, so moving to the last
                    ' row gives the full count, and MoveFirst rewinds for DoSlipCalcs.
                    rs.MoveLast()
                    q = rs.RecordCount
                    rs.MoveFirst()
                    pb.Maximum = q
                    Select Case i
                        Case 1
                            ' ReDim q-1 gives exactly q slots, indices 0 to q-1, one per row;
                            ' DoSlipCalcs relies on this size.
                            ReDim tBuys(q - 1)
                            DoSlipCalcs(rs, tBuys, "Buy", pb)
                        Case 2
                            ReDim tPyramids(q - 1)
                            DoSlipCalcs(rs, tPyramids, "Pyramid", pb)
                        Case 3
                            ReDim tLightens(q - 1)
                            DoSlipCalcs(rs, tLightens, "Lighten", pb)
                        Case 4
                            ReDim tSells(q - 1)
                            DoSlipCalcs(rs, tSells, "Sell", pb)
                    End Select
                End If
                rs.Close()
                rs = Nothing

            Next

        Catch ex As Exception
            ' Arrays already filled for earlier kinds stay populated when a later kind fails.
            MessageBox.Show("There was an error calculating slippage" & vbLf & vbLf & _
                ex.Message, "Error Calculating Slippage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Fills the ByRef array from index 0 in recordset order, one slot per row; errors are rethrown
    ''' so CalculateSlippage can report them.
    ''' </summary>
    Private Sub DoSlipCalcs(ByVal rs As DAO.Recordset, ByRef tRecords() As Functions.UDTSlippage, ByVal sTradeType As String, ByVal pb As ProgressBar)

        Dim i As Integer

        Try
            While Not rs.EOF
                tRecords(i).dDate = CDate(rs.Fields("ActionDate").Value)
                tRecords(i).sCode = CStr(rs.Fields("SXCode").Value)
                tRecords(i).fPrice = CDbl(rs.Fields("ActionPrice").Value)
                tRecords(i).sType = sTradeType

                tRecords(i).fClosePrice = GetClosePrice(CInt(rs.Fields("Asset_ID").Value), ConvertNGDatabase(CInt(rs.Fields("Asset_DB").Value)), True, CDate(rs.Fields("ActionDate").Value))
                ' A close price of zero is taken to mean no price was found for that date.
                If tRecords(i).fClosePrice <> 0 Then
                    ' Buy-side slippage is close minus trade price, and sell-side is trade minus
                    ' close. A buy at 10.00 with a close of 10.50 gives 0.50; a sell at 10.00 with
                    ' the same close gives −0.50.
                    If sTradeType = "Buy" Or sTradeType = "Pyramid" Then
                        tRecords(i).fSlippage = CDbl(tRecords(i).fClosePrice - rs.Fields("ActionPrice").Value)
                    Else
                        tRecords(i).fSlippage = CDbl(rs.Fields("ActionPrice").Value - tRecords(i).fClosePrice)
                    End If

                    If tRecords(i).fPrice <> 0 Then
                        ' A slippage of 3.00 on a 10.00 price gives 0.30, above 0.25, so the row
                        ' is flagged; a zero price skips the test.
                        If Math.Abs(tRecords(i).fSlippage / tRecords(i).fPrice) > 0.25 Then tRecords(i).sComments = "Possible share split"
                    End If
                Else
                    tRecords(i).fSlippage = 0
                    tRecords(i).sComments = CStr("Share price for " & rs.Fields("ActionDate").Value & " could not be found.")
                End If
                i += 1
                rs.MoveNext()
                ' Yields to the UI every 50 rows; i never exceeds the row count, so pb.Value stays
                ' within the Maximum set for this kind.
                If i Mod 50 = 0 Then Application.DoEvents()
                pb.Value = i
            End While
        Catch ex As Exception
            Throw
        End Try
    End Sub


End Module
