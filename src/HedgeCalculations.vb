' Wraps a DAO database for hedge trading. GetDataTable and ExecuteNonQuery each open the database
' named by DBName, run one SQL string and close it, so DBName must be set before any query method
' is called. The lookup methods query tblHedgeBuys and the hedge signal tables, take the first
' matching row, and report no match with -1 or False. CalculateHedgeValue works out an amount to
' hedge from margin and collateral figures. CalculateQuantity and GetHedgeFactor turn that amount
' into a whole trade size, and CalculateBrokerage prices the trade.
Option Strict Off
Option Explicit On

Public Class HedgeCalculations
    ''' <summary>
    ''' Path or name passed to DAO's OpenDatabase by every query method and by
    ''' ReconnectDAOConnection.
    ''' </summary>
    Dim _dbName As String

    Public Property DBName() As String
        Get
            DBName = _dbName
        End Get
        Set(ByVal Value As String)
            _dbName = Value
        End Set
    End Property

    Function GetDataTable(ByVal strSQL As String) As DataTable
        Try
            Dim ConnectDb As DAO.Database
            Dim DataAdapt As DAO.Recordset
            Dim DataTbl As New System.Data.DataTable

            ' On any error this shows a message box and returns an empty table instead of throwing.
            ConnectDb = New DAO.DBEngine().OpenDatabase(_dbName)
            DataAdapt = ConnectDb.OpenRecordset(strSQL)
            ' Columns are typed Object so fields of any DAO type fit, and their names come
            ' straight from the recordset.
            For Each fld As DAO.Field In DataAdapt.Fields : DataTbl.Columns.Add(fld.Name, GetType(Object)) : Next
            Do Until DataAdapt.EOF
                ' Each row takes the field values in the same order the columns were added above.
                DataTbl.Rows.Add((From fld As DAO.Field In DataAdapt.Fields Select fld.Value).ToArray())
                DataAdapt.MoveNext()
            Loop
            ConnectDb.Close()
            Return DataTbl

        Catch ex As Exception
            MessageBox.Show("Error executing query. " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return New DataTable
        End Try
    End Function

    Sub ExecuteNonQuery(ByVal strSQL As String)
        Dim ConnectDB As DAO.Database

        ' Unlike GetDataTable, there is no error handling here, so a failed open or statement
        ' raises to the caller.
        ConnectDB = New DAO.DBEngine().OpenDatabase(_dbName)
        ConnectDB.Execute(strSQL)
        ConnectDB.Close()
    End Sub

    Function CalculateHedgeValue() As Double
        Dim LPL As Double
        Dim MPL As Double
        Dim HPL As Double
        Dim ValueToHedge As Double
        Dim UnhedgedMargin As Double
        Dim UnhedgedCollateralAvailable As Double
        Dim PositionSize As New EntityLayerTM.PositionSize

        With PositionSize
            Call Functions.StatusScreenValues(.CollateralAvailable, 0, 0, 0, .OpenTradePL_Low, .OpenTradePL_Med, .OpenTradePL_High,  .MarginAllocatedLow, .MarginAllocatedMed, .MarginAllocatedHigh, LPL, MPL, HPL,  .PLAsMargin_Low, .PLAsMargin_Med, .PLAsMargin_High, 0, 0, 0, True)
            Call PreMarginAvailCalcs(.CollateralAvailable, .OpenTradePL_Low, .OpenTradePL_Med, .OpenTradePL_High, .PLAsMargin_Low, .PLAsMargin_Med, .PLAsMargin_High, .OrigCollateralAvailable, .LowCollateral, .MedCollateral, .HighCollateral, tPortSettings.LowCar, tPortSettings.MedCar, tPortSettings.HighCar)
            .TotalAsMarginLow = .LowCollateral + .PLAsMargin_Low
            .TotalAsMarginMed = .MedCollateral + .PLAsMargin_Med
            .TotalAsMarginHigh = .HighCollateral + .PLAsMargin_High

            ' Margin already allocated across the low, medium and high bands is compared with the
            ' collateral plus P/L usable as margin in those bands.
            UnhedgedMargin = .MarginAllocatedLow + .MarginAllocatedMed + .MarginAllocatedHigh
            UnhedgedCollateralAvailable = .TotalAsMarginLow + .TotalAsMarginMed + .TotalAsMarginHigh

            ' A hedge value arises only when margin is below both the total usable as margin and
            ' CollateralAvailable. For example, margins 3000+2000+1000 = 6000, totals 9000 and
            ' CollateralAvailable 8000 give 8000 - 6000 = 2000.
            If UnhedgedMargin >= UnhedgedCollateralAvailable Then
                ValueToHedge = 0
            Else
                If UnhedgedMargin <= .CollateralAvailable Then
                    ValueToHedge = .CollateralAvailable - UnhedgedMargin
                Else
                    ValueToHedge = 0
                End If
            End If

            ' LPL, MPL and HPL are added as they stand after the calls above, even when
            ' ValueToHedge is 0.
            Return ValueToHedge + LPL + MPL + HPL

        End With
    End Function

    Function CalculateQuantity(ByVal ValueToHedge As Double, ByVal Price As Double, ByVal HedgeFactor As Double) As Integer
        ' A zero price returns 0 rather than dividing by zero.
        If Price <> 0 Then
            ' Fix truncates toward zero, so 10000 * 1.5 / 7 = 2142.86 gives 2142, and a negative
            ' result such as -2.7 gives -2.
            Return Fix(ValueToHedge * HedgeFactor / Price)
        End If
        Return 0
    End Function

    Function CalculateBrokerage(ByVal Price As Double, ByVal Quantity As Integer, _
                                  ByVal BrokeragePerThreshold As Double, _
                                  ByVal BrokeragePercentage As Double, _
                                  ByVal MinBrokerage As Double) As Double

        Dim Value As Double
        Value = Price * Quantity
        ' The test is strictly greater, so a trade value equal to the threshold still gets
        ' MinBrokerage. For example, 2.50 * 1000 = 2500 over a 2000 threshold at 0.1 percent gives
        ' 2.5.
        If Value > BrokeragePerThreshold Then
            Return (Value * (BrokeragePercentage / 100))
        Else
            Return MinBrokerage
        End If
    End Function

    Function GetHedgeFactor(ByVal HedgeCycle As Integer) As Double

        ' Any cycle outside 1 to 4 falls back to the start-cycle factor of 1.
        Select Case HedgeCycle
            Case 1
                Return 1 'start cycle
            Case 2
                Return 2 'increased cycle
            Case 3
                Return 1.5 'reduced cycle
            Case 4
                Return 1 'continue cycle
            Case Else
                Return 1 'start cycle
        End Select

    End Function

    Function GetAssetInfo(ByVal BuyID As Integer) As pdu.dataapi.AssetInfo
        Dim DT As New DataTable
        DT = GetDataTable("SELECT AssetID, DB FROM tblHedgeBuys WHERE ID = " & BuyID)
        ' Only the first row is used. With no row, including the empty table GetDataTable returns
        ' on error, Rows(0) throws.
        GetAssetInfo = ngDB.GetAssetInfo(DT.Rows(0).Item("AssetID"), ConvertNGDatabase(DT.Rows(0).Item("DB")))
        DT = Nothing
    End Function

    Function CurrentOpenHedgeTrade(ByRef BuyID As Integer) As Boolean
        Dim DT As New DataTable

        ' Set to -1 first so the caller's variable holds -1 whenever False is returned.
        BuyID = -1
        DT = GetDataTable("SELECT ID FROM tblHedgeBuys WHERE AllSold = False AND PortfolioID = " & tPortSettings.PortfolioID)
        If DT.Rows.Count = 0 Then
            MsgBox("There is no current open hedge trade.", MsgBoxStyle.Information)
            Return False
        End If
        ' If several unsold rows exist, the first one returned is taken.
        BuyID = DT.Rows(0).Item("ID")
        Return True
    End Function

    Function GetHedgeAssetID() As Integer
        Dim DT As New DataTable

        DT = GetDataTable("SELECT AssetID FROM tblHedgeBuys WHERE AllSold = False AND PortfolioID = " & tPortSettings.PortfolioID)
        ' -1 marks that no unsold hedge buy exists for the current portfolio.
        If DT.Rows.Count = 0 Then
            Return -1
        End If
        Return DT.Rows(0).Item("AssetID")
    End Function

    Function GetHedgeBuyID() As Integer
        Dim DT As New DataTable

        DT = GetDataTable("SELECT ID FROM tblHedgeBuys WHERE AllSold = False AND PortfolioID = " & tPortSettings.PortfolioID)
        ' -1 marks that no unsold hedge buy exists for the current portfolio, matching
        ' GetHedgeAssetID.
        If DT.Rows.Count = 0 Then
            Return -1
        End If
        Return DT.Rows(0).Item("ID")
    End Function

    Function IsHedgeTrade(ByVal Signal As String) As Boolean
        Dim DT As New DataTable

        ' Doubling single quotes keeps the signal name inside the SQL string literal. The entry
        ' table is checked first, and the exit table only when no entry matches.
        DT = GetDataTable("SELECT * FROM tblHedgeEntrySignals WHERE EntryName ='" & Replace(Signal, "'", "''") & "'")
        If DT.Rows.Count <> 0 Then
            DT.Dispose()
            Return True
        End If

        DT = GetDataTable("SELECT * FROM tblHedgeExitSignals WHERE ExitName ='" & Replace(Signal, "'", "''") & "'")
        If DT.Rows.Count <> 0 Then
            DT.Dispose()
            Return True
        End If

        DT.Dispose()
        Return False
    End Function

    Function IsHedgeTradeOpen(ByVal bshowmessage As Boolean) As Boolean
        Dim DT As New DataTable

        DT = GetDataTable("SELECT * FROM tblHedgeBuys WHERE AllSold = False AND PortfolioID = " & tPortSettings.PortfolioID)
        ' Any unsold hedge buy row for the portfolio counts as open. The message is shown only
        ' when bshowmessage is True.
        If DT.Rows.Count <> 0 Then
            If bshowmessage = True Then
                MsgBox("A hedge trade is already open. Only 1 hedge trade can be open at any one time.", MsgBoxStyle.Information)
            End If
            Return True
        End If
        Return False
    End Function

    'this is need when a new trans is saved to update the dao database 
    '(the connection to the vba db gets rolled back after a save was done for some reason.
    'reconnecting like this solves the problem in this function.
    Sub ReconnectDAOConnection()
        Dim _DBEngine As New DAO.DBEngine
        ' An existing handle is closed before it is replaced. When none exists yet, it is only
        ' opened.
        If dbRalsaVel IsNot Nothing Then dbRalsaVel.Close()
        dbRalsaVel = _DBEngine.OpenDatabase(_dbName)
    End Sub

End Class
