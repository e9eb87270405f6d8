' Fees (tblFees), fee groups (tblFeeGroups, tblFeeGroupItems) and the bands of a fee schedule.
Public Class Fee
    Public Property ID As Integer
    Public Property FeeName As String
    Public Property FeeType As String
    Public Property TransactionType As String
    Public Property XMLFeeItems As String
End Class

Public Class FeeGroup
    Public Property ID As Integer
    Public Property FeeGroupName As String
End Class

Public Class FeeGroupItem
    Public Property ID As Integer
    Public Property FeeID As Integer
    Public Property FeeName As String
    Public Property InFeeTable1 As Boolean
End Class

''' <summary>
''' Band values are kept as text, and FeeCalculator reads any value that is not numeric as its
''' default: FeeFrom, FeeMin and FeeMultiplier as 0, and FeeTo, FeeMaxDollar and FeeMaxPercent as no
''' limit.
''' </summary>
Public Class FeeItem
    Public Property FeeFrom As String
    Public Property FeeTo As String
    Public Property FeeMin As String
    Public Property FeeMultiplier As String
    Public Property FeeMaxDollar As String
    Public Property FeeMaxPercent As String
End Class
