'---------------------------------------------------------------------------------------
' Module    : modCHPieChart
' DateTime  : 31/07/2014
' Purpose   : draw "pie" chart
'---------------------------------------------------------------------------------------

Module modCHPieChart
' Purpose   : all pieces of Pie Chart
    Public Structure tPieChartData
        Dim sName As String             ' the name of pie piece (Stock Code/Sector/Risk)
        Dim fperc As Double             ' the value for pie piece: percentage in unleveraged portfolios, NTA $ in leveraged portfolios
        Dim lcolor As Integer           ' color of pie piece
        Dim nIndex As Short             ' sorting index of pie piece
        Dim fValue As Double            ' DOLLAR VALUE
        Dim fMarketValue As Double      ' this value is only needed in a leveraged portfolio
        Dim fMarginRequired As Double
    End Structure

    Private m_lColors() As Integer
    Public bZeroCash As Boolean
    Private fNoCashPortValue As Double
    Private fSumMarketValue As Double
    Private fSumMarginRequired As Double
    Private fCash As Double
    Public SetPieColors As Boolean = False
    Public colArrList As New ArrayList

    ''' <summary>
    ''' nType selects the grouping: 1 by share, 2 by sector, 3 by risk. Any other value shows a
    ''' message and returns False. SetPieColors is raised only after a successful build, so the next
    ''' draw picks new legend colours.
    ''' </summary>
    Public Function DevelopPieChartData(ByRef tPieData() As tPieChartData, ByRef nType As Short, ByRef fCashPerc As Double, ByRef iUsingType As Short, CashAvailable As Double, TotalMarketValue As Double) As Boolean

        Dim bVal As Boolean ' boolena value for sub returns

        ' This is reset on every build. A previous chart's rescaling must not carry over into this
        ' one.
        bZeroCash = False

        If (nType = 1) Then
            bVal = DevelopShareData(fCashPerc, tPieData, iUsingType, CashAvailable, TotalMarketValue)
        ElseIf (nType = 2) Then
            bVal = DevelopSectorData(fCashPerc, tPieData, iUsingType, CashAvailable, TotalMarketValue)
        ElseIf (nType = 3) Then
            bVal = DevelopRiskData(fCashPerc, tPieData, iUsingType, CashAvailable, TotalMarketValue)
        Else
            MsgBox("Unknown Pie Chart Type receiven in 'DevelopPieChartData' : " & nType, MsgBoxStyle.Critical)
            Exit Function
        End If

        ' A builder that returns False may leave tPieData partly filled. Returning here keeps
        ' SetPieColors unchanged, so the old colours stay.
        If (Not bVal) Then Exit Function

        SetPieColors = True

        DevelopPieChartData = True
    End Function

    Private Function DevelopSectorData(ByRef fCashPerc As Double, ByRef tPieData() As tPieChartData, ByRef iUsingType As Short, CashAvailable As Double, TotalMarketValue As Double) As Boolean

        Dim iNumBuyShares As Integer ' for convert buy portfolio trade into shares
        Dim fCurrVal As Double, fSum As Double, fMaxVal As Double ' current value of stock in %, value of all stocks, max from values
        Dim iMaxIndex As Short ' index of max value
        Dim nIndex As Short ' index of color
        Dim tCurrHold() As tCurrHoldings
        Dim i As Short, j As Short
        Dim rs As DAO.Recordset
        Dim sSector As String
        Dim nCount As Short, nDCnt As Short
        Dim TempMaxValue As Double

        Dim dTot As Double = 0

        GetCurrHoldings(tCurrHold, dTot, True)

        ' Holdings occupy tCurrHold(0) to tCurrHold(UBound - 1). The array is sized for one slice
        ' per holding, which is the most there can be before grouping.
        ReDim tPieData(UBound(tCurrHold) - 1)

        nCount = 0
        i = 0
        fSumMarginRequired = 0
        fCash = 0
        fMaxVal = -10000

        While (i < UBound(tCurrHold))
            ' This is reset for each holding, so each slice's fMarketValue grows by only this
            ' holding's market value.
            fSumMarketValue = 0

            ' sector name
            rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblBuys WHERE tblBuys!ID = " & tCurrHold(i).lBuyID)

            If (Not rs.EOF) Then
                ' Names are upper-cased and cut to 15 characters before grouping. Sectors that
                ' differ only in case, or after the 15th character, merge into one slice.
                sSector = UCase(rs.Fields("SectorName").Value)
                If (Len(sSector) > 15) Then
                    sSector = Left(sSector, 15)
                End If
            Else
                MsgBox("Error Geting tblBuy!ID", vbCritical)
                rs.Close()
                Exit Function
            End If
            rs.Close()
            ' The net quantity held is the original quantity plus shares bought minus shares sold.
            iNumBuyShares = tCurrHold(i).lOrigQty + tCurrHold(i).lBuyQty - tCurrHold(i).lSellQty

            If (iUsingType = 1) Then ' % of portfolio
                ' Dividing by 100 / fMargin is the same as multiplying by fMargin / 100. For
                ' example, 1000 shares at 2.50 with fMargin 50 give 2500 / 2 = 1250.
                fCurrVal = iNumBuyShares * tCurrHold(i).fAvePriceCurr / (100 / tCurrHold(i).fMargin)
            Else ' Exposure
                ' In exposure mode the slice holds the full market value (2500 in the same
                ' example). The margin part (1250) goes into fSumMarginRequired.
                fCurrVal = iNumBuyShares * tCurrHold(i).fAvePriceCurr
                fSumMarketValue += fCurrVal
                fSumMarginRequired += (iNumBuyShares * tCurrHold(i).fAvePriceCurr) / (100 / tCurrHold(i).fMargin)
            End If

            ' add percentage for exists sector or create new piece of pie chart
            ' find index for this SectorName
            j = 0

            While (j < nCount)
                If (tPieData(j).sName = sSector) Then ' this sector exists

                    tPieData(j).fPerc = tPieData(j).fPerc + fCurrVal

                    tPieData(j).fValue += fCurrVal

                    tPieData(j).fMarketValue = tPieData(j).fMarketValue + fSumMarketValue
                    tPieData(j).fMarginRequired = tPieData(j).fMarginRequired + fSumMarketValue / (100 / tCurrHold(i).fMargin)

                    Exit While ' get out of while loop
                End If
                j = j + 1
            End While

            If (j = nCount) Then        ' this is a new sector name
                tPieData(nCount).fPerc = fCurrVal
                tPieData(j).fValue = fCurrVal

                tPieData(nCount).sName = sSector
                tPieData(nCount).nIndex = 1000

                tPieData(j).fMarketValue = tPieData(j).fMarketValue + fSumMarketValue
                tPieData(j).fMarginRequired = tPieData(j).fMarginRequired + fSumMarketValue / (100 / tCurrHold(i).fMargin)

                nCount = nCount + 1 ' make the array larger
            End If
            i = i + 1
        End While

        ' An empty result gives ReDim (-1), which is a zero-length array. The later loops then
        ' skip, fSum stays 0 and cash becomes 100%.
        ReDim Preserve tPieData(nCount - 1)

        j = 0
        fSum = 0

        If iUsingType = 1 Then ' f percentage of portfolio

            While (j <= UBound(tPieData))    ' get percentage from all sector values
                ' fPerc held dollars until now. Here it becomes a fraction of g_fPortfolioValue. A
                ' zero portfolio value gives Infinity or NaN, not an exception.
                tPieData(j).fPerc = tPieData(j).fPerc / g_fPortfolioValue
                fSum += tPieData(j).fPerc
                j += 1
            End While

        Else   'exposure part

            'get current portfolio value of cash and leveraged stock
            fCash = g_fPortfolioValue - fSumMarginRequired

            While (j <= UBound(tPieData))
                ' In exposure mode the fraction is taken against market value plus available cash,
                ' not against the portfolio value.
                tPieData(j).fPerc = tPieData(j).fValue / (TotalMarketValue + CashAvailable)
                fSum += tPieData(j).fPerc
                j += 1
            End While

        End If

        ' If the holdings add up to more than the whole, cash is shown as 0. The sort loop then
        ' rescales each slice to its share of the summed fValue, so the slices add up to 1 again.
        If (fSum > 1) Then
            fCashPerc = 0
            bZeroCash = True
            fNoCashPortValue = 0
            For nDCnt = 0 To UBound(tPieData)
                fNoCashPortValue += tPieData(nDCnt).fValue
            Next
        Else
            fCashPerc = 1 - fSum
        End If

        ' sort the array with shorting index
        nIndex = 0
        ' This is a selection sort on rank. Each pass gives the next rank (0, 1, 2 ...) to the
        ' largest slice still at 1000. It ends when no slice is left at 1000. DrawThePieChart
        ' relies on the ranks being exactly 0 to n-1.
        Do
            i = 0
            iMaxIndex = 1000
            ' The start value is below zero, so a negative fPerc still gets a rank. This matters
            ' for a cash slice when holdings exceed 1.
            TempMaxValue = -1000

            While (i <= UBound(tPieData))

                If (tPieData(i).nIndex = 1000) Then ' not shorted yet
                    If bZeroCash Then
                        tPieData(i).fPerc = tPieData(i).fValue / fNoCashPortValue
                    End If

                    If (tPieData(i).fPerc > TempMaxValue) Then
                        TempMaxValue = tPieData(i).fPerc
                        iMaxIndex = i

                    End If
                End If

                i = i + 1
            End While

            ' for this pass force loop to End if not find max
            If (iMaxIndex = 1000) Then Exit Do

            tPieData(iMaxIndex).nIndex = nIndex
            nIndex = nIndex + 1
        Loop

        ' now only assign colors accoring the shorting index
        i = 0
        While (i <= UBound(tPieData))
            tPieData(i).lColor = GetPieColor(tPieData(i).nIndex)
            i = i + 1
        End While
        tCurrHold = Nothing
        DevelopSectorData = True
    End Function

    Private Function DevelopShareData(ByRef fCashPerc As Double, ByRef tPieData() As tPieChartData, ByRef iUsingType As Short, CashAvailable As Double, TotalMarketValue As Double) As Boolean

        Dim iNumBuyShares As Integer ' for convert buy portfolio trade into shares
        Dim fCurrVal As Double, fSum As Double, fMaxVal As Double ' current value of stock in %, value of all stocks, max from values
        Dim iMaxIndex As Short ' index of max value
        Dim nIndex As Short ' index of color
        Dim tCurrHold() As tCurrHoldings
        Dim i As Short

        Dim dTot As Double = 0

        GetCurrHoldings(tCurrHold, dTot, True)

        ReDim tPieData(UBound(tCurrHold) - 1)

        Dim rs As DAO.Recordset
        Dim TempMaxValue As Double
        ' this step is similar for both pie chart
        i = 0

        fSumMarginRequired = 0
        fSumMarketValue = 0
        fCash = 0

        fMaxVal = -10000
        ' Each holding becomes its own slice, at the same index as in tCurrHold.
        While (i < UBound(tCurrHold))

            ' *** STOCK Part ***
            ' set piece name
            rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblBuys WHERE tblBuys!ID = " & tCurrHold(i).lBuyID)
            If (Not rs.EOF) Then
                tPieData(i).sName = rs.Fields("ShareCode").Value
            Else
                MsgBox("Error Geting tblBuy!ID", vbCritical)
                rs.Close()
                Exit Function
            End If
            rs.Close()

            ' get current value of stock as a percentage of portfolio
            iNumBuyShares = tCurrHold(i).lOrigQty + tCurrHold(i).lBuyQty - tCurrHold(i).lSellQty

            If (iUsingType = 1) Then
                fCurrVal = iNumBuyShares * tCurrHold(i).fAvePriceCurr / (100 / tCurrHold(i).fMargin)
            Else
                fCurrVal = iNumBuyShares * tCurrHold(i).fAvePriceCurr
                fSumMarketValue = fSumMarketValue + fCurrVal
                fSumMarginRequired = fSumMarginRequired + ((iNumBuyShares * tCurrHold(i).fAvePriceCurr) / (100 / tCurrHold(i).fMargin))
            End If

            ' This is overwritten by the loop below in exposure mode.
            tPieData(i).fPerc = fCurrVal / g_fPortfolioValue
            ' add all values to get current % of portfolio value in shares
            fSum += tPieData(i).fPerc
            ' set index not shorted yet
            tPieData(i).nIndex = 1000
            tPieData(i).fValue = fCurrVal
            i += 1
        End While

        'calculate current value of cash.
        If Not (iUsingType = 1) Then
            'calculate cash by subtracting market values from total portfolio value
            fSum = 0
            fCash = g_fPortfolioValue - fSumMarginRequired

            For i = 0 To UBound(tCurrHold) - 1
                tPieData(i).fPerc = tPieData(i).fValue / (TotalMarketValue + CashAvailable)
                fSum = fSum + tPieData(i).fPerc
            Next

        End If

        ' now determine value of cash
        ReDim Preserve tPieData(UBound(tPieData) + 1)
        tPieData(UBound(tPieData)).sName = "CASH"
        tPieData(UBound(tPieData)).fPerc = 1 - fSum
        tPieData(UBound(tPieData)).fValue = CashAvailable
        tPieData(UBound(tPieData)).nIndex = 1000
        Dim nDCnt As Short

        ' *****
        If (fSum > 1) Then
            fCashPerc = 0
            bZeroCash = True
            fNoCashPortValue = 0
            For nDCnt = 0 To UBound(tPieData)
                fNoCashPortValue += tPieData(nDCnt).fValue
            Next
        Else
            fCashPerc = 1 - fSum
        End If

        ' sort the array with shorting index
        nIndex = 0
        Do
            i = 0

            iMaxIndex = 1000
            TempMaxValue = -1000

            While (i <= UBound(tPieData))
                If (tPieData(i).nIndex = 1000) Then ' not shorted yet
                    If bZeroCash Then
                        tPieData(i).fPerc = tPieData(i).fValue / fNoCashPortValue
                    End If
                    If (tPieData(i).fPerc > TempMaxValue) Then
                        TempMaxValue = tPieData(i).fPerc
                        iMaxIndex = i
                    End If
                End If

                i = i + 1
            End While

            ' for this pass force loop to End if not find max
            If (Not iMaxIndex <> 1000) Then Exit Do
            tPieData(iMaxIndex).nIndex = nIndex
            nIndex = nIndex + 1
        Loop

        'set colors accoring shorting index as for shares as for the CASH piece set color
        i = 0

        While (i <= UBound(tPieData))
            tPieData(i).lColor = GetPieColor(tPieData(i).nIndex)
            i = i + 1
        End While
        tCurrHold = Nothing
        DevelopShareData = True
    End Function

    Private Function DevelopRiskData(ByRef fCashPerc As Double, ByRef tPieData() As tPieChartData, ByRef iUsingType As Short, CashAvailable As Double, TotalMarketValue As Double) As Boolean

        Dim iNumBuyShares As Integer ' for convert buy portfolio trade into shares
        Dim fCurrVal As Double, fSum As Double, fMaxVal As Double ' current value of stock in %, value of all stocks, max from values
        Dim iMaxIndex As Short ' index of max value
        Dim nIndex As Short ' index of color
        Dim tCurrHold() As tCurrHoldings
        Dim i As Short, j As Short
        Dim rs As DAO.Recordset
        Dim sRiskName As String 'will bee dynamic now
        Dim nCount As Short, nDCnt As Short
        Dim TempMaxValue As Double
        Dim dTot As Double = 0

        GetCurrHoldings(tCurrHold, dTot, True)

        ReDim tPieData(UBound(tCurrHold) - 1)

        nCount = 0
        i = 0
        fMaxVal = -10000
        fCash = 0
        fSumMarginRequired = 0

        While (i < UBound(tCurrHold))
            fSumMarketValue = 0

            rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblBuys WHERE tblBuys!ID = " & tCurrHold(i).lBuyID)

            If (Not rs.EOF) Then
                ' Grouping is by the risk name, not by TradeRiskID, so IDs that share a name form
                ' one slice.
                sRiskName = Functions.GetRiskName(rs.Fields("TradeRiskID").Value)
            Else
                MsgBox("Error Geting tblBuy!ID", MsgBoxStyle.Critical)
                rs.Close()
                Exit Function
            End If
            rs.Close()
            iNumBuyShares = tCurrHold(i).lOrigQty + tCurrHold(i).lBuyQty - tCurrHold(i).lSellQty

            If (iUsingType = 1) Then ' % of portfolio
                fCurrVal = iNumBuyShares * tCurrHold(i).fAvePriceCurr / (100 / tCurrHold(i).fMargin)
            Else ' Exposure
                fCurrVal = iNumBuyShares * tCurrHold(i).fAvePriceCurr
                fSumMarketValue = fSumMarketValue + fCurrVal
                fSumMarginRequired = fSumMarginRequired + ((iNumBuyShares * tCurrHold(i).fAvePriceCurr) / (100 / tCurrHold(i).fMargin))
            End If

            ' add percentage for exists sector or create new piece of pie chart
            ' find index for this SectorName
            j = 0

            While (j < nCount)
                If (tPieData(j).sName = sRiskName) Then ' this sector exists
                    tPieData(j).fPerc = tPieData(j).fPerc + fCurrVal
                    tPieData(j).fValue += fCurrVal
                    tPieData(j).fMarketValue = tPieData(j).fMarketValue + fSumMarketValue
                    tPieData(j).fMarginRequired = tPieData(j).fMarginRequired + fSumMarketValue / (100 / tCurrHold(i).fMargin)

                    Exit While ' get out of while loop
                End If
                j = j + 1
            End While

            If (j = nCount) Then        ' this is a new sector name
                tPieData(nCount).fPerc = fCurrVal

                tPieData(j).fValue = fCurrVal
                tPieData(nCount).sName = sRiskName
                tPieData(nCount).nIndex = 1000

                tPieData(j).fMarketValue = tPieData(j).fMarketValue + fSumMarketValue
                tPieData(j).fMarginRequired = tPieData(j).fMarginRequired + fSumMarketValue / (100 / tCurrHold(i).fMargin)

                nCount = nCount + 1 ' make the array larger
            End If
            i = i + 1
        End While

        ReDim Preserve tPieData(nCount - 1)


        ' this is Risk Part
        j = 0


        If iUsingType = 1 Then ' percentage of portfolio

            fSum = 0

            While (j <= UBound(tPieData))    ' get percentage from all risk values
                tPieData(j).fPerc = tPieData(j).fPerc / g_fPortfolioValue
                fSum += tPieData(j).fPerc
                j += 1
            End While

        Else   'exposure part

            'calculate cash by subtracting market values from total portfolio value
            fSum = 0
            fCash = g_fPortfolioValue - fSumMarginRequired

            While (j <= UBound(tPieData))
                tPieData(j).fPerc = tPieData(j).fValue / (TotalMarketValue + CashAvailable)
                fSum += tPieData(j).fPerc
                j += 1
            End While

        End If


        If fSum > 1 Then

            fCashPerc = 0
            bZeroCash = True
            fNoCashPortValue = 0
            For nDCnt = 0 To UBound(tPieData)
                fNoCashPortValue += tPieData(nDCnt).fValue
            Next
        Else
            fCashPerc = 1 - fSum
        End If

        ' sort the array with shorting index
        nIndex = 0
        Do
            ' find next second value
            i = 0

            iMaxIndex = 1000
            TempMaxValue = -1000

            While (i <= UBound(tPieData))

                If (tPieData(i).nIndex = 1000) Then ' not shorted yet
                    If bZeroCash Then
                        tPieData(i).fPerc = tPieData(i).fValue / fNoCashPortValue
                    End If
                    If (tPieData(i).fPerc > TempMaxValue) Then
                        TempMaxValue = tPieData(i).fPerc
                        iMaxIndex = i
                    End If
                End If
                i = i + 1
            End While

            ' for this pass force loop to End if not find max
            If (iMaxIndex = 1000) Then Exit Do
            tPieData(iMaxIndex).nIndex = nIndex
            nIndex = nIndex + 1
        Loop

        ' now only assign colors according the shorting index
        i = 0
        While (i <= UBound(tPieData))
            tPieData(i).lColor = GetPieColor(tPieData(i).nIndex)
            i = i + 1
        End While
        tCurrHold = Nothing
        DevelopRiskData = True
    End Function

    Private Function GetPieColor(ByRef nIndex As Short) As Integer

        ' UBound on an array that has not been allocated raises an error. In that case nSize stays
        ' -1 and the palette is filled on first use.
        On Error Resume Next

        Dim nSize As Short

        nSize = -1
        nSize = UBound(m_lColors)
        On Error GoTo 0

        If (nSize = -1) Then
            FillColorsArray()
        End If
        ' Colours repeat by rank. For example, rank 15 gives 15 Mod 13 = 2.
        nSize = nIndex Mod UBound(m_lColors)

        GetPieColor = m_lColors(nSize)
    End Function

    Private Sub FillColorsArray()
        ReDim m_lColors(13)
        m_lColors(0) = RGB(255, 163, 149)
        m_lColors(1) = RGB(211, 100, 84)
        m_lColors(2) = RGB(163, 1, 33)
        m_lColors(3) = RGB(255, 255, 128)
        m_lColors(4) = RGB(227, 220, 74)
        m_lColors(5) = RGB(173, 183, 60)
        m_lColors(6) = RGB(131, 130, 80)
        m_lColors(7) = RGB(196, 203, 255)
        m_lColors(8) = RGB(6, 231, 255)
        m_lColors(9) = RGB(137, 131, 255)
        m_lColors(10) = RGB(84, 100, 177)
        m_lColors(11) = RGB(254, 137, 245)
        m_lColors(12) = RGB(216, 32, 236)
        m_lColors(13) = RGB(159, 55, 157)
    End Sub

    Public Function DrawThePieChart(ByRef frm As Form, ByRef tPieData() As tPieChartData, ByRef picChart As PictureBox, ByRef picLegends As PictureBox, diameter As Integer, FormResize As Boolean, CashAvailable As Double, TotalMarketValue As Double, RBIndex As Integer) As Boolean

        Dim width As Integer, height As Integer
        Dim i As Integer
        Dim col As Color

        width = picChart.Width
        height = picChart.Height

        ' set the chart graphic with this settings
        Dim pieChart As New PieChart
        Dim pieRenderer As New Render
        With pieChart
            .KeyTitle = "Legend"
            .KeyTitleFontStyle = FontStyle.Bold
            .ImageSize = New Size(width, height)
            .AutoSize = False
            .Diameter = diameter
            .Thickness = 5
            .Color = System.Drawing.Color.Beige
            .GraphBorder = True
        End With

        Dim rand As New Random()
        Dim str As String
        Dim total As Double = 0

        Dim LArrList As ArrayList
        ' Random colours are made only once per DevelopPieChartData call. Redraws of the same
        ' data, such as on resize, keep their colours. colArrList is indexed by slice position, so
        ' it must have at least as many entries as tPieData.
        If SetPieColors = True Then ' cash is showing a blank legends name

            LArrList = New ArrayList
            For i = 0 To tPieData.Length - 1
                ' Next(1, 254) gives each channel a value from 1 to 253.
                Dim rnd1Red As Integer = CType(rand.Next(1, 254), Integer)
                Dim rnd1Green As Integer = CType(rand.Next(1, 254), Integer)
                Dim rnd1Blue As Integer = CType(rand.Next(1, 254), Integer)
                col = System.Drawing.Color.FromArgb(rnd1Red, rnd1Green, rnd1Blue)

                LArrList.Add(col)
            Next
            SetPieColors = False
            colArrList = LArrList
        End If

        For i = 0 To tPieData.Length - 1
            total += tPieData(i).fValue
        Next

        Dim j As Integer = 0
        ' Slices are added in rank order, largest first. The loop ends only when every rank from 0
        ' to Length - 1 has been found. A missing or repeated nIndex keeps it from ending.
        Do
            For i = 0 To tPieData.Length - 1
                If j = tPieData(i).nIndex Then
                    If RBIndex = 1 Then
                        ' With fValue 2500, a market value of 8000 and cash of 2000, the label
                        ' reads "25.00 %". The other mode divides by the sum of all slice values
                        ' instead.
                        str = (Format(tPieData(i).fValue / (TotalMarketValue + CashAvailable) * 100, "0.00").ToString & Space(1) & "%")
                    Else
                        str = (Format((tPieData(i).fValue / total) * 100, "0.00").ToString & Space(1) & "%")
                    End If

                    ' The colour is taken by array position i, not by rank, so a slice keeps its
                    ' colour whatever its rank.
                    pieChart.PieSliceCollection.Add(New PieSlice(tPieData(i).fValue, CType(colArrList.Item(i), System.Drawing.Color), tPieData(i).sName.ToString & Space(3) & str))
                    j = j + 1
                    Exit For
                End If
            Next
        Loop Until j = tPieData.Length

        picChart.Image = pieRenderer.DrawChart(pieChart)
        picLegends.Image = pieRenderer.DrawKey(pieChart)

    End Function
End Module
