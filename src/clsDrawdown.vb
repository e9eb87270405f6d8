''' <summary>
''' Loads a portfolio's trades and cash adjustments from the database into typed lists for drawdown
''' work, each query filtered by the portfolio ID held in Functions.tPortSettings and ordered by
''' date. Buys, pyramids, sells and adjustments each come from their own table. The two hedge
''' methods read the hedge tables and append to a list the caller passes in, marking those rows
''' IsHedgeTrade so they can sit beside the regular buys and sells. Every method reuses the shared
''' sql and rs fields: it opens the recordset, copies each row into a new object and closes the
''' recordset before returning.
''' </summary>
Public Class clsDrawdown

    ''' <summary>
    ''' Shared by all methods; each method assigns both before use, so no value carries over from
    ''' one call to the next.
    ''' </summary>
    Private Shared sql As String
    Private Shared rs As dao.Recordset

    Public Shared Function GetListAdjustments() As List(Of modListClasses.DDAdjustments)
        Dim ListAdjustments As New List(Of modListClasses.DDAdjustments)
        Dim ddAdj As modListClasses.DDAdjustments

        ' The join supplies the adjustment type's name and ID alongside each amount; adjustments
        ' whose TypeID matches no tblAdjustType row are left out by the inner join.
        sql = "SELECT tblAdjustments.Date as TransactionDate, tblAdjustments.Amount, tblAdjustType.Name as AdjType, tblAdjustType.ID as AdjTypeID FROM tblAdjustments INNER JOIN tblAdjustType on tblAdjustType.ID = tblAdjustments.TypeID WHERE tblAdjustments.PortfolioID = " & Functions.tPortSettings.PortfolioID & " ORDER BY tblAdjustments.Date"

        rs = dbRalsaVel.OpenRecordset(sql)
        ' Rows are copied in the query's date order, so the returned list is already sorted by
        ' AdjustmentDate; an empty result gives an empty list, not Nothing.
        While Not rs.EOF
            ddAdj = New modListClasses.DDAdjustments
            With ddAdj
                .AdjustmentDate = rs.Fields("TransactionDate").Value
                .AdjustmentType = rs.Fields("AdjType").Value
                .Amount = rs.Fields("Amount").Value
                .AdjustmentTypeID = rs.Fields("AdjTypeID").Value
            End With

            ListAdjustments.Add(ddAdj)

            rs.MoveNext()
        End While
        rs.Close()

        GetListAdjustments = ListAdjustments
    End Function

    Public Shared Function GetListBuys() As List(Of modListClasses.DDBuys)
        Dim ListBuys As New List(Of modListClasses.DDBuys)
        Dim buy As modListClasses.DDBuys


        sql = "SELECT ShareCode, ID, TransactionDate, Quantity, Price, Brokerage, AssetID, DB, MVR, Interest, AllSold, ExDivFlag, DivPaidFlag FROM tblBuys WHERE PortfolioID = " & Functions.tPortSettings.PortfolioID & " ORDER BY TransactionDate, ShareCode"

        rs = dbRalsaVel.OpenRecordset(sql)
        While Not rs.EOF
            buy = New modListClasses.DDBuys
            buy.BuyID = rs.Fields("ID").Value
            buy.BuyDate = rs.Fields("TransactionDate").Value
            buy.Quantity = rs.Fields("Quantity").Value
            buy.Price = rs.Fields("Price").Value
            buy.Brokerage = rs.Fields("Brokerage").Value
            ' A null Interest leaves the field at its default instead of failing the assignment;
            ' the other columns are copied as they come.
            If Not IsDBNull(rs.Fields("Interest").Value) Then buy.Interest = rs.Fields("Interest").Value
            buy.AssetID = rs.Fields("AssetID").Value
            buy.DB = rs.Fields("DB").Value
            buy.Code = rs.Fields("ShareCode").Value
            buy.MVR = rs.Fields("MVR").Value
            ' Regular buys are flagged as non-hedge so they stay distinguishable once
            ' GetListHedgeEntries appends hedge buys to the same list.
            buy.IsHedgeTrade = False
            buy.AllSold = rs.Fields("AllSold").Value
            buy.ExDivFlag = rs.Fields("ExDivFlag").Value
            buy.DivPaidFlag = rs.Fields("DivPaidFlag").Value
            ListBuys.Add(buy)
            rs.MoveNext()
        End While
        rs.Close()

        GetListBuys = ListBuys
    End Function

    Public Shared Function GetListPyramids() As List(Of modListClasses.DDPyramids)
        Dim ListPyramids As New List(Of modListClasses.DDPyramids)
        Dim pyr As modListClasses.DDPyramids
        ' Pyramids are tied back to their buy through BuyID; the list is ordered by date only, so
        ' several pyramids on one day have no defined order among themselves.
        sql = "SELECT BuyID, TransactionDate, Quantity, Price, Brokerage FROM tblPyramids WHERE PortfolioID = " & Functions.tPortSettings.PortfolioID & " ORDER BY TransactionDate"

        rs = dbRalsaVel.OpenRecordset(sql)
        While Not rs.EOF
            pyr = New modListClasses.DDPyramids

            With pyr
                .BuyID = rs.Fields("BuyID").Value
                .PyramidDate = rs.Fields("TransactionDate").Value
                .Quantity = rs.Fields("Quantity").Value
                .Price = rs.Fields("Price").Value
                .Brokerage = rs.Fields("Brokerage").Value
            End With

            ListPyramids.Add(pyr)
            rs.MoveNext()
        End While
        rs.Close()

        GetListPyramids = ListPyramids
    End Function

    Public Shared Function GetListSells() As List(Of modListClasses.DDSells)
        Dim ListSells As New List(Of modListClasses.DDSells)
        Dim sell As modListClasses.DDSells
        ' Interest and MVR are taken from the parent buy through the join, so a sell without a
        ' matching tblBuys row is left out.
        sql = "SELECT tblSells.BuyID, tblSells.TransactionDate, tblSells.Quantity, tblSells.Price, tblSells.Brokerage, tblSells.IsLighten, tblBuys.Interest, tblBuys.MVR " & _
              "FROM tblSells INNER JOIN tblBuys ON tblBuys.ID = tblSells.BuyID " & _
              "WHERE tblSells.PortfolioID = " & Functions.tPortSettings.PortfolioID & " ORDER BY tblSells.TransactionDate"

        rs = dbRalsaVel.OpenRecordset(sql)
        While Not rs.EOF
            sell = New modListClasses.DDSells

            With sell
                .BuyID = rs.Fields("BuyID").Value
                .SellDate = rs.Fields("TransactionDate").Value
                .Quantity = rs.Fields("Quantity").Value
                .Price = rs.Fields("Price").Value
                .Brokerage = rs.Fields("Brokerage").Value
                ' TradeComplete is 1 for a full exit and 0 for a lighten: a row with IsLighten
                ' False yields 1, one with IsLighten True yields 0.
                .TradeComplete = If(rs.Fields("IsLighten").Value = False, 1, 0)
                .IsHedgeTrade = False
                If Not IsDBNull(rs.Fields("Interest").Value) Then .Interest = rs.Fields("Interest").Value
                .MVR = rs.Fields("MVR").Value
            End With


            ListSells.Add(sell)
            rs.MoveNext()
        End While
        rs.Close()

        GetListSells = ListSells
    End Function

    ''' <summary>
    ''' Adds hedge buys to the caller's list and returns that same list, so the hedge rows follow
    ''' the regular buys rather than being merged by date. ExDivFlag and DivPaidFlag are not read
    ''' here and keep their defaults.
    ''' </summary>
    Public Shared Function GetListHedgeEntries(ByVal ListBuys As List(Of modListClasses.DDBuys)) As List(Of modListClasses.DDBuys)
        Dim buy As modListClasses.DDBuys

        sql = "SELECT ShareCode, ID, TransDate, Quantity, Price, Brokerage, AssetID, DB, MVR, Interest, AllSold FROM tblHedgeBuys WHERE PortfolioID = " & Functions.tPortSettings.PortfolioID & " ORDER BY TransDate, ShareCode"

        rs = dbRalsaVel.OpenRecordset(sql)
        While Not rs.EOF
            buy = New modListClasses.DDBuys
            buy.BuyID = rs.Fields("ID").Value
            buy.BuyDate = rs.Fields("TransDate").Value
            buy.Quantity = rs.Fields("Quantity").Value
            buy.Price = rs.Fields("Price").Value
            buy.Brokerage = rs.Fields("Brokerage").Value
            buy.Interest = rs.Fields("Interest").Value
            buy.AssetID = rs.Fields("AssetID").Value
            buy.DB = rs.Fields("DB").Value
            buy.Code = rs.Fields("ShareCode").Value
            buy.MVR = rs.Fields("MVR").Value
            buy.AllSold = rs.Fields("AllSold").Value
            buy.IsHedgeTrade = True
            ListBuys.Add(buy)
            rs.MoveNext()
        End While
        rs.Close()


        GetListHedgeEntries = ListBuys
    End Function

    Public Shared Function GetListHedgeExits(ByVal ListSells As List(Of modListClasses.DDSells)) As List(Of modListClasses.DDSells)
        Dim sell As modListClasses.DDSells

        ' Hedge sells take Interest and MVR from their hedge buy; the join drops sells whose BuyID
        ' has no tblHedgeBuys row.
        sql = "SELECT tblHedgeSells.BuyID, tblHedgeSells.TransDate, tblHedgeSells.Quantity, tblHedgeSells.Price, tblHedgeSells.Brokerage, tblHedgeBuys.Interest, tblHedgeBuys.MVR " &
              "FROM tblHedgeSells INNER JOIN tblHedgeBuys ON tblHedgeBuys.ID = tblHedgeSells.BuyID " &
              "WHERE tblHedgeSells.PortfolioID = " & Functions.tPortSettings.PortfolioID & " ORDER BY tblHedgeSells.TransDate"

        rs = dbRalsaVel.OpenRecordset(sql)
        While Not rs.EOF
            sell = New modListClasses.DDSells
            sell.BuyID = rs.Fields("BuyID").Value
            sell.SellDate = rs.Fields("TransDate").Value
            sell.Quantity = rs.Fields("Quantity").Value
            sell.Price = rs.Fields("Price").Value
            sell.Brokerage = rs.Fields("Brokerage").Value
            ' Hedge exits have no lighten column, so every one is recorded as a completed trade.
            sell.TradeComplete = True
            sell.IsHedgeTrade = True
            sell.Interest = rs.Fields("Interest").Value
            sell.MVR = rs.Fields("MVR").Value
            ' Appended after the sells already in the caller's list, and that same list is what
            ' gets returned.
            ListSells.Add(sell)
            rs.MoveNext()
        End While
        rs.Close()

        GetListHedgeExits = ListSells
    End Function


End Class
