' Price history of one security, kept while a scan import runs.
Public Class DataRecordHolder
    Public Property SecurityID As Integer
    Public Property ListDataRecrods As List(Of pdu.dataapi.RecOHLC)
End Class
