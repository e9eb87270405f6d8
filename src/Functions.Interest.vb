' Computes the interest charged on holding a position up to a sale date. GetInterest reads the
' buy, collects the pyramid additions and earlier sells linked to it, appends the pending sale,
' and sorts these events by date. It then accrues interest across each span between events,
' updating the held quantity after each one. GetHedgeInterest does the same for a hedge buy across
' a single span. Both value the position by averaging its price on the start date and on the
' trading day before the span's end, found with PreviousTradingDay.
Imports EntityLayerTM

Partial Module Functions

    Public Function GetInterest(ByVal lBuyID As Integer, ByRef dSellDate As Date, ByVal lSellQty As Integer) As Double

        Dim rsInterest As DAO.Recordset
        Dim dEarlierDate As Date, dPreviousDate As Date
        Dim lDaysCount As Integer
        Dim iCount As Short
        Dim dSellClosePrice As Double
        Dim dRunningInterest As Double
        Dim sPart() As String
        Dim iID As Integer
        ' Slot 0 is never filled; every later slot holds "date,quantity,flag", where P adds to the
        ' held quantity and L subtracts from it.
        Dim sBuyData(0) As String
        Dim Sql As String
        Dim qp As Integer
        Dim extDB As pdu.dataapi.Database

        Sql = "SELECT * FROM tblBuys WHERE ID = " & lBuyID
        rsInterest = dbRalsaVel.OpenRecordset(Sql)

        qp = rsInterest.Fields("Quantity").Value
        dEarlierDate = rsInterest.Fields("TransactionDate").Value
        iID = rsInterest.Fields("AssetID").Value
        extDB = ConvertNGDatabase(rsInterest.Fields("DB").Value)
        rsInterest.Close()
        rsInterest = Nothing

        Sql = "SELECT * FROM tblPyramids WHERE BuyID = " & lBuyID
        rsInterest = dbRalsaVel.OpenRecordset(Sql)
        Do Until rsInterest.EOF
            ReDim Preserve sBuyData(UBound(sBuyData) + 1)
            sBuyData(UBound(sBuyData)) = rsInterest.Fields("TransactionDate").Value & "," & rsInterest.Fields("Quantity").Value & ",P"
            rsInterest.MoveNext()
        Loop

        rsInterest.Close()
        rsInterest = Nothing

        Sql = "SELECT * FROM tblSells WHERE BuyID = " & lBuyID
        rsInterest = dbRalsaVel.OpenRecordset(Sql)
        Do Until rsInterest.EOF
            ReDim Preserve sBuyData(UBound(sBuyData) + 1)
            sBuyData(UBound(sBuyData)) = rsInterest.Fields("TransactionDate").Value & "," & rsInterest.Fields("Quantity").Value & ",L"
            rsInterest.MoveNext()
        Loop

        rsInterest.Close()
        rsInterest = Nothing

        ' The pending sale goes in last, so it comes after any stored sell on the same date.
        ReDim Preserve sBuyData(UBound(sBuyData) + 1)
        sBuyData(UBound(sBuyData)) = dSellDate & "," & lSellQty & ",L"

        ' This is an insertion sort over slots 1 and up. The strict ">" comparison keeps same-date
        ' entries in the order they were added.
        For iSort As Integer = 2 To UBound(sBuyData)
            Dim sEntry As String = sBuyData(iSort)
            Dim jSort As Integer = iSort - 1
            Do While jSort >= 1 AndAlso CDate(Split(sBuyData(jSort), ",")(0)) > CDate(Split(sEntry, ",")(0))
                sBuyData(jSort + 1) = sBuyData(jSort)
                jSort -= 1
            Loop
            sBuyData(jSort + 1) = sEntry
        Next iSort

        ' Index 0 is always empty. Entries are handled in date order, with the closing sale
        ' last among entries on the same date.
        For iCount = 1 To UBound(sBuyData)
            sPart = Split(sBuyData(iCount), ",")

            dSellClosePrice = GetClosePrice(iID, extDB, True, dEarlierDate)
            ' This values the quantity held during the span at the span's start date.
            Dim Interest = qp * dSellClosePrice

            ' The same quantity is also valued at the trading day before the entry's date.
            dPreviousDate = PreviousTradingDay(CDate(sPart(0)))
            dSellClosePrice = GetClosePrice(iID, extDB, True, dPreviousDate)
            Dim PreInterest = qp * dSellClosePrice

            lDaysCount = CInt(DateDiff(DateInterval.Day, dEarlierDate, CDate(sPart(0))))

            ' Daily compounding applied to the average value. At a 5% rate over 30 days,
            ' (1+0.05/365)^30-1 ≈ 0.004118, so an average value of 10000 adds about 41.18. Entries
            ' on the same date have zero days and add nothing.
            dRunningInterest = dRunningInterest + (((PreInterest + Interest) / 2) * ((1 + (tPortSettings.InterestRate / 100) / 365) ^ lDaysCount - 1))

            dEarlierDate = CDate(sPart(0))
            ' The quantity changes only after the span has been charged, so the new quantity
            ' applies from this date onward.
            If sPart(2) = "P" Then
                qp = qp + CInt(sPart(1))
            Else
                qp = qp - CInt(sPart(1))
            End If
        Next iCount

        GetInterest = dRunningInterest

    End Function

    Public Function GetHedgeInterest(ByVal lBuyID As Integer, ByRef dSellDate As Date, ByVal lSellQty As Integer) As Double

        Dim rsInterest As DAO.Recordset
        Dim dEarlierDate As Date, dPreviousDate As Date
        Dim lDaysCount As Integer
        Dim dSellClosePrice As Double
        Dim iID As Integer
        Dim Sql As String
        Dim qp As Integer
        Dim extDB As pdu.dataapi.Database

        Sql = "SELECT * FROM tblHedgeBuys WHERE ID = " & lBuyID
        rsInterest = dbRalsaVel.OpenRecordset(Sql)

        qp = rsInterest.Fields("Quantity").Value
        dEarlierDate = rsInterest.Fields("TransDate").Value
        iID = rsInterest.Fields("AssetID").Value
        extDB = ConvertNGDatabase(rsInterest.Fields("DB").Value)

        rsInterest.Close()
        rsInterest = Nothing

        dSellClosePrice = GetClosePrice(iID, extDB, True, dEarlierDate)
        Dim Interest = qp * dSellClosePrice

        ' The end-of-span value uses the trading day before the sale, the same rule GetInterest
        ' uses for each entry.
        dPreviousDate = PreviousTradingDay(dSellDate)
        dSellClosePrice = GetClosePrice(iID, extDB, True, dPreviousDate)
        Dim PreInterest = qp * dSellClosePrice

        lDaysCount = CInt(DateDiff(DateInterval.Day, dEarlierDate, dSellDate))

        Dim dHedgeInterest = (((PreInterest + Interest) / 2) * ((1 + (tPortSettings.InterestRate / 100) / 365) ^ lDaysCount - 1))

        GetHedgeInterest = dHedgeInterest

    End Function

    Public Function PreviousTradingDay(ByVal sDate As Date) As Date

        ' Weekday gives Sunday=1 through Saturday=7, so subtracting 1 lines it up with DayOfWeek.
        ' Monday steps back 3 days and Sunday steps back 2, both landing on Friday. Every other
        ' day steps back 1, so Saturday also gives Friday. Holidays are not skipped.
        If Weekday(sDate) - 1 = DayOfWeek.Monday Then
            PreviousTradingDay = DateAdd(DateInterval.Day, -3, sDate)
        ElseIf Weekday(sDate) - 1 = DayOfWeek.Sunday Then
            PreviousTradingDay = DateAdd(DateInterval.Day, -2, sDate)
        Else
            PreviousTradingDay = DateAdd(DateInterval.Day, -1, sDate)
        End If

    End Function

End Module
