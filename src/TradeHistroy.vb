''' <summary>
''' Builds a one-line history for a buy by reading its pyramid rows as "P" and its sell rows as "L"
''' from two tables filtered by the buy ID. It then sorts those rows by transaction date and appends
''' each letter after a leading "B", for example "B P L".
''' </summary>
Public Class TradeHistroy

    Private Class TradeInformation
        Public TradeType As String
        Public TradeDate As Date
    End Class

    Public Shared Function GetTradeHistroy(BuyID As Integer) As String
        ' The string always starts with "B", so a buy with no pyramid or sell rows returns just
        ' "B".
        Dim ReturnValue = "B"
        Dim Query As String

        Dim rs As DAO.Recordset

        Dim TradeInfo As New List(Of TradeInformation)

        Query = "SELECT * FROM tblPyramids WHERE BuyID = " & BuyID
        rs = dbRalsaVel.OpenRecordset(Query)
        While rs.EOF = False

            Dim TI As New TradeInformation
            TI.TradeType = "P"
            TI.TradeDate = rs.Fields("TransactionDate").Value

            TradeInfo.Add(TI)

            rs.MoveNext()
        End While

        rs.Close()

        Query = "SELECT * FROM tblSells WHERE BuyID = " & BuyID
        rs = dbRalsaVel.OpenRecordset(Query)
        While rs.EOF = False

            Dim TI As New TradeInformation
            TI.TradeType = "L"
            TI.TradeDate = rs.Fields("TransactionDate").Value

            TradeInfo.Add(TI)

            rs.MoveNext()
        End While

        rs.Close()


        ' List.Sort is not stable, so rows with equal dates may come out in either order.
        TradeInfo.Sort(Function(p1, p2) p1.TradeDate.CompareTo(p2.TradeDate))

        For Each ti In TradeInfo
            ReturnValue = ReturnValue & " " & ti.TradeType
        Next

        Return ReturnValue
    End Function

End Class
