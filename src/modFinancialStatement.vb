''' <summary>
''' Gathers the data for the financial statement. All trades are collected from the portfolio's
''' earliest transaction up to the prices date, and then the transactions are calculated. Any
''' exception is shown to the user and returns False. The earliest date is the oldest date among the
''' current portfolio's adjustments, share buys and hedge buys.
''' </summary>
Module modFinancialStatement
    Public Function GetFinancialStatementInfo(ByVal pb As ProgressBar) As Boolean

        Try
            'gather all of the info for the Financial Statement
            If Not GetAllTrades(g_dPricesDate, GetFirstTransactionDate(), pb) Then
                Return False
            End If
            If Not CalcTransactions() Then
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("There was an error generating the Financial Statement" & vbLf & vbLf & ex.Message, "Error", _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    Public Function GetFirstTransactionDate() As Date
        Dim rs As DAO.Recordset
        Dim dDate As Date
        Dim sSQL As String
        ' Starting from today means a portfolio with no rows in any of the three tables gets
        ' today's date.
        dDate = Today.Date
        'look for the first transactionDate
        sSQL = "SELECT * FROM tblAdjustments WHERE PortfolioID = " & Functions.tPortSettings.PortfolioID & " ORDER BY Date ASC"
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If Not rs.EOF Then
            dDate = rs.Fields("date").Value
        End If
        rs.Close()
        'shares
        sSQL = "SELECT * FROM tblBuys WHERE PortfolioID = " & Functions.tPortSettings.PortfolioID & " ORDER BY TransactionDate ASC"
        rs = dbRalsaVel.OpenRecordset(sSQL)
        ' Each query is sorted ascending, so only its first row is read as that table's earliest
        ' date. It replaces dDate only if it is earlier.
        If Not rs.EOF Then
            If rs.Fields("TransactionDate").Value < dDate Then
                dDate = rs.Fields("TransactionDate").Value
            End If
        End If
        rs.Close()

        sSQL = "SELECT * FROM tblHedgeBuys WHERE PortfolioID = " & Functions.tPortSettings.PortfolioID & " ORDER BY TransDate ASC"
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If Not rs.EOF Then
            If rs.Fields("transdate").Value < dDate Then
                dDate = rs.Fields("transdate").Value
            End If
        End If
        rs.Close()
        Return dDate

    End Function


End Module
