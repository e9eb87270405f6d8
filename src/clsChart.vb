''' <summary>
''' Exposes one shared, parameterless procedure, DrawPortfolioChart, that takes no action.
''' </summary>
Public Class clsChart

#Region "Procedures"
    Public Shared Sub DrawPortfolioChart()

    End Sub

#End Region 'Procedures

End Class
