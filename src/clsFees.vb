' Reads fee groups, fees and the fees in a group from the database, inserts new fees, and converts
' a fee's item list to and from the XML kept in tblFees.XMLFeeItems. SerialiseFeeItems produces
' the string that InsertFeeIntoDatabase stores, and DeserialiseFeeItems turns a fee's XMLFeeItems
' back into FeeItem objects. Both build an XmlSerializer for the same list type, so the two
' formats match.
Imports System.Xml.Serialization

Public Class clsFees

    Public Shared Function GetListOfFeeGroups() As List(Of EntityLayerTM.FeeGroup)
        Dim FeeGroup As EntityLayerTM.FeeGroup
        Dim ListFeeGroup As New List(Of EntityLayerTM.FeeGroup)
        ' No portfolio filter: every fee group row is listed, sorted by name.
        Dim sql As String = "SELECT * FROM tblFeeGroups ORDER BY FeeGroupName"
        Dim rs As dao.Recordset

        rs = dbRalsaVel.OpenRecordset(sql)
        While Not rs.EOF
            FeeGroup = New EntityLayerTM.FeeGroup
            FeeGroup.ID = rs.Fields("ID").Value
            FeeGroup.FeeGroupName = rs.Fields("FeeGroupName").Value

            ListFeeGroup.Add(FeeGroup)

            rs.MoveNext()
        End While
        rs.Close()

        GetListOfFeeGroups = ListFeeGroup
    End Function

    Public Shared Function GetListOfFees() As List(Of EntityLayerTM.Fee)
        Dim ListFees As New List(Of EntityLayerTM.Fee)
        Dim fee As EntityLayerTM.Fee
        Dim sql As String = "SELECT * FROM tblFees ORDER BY FeeName"
        Dim rs As dao.Recordset

        rs = dbRalsaVel.OpenRecordset(sql)
        While Not rs.EOF
            fee = New EntityLayerTM.Fee
            fee.ID = rs.Fields("ID").Value
            fee.FeeName = rs.Fields("FeeName").Value
            fee.FeeType = rs.Fields("FeeType").Value
            fee.TransactionType = rs.Fields("TransactionType").Value
            ' The XML is kept as stored text; DeserialiseFeeItems turns it into fee items when
            ' they are needed.
            fee.XMLFeeItems = rs.Fields("XMLFeeItems").Value
            ListFees.Add(fee)
            rs.MoveNext()
        End While
        rs.Close()

        GetListOfFees = ListFees
    End Function

    Public Shared Function GetListOfFeeGroupItems(ByVal FeeGroupID As Integer) As List(Of EntityLayerTM.FeeGroupItem)
        Dim ListFeeGroupItems As New List(Of EntityLayerTM.FeeGroupItem)
        Dim feegroupitem As EntityLayerTM.FeeGroupItem
        ' The join adds each fee's name; group items whose FeeID matches no fee are left out, and
        ' the rest come back sorted by item ID.
        Dim sql As String = "SELECT tblFees.FeeName, tblFeeGroupItems.FeeID, tblFeeGroupItems.ID, tblFeeGroupItems.InFeeTable1 FROM tblFees INNER JOIN tblFeeGroupItems ON tblFeeGroupItems.FeeID = tblFees.ID WHERE tblFeeGroupItems.FeeGroupID = " & FeeGroupID & " ORDER BY tblFeeGroupItems.ID"
        Dim rs As dao.Recordset

        rs = dbRalsaVel.OpenRecordset(sql)
        While Not rs.EOF
            feegroupitem = New EntityLayerTM.FeeGroupItem
            feegroupitem.ID = rs.Fields("ID").Value
            feegroupitem.FeeID = rs.Fields("FeeID").Value
            feegroupitem.InFeeTable1 = rs.Fields("InFeeTable1").Value
            feegroupitem.FeeName = rs.Fields("FeeName").Value
            ListFeeGroupItems.Add(feegroupitem)
            rs.MoveNext()
        End While
        rs.Close()

        GetListOfFeeGroupItems = ListFeeGroupItems
    End Function

    Public Shared Sub InsertFeeIntoDatabase(ByVal FeeName As String, ByVal FeeType As String, ByVal TransactionType As String, ByVal XMLData As String)
        Dim sql As String
        ' Each value has its single quotes doubled so it fits inside a quoted SQL literal, e.g.
        ' Broker's fee becomes Broker''s fee.
        sql = "INSERT INTO tblFees (FeeName, FeeType, TransactionType, XMLFeeItems) VALUES('" & Replace(FeeName, "'", "''") & "', '" & Replace(FeeType, "'", "''") & "', '" & Replace(TransactionType, "'", "''") & "', '" & Replace(XMLData, "'", "''") & "')"

        dbRalsaVel.Execute(sql)
    End Sub

    Public Shared Function SerialiseFeeItems(ByVal ListFeeItems As List(Of EntityLayerTM.FeeItem)) As String
        Dim buffer As System.IO.StringWriter = New System.IO.StringWriter()
        Dim ser As XmlSerializer = New XmlSerializer(GetType(List(Of EntityLayerTM.FeeItem)))
        ser.Serialize(buffer, ListFeeItems)
        ' Closing the writer does not discard its text; ToString still returns the XML written.
        buffer.Close()
        Return buffer.ToString
    End Function

    Public Shared Function DeserialiseFeeItems(ByVal XMLData As String) As List(Of EntityLayerTM.FeeItem)
        Dim ser As XmlSerializer = New XmlSerializer(GetType(List(Of EntityLayerTM.FeeItem)))
        Dim buffer As System.IO.StringReader = New System.IO.StringReader(XMLData)
        ' Deserialize returns Object, which is converted to the list type on assignment; malformed
        ' XML makes it throw.
        Dim ListFeeItems As List(Of EntityLayerTM.FeeItem) = ser.Deserialize(buffer)
        buffer.Close()
        Return ListFeeItems
    End Function

End Class
