Option Strict Off
Option Explicit On

Partial Public Class ModifyTables

#Region "Financial Data Tables"

    ''' <summary>
    ''' Makes sure tblATRVERiskTables exists, then refills it on every call: for each risk table
    ''' listed in tblMoneyManagement, one row per entry signal of tblCoefficients covering the ATRVE
    ''' range a profile accepts (0 to 100) with a Trade Risk of 100%. The MoneyManagement library
    ''' reads these rows (GenericMethods.GetATRVEAndSignals). Runs after CreateMoneyManagementTable.
    ''' </summary>
    Sub CreateATRVERiskTables()
        Dim Signals() As String = {"VS+DB", "WCB1", "WCB1+RSC+DB", "WCB2", "WCB2+RSC+DB", "WCB3", "WCB3+RSC+DB", "WCB4", "WONB1+DB",
                                   "WONB2+DB", "WONB3+DB", "WONB4+DB", "WONB4+RSC+DB", "WONB5+DB", "WONB5+RSC+DB", "WCB1+RSC(1-4)"}
        Dim TableFound As Boolean = False
        Dim TableNr As Integer

        For TableNr = 0 To dbRalsaVel.TableDefs.Count - 1
            If dbRalsaVel.TableDefs.Item(TableNr).Name = "tblATRVERiskTables" Then TableFound = True
        Next TableNr

        If TableFound = False Then
            Dim NewTable As DAO.TableDef = dbRalsaVel.CreateTableDef("tblATRVERiskTables")
            With NewTable
                .Fields.Append(.CreateField("RiskTableID", DAO.DataTypeEnum.dbLong))
                .Fields.Append(.CreateField("EntrySignal", DAO.DataTypeEnum.dbText))
                .Fields.Append(.CreateField("ATRVEFrom", DAO.DataTypeEnum.dbDouble))
                .Fields.Append(.CreateField("ATRVETo", DAO.DataTypeEnum.dbDouble))
                .Fields.Append(.CreateField("TradeRisk", DAO.DataTypeEnum.dbDouble))
            End With
            dbRalsaVel.TableDefs.Append(NewTable)
            NewTable = Nothing
        End If

        dbRalsaVel.Execute("DELETE FROM tblATRVERiskTables")

        ' The rows are written through a recordset, so no value is put into SQL text.
        Dim rsTables As DAO.Recordset = dbRalsaVel.OpenRecordset("SELECT ID FROM tblMoneyManagement ORDER BY ID")
        Dim rsRisk As DAO.Recordset = dbRalsaVel.OpenRecordset("tblATRVERiskTables")
        Do Until rsTables.EOF
            For Each Signal As String In Signals
                rsRisk.AddNew()
                rsRisk.Fields("RiskTableID").Value = rsTables.Fields("ID").Value
                rsRisk.Fields("EntrySignal").Value = Signal
                rsRisk.Fields("ATRVEFrom").Value = 0
                rsRisk.Fields("ATRVETo").Value = 100
                rsRisk.Fields("TradeRisk").Value = 100
                rsRisk.Update()
            Next
            rsTables.MoveNext()
        Loop
        rsRisk.Close()
        rsTables.Close()

    End Sub

#End Region

End Class
