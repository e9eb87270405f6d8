' Comparer that orders closed-trade entries by their sell dates.
Imports System.Collections

Public Class clsArraySort
    Implements IComparer

    Public Sub New()

    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim Entry As UDTClosedTrades = x
        Dim Entry2 As UDTClosedTrades = y

        Dim ReturnVal As Integer

        ' Each date is rounded to a whole OLE Automation day number before subtracting, and a
        ' negative result puts x first.
        ReturnVal = CInt(CLng(Entry.SellDate.ToOADate) - CLng(Entry2.SellDate.ToOADate))
        Return ReturnVal

    End Function

End Class
