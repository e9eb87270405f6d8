''' <summary>
''' Lite-edition limits. Each check allows the action when IsGALDEVIOLiteUser is False, meaning no
''' exchange in ListExchanges has LiteEnabled set.
''' </summary>
Public Class clsGALDEVIOLite

    ''6-Oct-2020 Writing code to block user from creating more than 2 portfolios if GALDEVIOLite developer user
    Public Shared Function NumberOfPortfoliosExceeded() As Boolean
        Dim rsPortfolios As DAO.Recordset
        Dim numPortfolios As Integer = 0
        Dim listOfAllowablePortfolios As String()

        '' Check if user is GALDEVIO Lite user.
        '' If not then return. If yes then perform check on the number of existing portfolios.
        If IsGALDEVIOLiteUser() = False Then
            Return False
        End If

        '' Check number of portfolios. There can only be a maximum of two, excluding the 4 system created ones
        rsPortfolios = dbRalsaVel.OpenRecordset("SELECT * FROM tblPortfolios")
        ' An empty table leaves nothing to count, so it is under the cap. The recordset is closed
        ' before returning.
        If rsPortfolios.EOF Then
            rsPortfolios.Close()
            Return False
        End If

        '' Define array of permissible portfolios which should not be counted since they are created by the system
        '' and not created by the user.
        listOfAllowablePortfolios = {"GALDEVIO3 Portfolio - Risk Profile 1",
            "GALDEVIO3 Portfolio - Risk Profile 2",
            "GALDEVIO3 Portfolio (Revised Edge) - Risk Profile 2",
            "GALDEVIO3CFD Portfolio"}

        '' If portfolio is not in the list above then increment the counter
        While rsPortfolios.EOF = False
            ' Every row is counted first, and rows whose Name exactly matches a system portfolio
            ' are taken back off. Only user-created portfolios remain in the count.
            numPortfolios = numPortfolios + 1

            '' If the portfolio is permissible then subtract 1 so that there is not double counting
            If Array.IndexOf(listOfAllowablePortfolios,
                             rsPortfolios.Fields("Name").Value) <> -1 Then
                numPortfolios = numPortfolios - 1
            End If

            rsPortfolios.MoveNext()
        End While
        rsPortfolios.Close()

        '' Display message if maximum allowable portfolios has been reached 
        '' otherwise return false to indicate that GALDEVIOLite limit has not been exceeded.
        If numPortfolios >= 2 Then
            ' The cap is reached at two. For example, the four system portfolios plus two user
            ' portfolios gives a count of 2, so a third is refused.
            System.Windows.Forms.MessageBox.Show("The maximum number of portfolios (2) has been created.",
                                                 "Maximum Number Of Portfolios",
                                                 System.Windows.Forms.MessageBoxButtons.OK,
                                                 System.Windows.Forms.MessageBoxIcon.Information)
            Return True
        End If

        Return False
    End Function

    Public Shared Sub CheckMaximumMarketValue(ByVal CurrentHoldingsMarketValue As Double)
        Dim rsMarkets As DAO.Recordset
        Dim objExchange As EntityLayerTM.ExchangeInformation
        ' The flag is cleared first so that an earlier over-limit result does not carry over when
        ' the exchange is unknown, not lite-enabled or has no market row.
        g_MaximumMarketValueReached = False
        objExchange = ListExchanges.Find(Function(ei As EntityLayerTM.ExchangeInformation)
                                             Return ei.ExchangeName = tPortSettings.Exchange
                                         End Function)
        If objExchange Is Nothing Then
            Exit Sub
        End If

        If objExchange.LiteEnabled = False Then
            Exit Sub
        End If

        rsMarkets = dbRalsaVel.OpenRecordset("SELECT * FROM tblMarkets WHERE MarketID = " & tPortSettings.MarketID)
        If rsMarkets.EOF = False Then
            ' The comparison is strictly greater than, so a value equal to MaxMarketValue is still
            ' allowed.
            If CurrentHoldingsMarketValue > rsMarkets.Fields("MaxMarketValue").Value Then
                g_MaximumMarketValueReached = True
            End If
        End If
        rsMarkets.Close()
    End Sub

    ''' <summary>
    ''' This is True when any exchange is lite-enabled, not only the exchange of the current
    ''' portfolio.
    ''' </summary>
    Public Shared Function IsGALDEVIOLiteUser() As Boolean
        Dim qListExchanges As List(Of EntityLayerTM.ExchangeInformation)

        qListExchanges = ListExchanges.FindAll(Function(ei As EntityLayerTM.ExchangeInformation)
                                                   Return ei.LiteEnabled = True
                                               End Function)

        If qListExchanges.Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' This reads g_MaximumMarketValueReached as left by the last CheckMaximumMarketValue call, so
    ''' that call must come first to give a current answer.
    ''' </summary>
    Public Shared Function CanTakeNewTrade() As Boolean
        If IsGALDEVIOLiteUser() = False Then
            Return True
        End If

        If g_MaximumMarketValueReached Then
            MessageBox.Show("Maximum market value reached. No further Buys or Pyramids transactions permitted",
                            "Maximum Market Value",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function

    Public Shared Function CanEditTransaction() As Boolean
        If IsGALDEVIOLiteUser() = False Then
            Return True
        End If

        If g_MaximumMarketValueReached Then
            MessageBox.Show("Maximum market value reached. No editing of transactions permitted",
                            "Maximum Market Value",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function


End Class
