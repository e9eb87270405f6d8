' Licensed exchanges, licence products and the scan importer's settings and run state.
Public Class ExchangeInformation
    ''' <summary>
    ''' LeveragedEnabled and LiteEnabled are separate flags from ExchangeEnabled; nothing in this
    ''' class makes them depend on it.
    ''' </summary>
    Public Property ExchangeName As String
    Public Property MarketID As Integer
    Public Property ExchangeEnabled As Boolean
    Public Property LeveragedEnabled As Boolean
    Public Property LiteEnabled As Boolean
End Class

Public Class LicenceKeyInfo
    Public Property ProductID As Integer
    Public Property ProductName As String
    Public Property MajorVersion As Integer
    Public Property MinorVersion As Integer
    Public Property EncryptionKey As String
    Public Property PersistanceKey As String
End Class

''' <summary>
''' The class mixes the import inputs with the flags of a run. The flags are independent Booleans,
''' so nothing here stops, for example, ImportRunning and ImportComplete from both being True.
''' </summary>
Public Class ImporterSettings
    Public Property IntitalCapital As Double
    Public Property TradeValueMultiplier As Double
    Public Property MinBrokeragePercentLow As Double
    Public Property MinBrokeragePercentMed As Double
    Public Property MinBrokeragePercentHigh As Double
    Public Property TakePositions As Boolean
    Public Property CloseAllPositions As Boolean
    Public Property ImportAsPortfolio As Boolean
    Public Property ImportRunning As Boolean
    Public Property ImportCancelled As Boolean
    Public Property ImportComplete As Boolean
    Public Property WaitForUpdateToComplete As Boolean
End Class
