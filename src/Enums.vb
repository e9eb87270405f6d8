''' <summary>
''' Explicit values keep stored numbers stable; zero, the default, is Clockwise.
''' </summary>
Public Enum Direction
    Clockwise = 0
    AntiClockwise = 1
End Enum

Public Enum Orientation
    Rotate = 0
End Enum

''' <summary>
''' The frmProgress jobs that the closed-trade statistics start: 7 all dates, 10 close to close,
''' 11 partial sells, 99 export of the list.
''' </summary>
Public Enum EnumProcessType
    eOpen = 7
    eOpenAll = 10
    eOpenClosed = 11
    ePrint = 99
End Enum

''' <summary>
''' The frmProgress job that values the portfolio.
''' </summary>
Public Enum ProcessType
    PortfolioValue = 6
End Enum

''' <summary>
''' The legacy tblPortfolios.UseOldMMRules codes.
''' </summary>
Public Enum PosSizeMethod
    AllOrNothing = 0
    PercentageEquity = 1
End Enum

''' <summary>
''' The iTransactionType of ValidateTransaction: 1 skips the check against the original buy date.
''' </summary>
Public Enum TransactionValidationTypeCodes
    Trade = 1
End Enum

Public Enum enumTreeViewIcon
    tvwBuy = 2
End Enum

''' <summary>
''' tblPortfolios.MoneyManagementRule; 0 is no money management (the old rules).
''' </summary>
Public Enum MoneyManagement_Enum
    MM_NONE = 0
End Enum

''' <summary>
''' The tblEntryRiskTurbo.HighVolatility Yes/No values.
''' </summary>
Public Enum VolType
    Low = 0
    High = -1
End Enum
