' Rebuilds tblAllTrades from scratch as a flat list of buy, pyramid, sell and lighten rows for the
' portfolio in tPortSettings.PortfolioID, reading and writing through the DAO database dbRalsaVel.
' Share buys come first: each buy's money is scaled by its MVR percentage, then its pyramids and
' sells are merged by stepping one calendar day at a time. A running money total and unit count
' carry through that walk, so each sell takes its proportional share of what is then held. Hedge
' buys follow, where each sell is a fraction of the original buy total. The module-level EndDate
' is passed through CheckEndDate for every share pyramid and sell, and the progress bar advances
' once per share buy.
Option Strict Off
Option Explicit On

Imports EntityLayerTM
Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports System.Reflection
Imports DAO

Partial Module Functions


    ''' <summary>
    ''' The hedge pass never touches pb, and pb.Maximum is set only when the share query returns
    ''' rows.
    ''' </summary>
    Public Sub CalcMarginForAllTrades(ByVal pb As System.Windows.Forms.ProgressBar)
        Dim sql As String
        ' The DELETE has no WHERE, so rows for every portfolio are removed before this portfolio's
        ' rows are written.
        dbRalsaVel.Execute("DELETE FROM tblAllTrades", Missing.Value)

        ' Despite its name and comment, this holds the running margin-adjusted money of the open
        ' position. It is set from the buy, grown by each pyramid and reduced by each sell.
        Dim OldMVR As Double   'old MVR of the Buy
        Dim NewMVR As Double 'the new mvr from the database table current
        Dim rs As Recordset
        Dim rspyramid As Recordset
        Dim rssell As Recordset
        ' Units still held for the current share buy. It is the divisor that turns a sell quantity
        ' into a fraction of OldMVR.
        Dim intquantity As Integer
        Dim l As Integer
        Dim c As Integer
        Dim totalmoney As Double
        Dim BuyQuantityAdjust As Double
        ' The day walk runs from bFirstTrade to bLastTrade, and bFirstTrade also serves as the day
        ' being matched.
        Dim bFirstTrade As Date
        Dim bLastTrade As Date
        Dim interest As Double
        Dim iSellCount, iSellsTotal As Int16
        Dim Action As String
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '''''''''''''''Share Trades''''''''''''''''''''''''
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        sql = "SELECT tblBuys!MVR as MVR, tblBuys!Interest As Interest, tblBuys!Quantity as Quantity, tblBuys!Price as Price, " & _
                "tblBuys!TransactionDate as BuyDate, tblBuys!DB as Asset_DB, tblBuys!Brokerage as Brokerage, tblBuys!AssetID as Asset_ID, " & _
                "tblBuys!ShareCode as StockCode, tblBuys!ID as BuyID, tblBuys!TradeRiskID as EntryRiskID " & _
                "FROM tblBuys WHERE tblBuys.PortfolioID = " & tPortSettings.PortfolioID
        rs = dbRalsaVel.OpenRecordset(sql, Missing.Value, Missing.Value, Missing.Value)

        c = 0
        If Not rs.EOF Then
            rs.MoveLast()                           ' Need to do this to get an accurate record count.  Inefficient but works.
            l = rs.RecordCount
            pb.Maximum = l
            rs.MoveFirst()                          ' Reset to first record.
        End If


        While Not rs.EOF

            ' The walk starts at the buy date, but an earlier sell or pyramid moves the start
            ' back.
            bFirstTrade = CType(rs.Fields("BuyDate").Value, Date)   'initialise the firsttrade to the first buy date

            ' A missing, zero or negative MVR becomes 100, which leaves the money at full cost.
            If IsDBNull(rs.Fields("MVR").Value) Then
                NewMVR = 100
            Else
                If rs.Fields("MVR").Value > 0 Then
                    NewMVR = rs.Fields("MVR").Value
                Else
                    NewMVR = 100
                End If
            End If
            If IsDBNull(rs.Fields("Interest").Value) Then
                interest = 0
            Else
                interest = rs.Fields("Interest").Value
            End If

            ' Dividing by 100/NewMVR takes NewMVR percent of the cost. For example, 1000 units at
            ' 2.50 with MVR 60 gives 2500/1.667 = 1500.
            OldMVR = (rs.Fields("Quantity").Value * rs.Fields("Price").Value) / (100 / NewMVR)

            intquantity = rs.Fields("Quantity").Value

            'Buy
            totalmoney = (rs.Fields("Price").Value * rs.Fields("Quantity").Value) / (100 / NewMVR)

            ' The INSERT has no column list, so its 14 values must stay in tblAllTrades' column
            ' order. The date is written unquoted as its OLE Automation serial number. Doubling
            ' apostrophes in the stock code keeps the SQL literal from ending early.
            sql = "INSERT INTO tblAllTrades Values(" & Convert.ToDateTime(rs.Fields("BuyDate").Value).ToOADate & Chr(44) & "'" & _
                                                Replace(rs.Fields("StockCode").Value & "", "'", "''") & "'," & "'" & _
                                                rs.Fields("Quantity").Value & "'," & "'" & _
                                                rs.Fields("Price").Value & "'," & "'" & _
                                                NewMVR & "'," & "'" & _
                                                Format(totalmoney, "0.00") & "'," & "'" & _
                                                rs.Fields("BROKERAGE").Value & "'," & "'" & _
                                                interest & "'," & "'" & _
                                                "Buy" & "', " & _
                                                 rs.Fields("BuyID").Value & ", " & _
                                                  rs.Fields("EntryRiskID").Value & ", " & _
                                                  rs.Fields("Asset_ID").Value & ", " & _
                                                  rs.Fields("Asset_DB").Value & ",False)"
            dbRalsaVel.Execute(sql, Missing.Value)


            'get the pyramids and sells for the selected trade
            rspyramid = dbRalsaVel.OpenRecordset("SELECT * FROM tblPyramids WHERE tblPyramids!BuyID= " & rs.Fields("BuyID").Value & " " & _
                                                        "ORDER BY tblPyramids!TransactionDate ", Missing.Value, Missing.Value, Missing.Value)

            ' Ascending order lets the day walk meet sells in the order they happened.
            sql = "SELECT * FROM tblSells WHERE BuyID = " & rs.Fields("BuyID").Value & " ORDER BY TransactionDate ASC"
            rssell = dbRalsaVel.OpenRecordset(sql, Missing.Value, Missing.Value, Missing.Value)

            ' With no sells, the window runs to today.
            bLastTrade = Today

            ' With sells present, the last sell date replaces today even when it is earlier, so
            ' the walk ends there unless a later pyramid extends it.
            If Not rssell.EOF Then
                rssell.MoveLast()
                bLastTrade = CType(rssell.Fields("TransactionDate").Value, Date)
                iSellCount = rssell.RecordCount
                rssell.MoveFirst()
                If rssell.Fields("TransactionDate").Value < bFirstTrade Then
                    bFirstTrade = CType(rssell.Fields("TransactionDate").Value, Date)
                End If
            End If

            If Not rspyramid.EOF Then
                rspyramid.MoveLast()

                If rspyramid.Fields("TransactionDate").Value > bLastTrade Then
                    bLastTrade = CType(rspyramid.Fields("TransactionDate").Value, Date)
                End If

                rspyramid.MoveFirst()

                If rspyramid.Fields("TransactionDate").Value < bFirstTrade Then
                    bFirstTrade = CType(rspyramid.Fields("TransactionDate").Value, Date)
                End If
            End If

            ' The walk continues while either recordset still has rows. Each pass handles one
            ' calendar day.
            While Not rspyramid.EOF Or Not rssell.EOF

                If Not rspyramid.EOF Then

                    ' This consumes every pyramid dated on the current day and stops at the first
                    ' one on a later day.
                    While CType(rspyramid.Fields("TransactionDate").Value, Date).Date = bFirstTrade.Date

                        'pyramid
                        totalmoney = (rspyramid.Fields("Quantity").Value * rspyramid.Fields("Price").Value) / (100 / NewMVR)
                        ' The pyramid's money uses the parent buy's NewMVR. Following the example
                        ' above, 500 units at 3.00 adds 900, giving 2400 for 1500 units.
                        OldMVR = OldMVR + totalmoney
                        intquantity = intquantity + rspyramid.Fields("Quantity").Value
                        totalmoney = (rspyramid.Fields("Price").Value * rspyramid.Fields("Quantity").Value) / (100 / NewMVR)

                        ' Pyramid rows record MVR as 100, interest as 0.00, BuyID as '0', an empty
                        ' risk ID, and the parent buy's asset IDs.
                        sql = "INSERT INTO tblAllTrades Values(" & Convert.ToDateTime(rspyramid.Fields("TransactionDate").Value).ToOADate & Chr(44) & "'" & _
                                                            Replace(rs.Fields("StockCode").Value & "", "'", "''") & "'," & "'" & _
                                                            rspyramid.Fields("Quantity").Value & "'," & "'" & _
                                                            rspyramid.Fields("Price").Value & "'," & "'" & _
                                                            "100" & "'," & "'" & _
                                                            Format(totalmoney, "0.00") & "'," & "'" & _
                                                            rspyramid.Fields("BROKERAGE").Value & "'," & "'" & _
                                                            "0.00" & "'," & "'" & _
                                                            "Pyramid" & "'," & "'" & _
                                                            "0" & "'," & "'" & _
                                                              "" & "'," & _
                                                              rs.Fields("Asset_ID").Value & ", " & _
                                                              rs.Fields("Asset_DB").Value & ",False)"

                        dbRalsaVel.Execute(sql, Missing.Value)


                        ' EndDate is module-level state. CheckEndDate receives each pyramid date
                        ' along with the current EndDate, and its result is stored back.
                        EndDate = CheckEndDate(rspyramid.Fields("TransactionDate").Value, EndDate)

                        rspyramid.MoveNext()
                        ' This exit is needed because the loop condition reads a field, which
                        ' cannot be done once the recordset is past its last row.
                        If rspyramid.EOF Then Exit While

                    End While
                End If


                ' Sells are handled after the same day's pyramids, so a same-day pyramid is
                ' already counted in intquantity and OldMVR when the sell's fraction is taken.
                If Not rssell.EOF Then

                    ' The match is on the calendar day stepped from the buy date. The time of day
                    ' stored on a row does not stop it matching.
                    While CType(rssell.Fields("TransactionDate").Value, Date).Date = bFirstTrade.Date

                        iSellsTotal += 1

                        'make sure to use all the quantities.
                        If iSellsTotal = iSellCount Then

                        End If

                        'sell quantity
                        BuyQuantityAdjust = rssell.Fields("Quantity").Value / intquantity
                        ' The sold fraction of units takes the same fraction of the running money.
                        ' For example, selling 750 of 1500 units against 2400 gives 1200.
                        BuyQuantityAdjust = OldMVR * BuyQuantityAdjust

                        ' A true islighten flag labels the row Lighten instead of Sell. The
                        ' arithmetic is the same for both.
                        If rssell.Fields("islighten").Value = True Then
                            Action = "Lighten"
                        Else
                            Action = "Sell"
                        End If

                        ' The "'-" prefix stores the sold quantity as negative, and the money is
                        ' stored negated as well.
                        sql = "INSERT INTO tblAllTrades Values(" & Convert.ToDateTime(rssell.Fields("TransactionDate").Value).ToOADate & Chr(44) & "'" & _
                                                                  Replace(rs.Fields("StockCode").Value & "", "'", "''") & "', " & "'-" & _
                                                                  rssell.Fields("Quantity").Value & "'," & "'" & _
                                                                  rssell.Fields("Price").Value & "'," & "'" & _
                                                                  "100" & "'," & "'" & _
                                                                  Format(-BuyQuantityAdjust, "0.00") & "'," & "'" & _
                                                                  rssell.Fields("BROKERAGE").Value & "'," & "'" & _
                                                                  "0.00" & "'," & "'" & _
                                                                  Action & "', " & "'" & _
                                                                  "0" & "'," & "'" & _
                                                                  "" & "', " & _
                                                                rs.Fields("Asset_ID").Value & ", " & _
                                                                rs.Fields("Asset_DB").Value & ", False)"

                        dbRalsaVel.Execute(sql, Missing.Value)

                        ' Continuing the example, 1200 remains for 750 units, and a later sell of
                        ' those 750 takes all of it.
                        OldMVR = OldMVR - BuyQuantityAdjust     'should be equal to 0

                        intquantity = intquantity - rssell.Fields("Quantity").Value

                        EndDate = CheckEndDate(rssell.Fields("TransactionDate").Value, EndDate)

                        rssell.MoveNext()
                        If rssell.EOF Then Exit While

                    End While
                End If

                ' Leaving once the stepped date passes bLastTrade ends the walk even if rows
                ' remain that never matched a day.
                If bFirstTrade > bLastTrade Then Exit While

                ' The time of day from the buy date is carried along, but the matches compare only
                ' .Date.
                bFirstTrade = DateAdd(DateInterval.Day, 1, bFirstTrade)

            End While

            ' Both recordsets are reopened for each buy, so they are closed here before moving to
            ' the next buy.
            rspyramid.Close() : rspyramid = Nothing
            rssell.Close() : rssell = Nothing


            c += 1
            ' The check is true on the 1st, 51st, 101st buy and so on, which keeps the form
            ' responsive without yielding on every row.
            If c Mod 50 = 1 Then
                Windows.Forms.Application.DoEvents()
            End If
            pb.Value = c

            rs.MoveNext()

        End While

        rs.Close()

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '''''''''''''''Hedge Trades'''''''''''''''''''''''
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        sql = "SELECT tblHedgeBuys!Interest As Interest, tblHedgeBuys!Quantity as Quantity, tblHedgeBuys!Price as Price, " & _
              "tblHedgeBuys!TransDate as BuyDate, tblHedgeBuys!DB as Asset_DB, tblHedgeBuys!MVR as MVR, tblHedgeBuys!AssetID as Asset_ID, " & _
              "tblHedgeBuys!ShareCode as StockCode, tblHedgeBuys!ID as BuyID " & _
              "FROM tblHedgeBuys WHERE tblHedgeBuys.PortfolioID = " & tPortSettings.PortfolioID

        ' Unlike the share query, this one selects no brokerage or risk ID, and hedge buys have no
        ' pyramids.
        rs = dbRalsaVel.OpenRecordset(sql, Missing.Value, Missing.Value, Missing.Value)

        While Not rs.EOF

            If IsDBNull(rs.Fields("Interest").Value) Then
                interest = 0
            Else
                interest = rs.Fields("Interest").Value
            End If
            ' The same default applies here: an absent or non-positive MVR means 100 percent.
            If IsDBNull(rs.Fields("MVR").Value) Then
                NewMVR = 100
            Else
                If rs.Fields("MVR").Value > 0 Then
                    NewMVR = rs.Fields("MVR").Value

                Else
                    NewMVR = 100
                End If
            End If

            'Buy
            totalmoney = (rs.Fields("Price").Value * rs.Fields("Quantity").Value) / (100 / NewMVR)


            ' A hedge buy row writes brokerage '0' and risk ID '0', and ends with True. That final
            ' column is False on every share row.
            sql = "INSERT INTO tblAllTrades Values(" & _
                                                    Convert.ToDateTime(rs.Fields("BuyDate").Value).ToOADate & Chr(44) & "'" & _
                                                    Replace(rs.Fields("StockCode").Value & "", "'", "''") & "'," & "'" & _
                                                    rs.Fields("Quantity").Value & "'," & "'" & _
                                                    rs.Fields("Price").Value & "', " & _
                                                     NewMVR & ",'" & _
                                                    Format(totalmoney, "0.00") & "'," & "'" & _
                                                    "0" & "'," & "'" & _
                                                    interest & "'," & "'" & _
                                                    "Buy" & "', " & _
                                                    rs.Fields("BuyID").Value & ", '" & _
                                                    "0'," & _
                                                    rs.Fields("Asset_ID").Value & ", " & rs.Fields("Asset_DB").Value & ", True)"

            dbRalsaVel.Execute(sql, Missing.Value)

            sql = "SELECT * FROM tblHedgeSells WHERE BuyID = " & rs.Fields("BuyID").Value & " ORDER BY TRansDate ASC"
            rssell = dbRalsaVel.OpenRecordset(sql, Missing.Value, Missing.Value, Missing.Value)

            ' Every hedge sell for a buy is written. Its amount is the buy's
            ' margin-adjusted total times the sold fraction. For example, a 2000 total with 30 of
            ' 100 units sold gives -600.
            While Not rssell.EOF
                'sell
                BuyQuantityAdjust = rssell.Fields("Quantity").Value / rs.Fields("Quantity").Value
                ' Each fraction is measured against the original buy quantity and total, not a
                ' running balance, so sells do not reduce later sells' base.
                BuyQuantityAdjust = totalmoney * BuyQuantityAdjust

                ' Hedge sell rows are written with MVR 100, brokerage 0 and interest 0.00.
                sql = "INSERT INTO tblAllTrades Values(" & _
                                               Convert.ToDateTime(rssell.Fields("TransDate").Value).ToOADate & Chr(44) & "'" & _
                                               Replace(rs.Fields("StockCode").Value & "", "'", "''") & "' ," & "'-" & _
                                               rssell.Fields("Quantity").Value & "'," & "'" & _
                                               rssell.Fields("Price").Value & "','100', '" & _
                                               Format(-BuyQuantityAdjust, "0.00") & "','0','0.00', 'Sell', '0',''," & _
                                               rs.Fields("Asset_ID").Value & ", " & rs.Fields("Asset_DB").Value & ", True)"

                dbRalsaVel.Execute(sql, Missing.Value)
                rssell.MoveNext()
            End While

            ' Each buy's sell recordset is closed before the next buy reopens rssell.
            rssell.Close()
            rs.MoveNext()

        End While

        rs.Close()

    End Sub


End Module
