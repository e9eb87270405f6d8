' Enumerations used by the program. Values marked "stored" are kept in the database or in files.
Namespace Enumerators

    ' How an entry form or the profile form is opened. The callers pass one name and the forms
    ' test another, so names that mean the same opening share a value: 1 = edit a stored row
    ' (GetTradeSequence treats 1 as an edit), 3 = a new entry (ValidateTransaction takes Sell as
    ' its sell code 3), 4 = a saved prospect (tblProspects row by ID), 5 = a prospect from the
    ' scan results.
    Public Enum TransactionType
        Edit = 1
        EditManualBuy = 1
        Buy = 1
        CURRENT_HOLDING_EDIT = 1
        BuyInstruction = 1
        Closed = 1
        ExistingTransaction = 1
        EditTransaction = 1
        An_Edit = 1
        EditEntry = 1
        CHANGE = 1
        EditPortfolio = 1
        fEdit = 1
        Sell = 3
        New_Entry = 3
        NewEntry = 3
        Portfolio = 3
        INSERT = 3
        fNew = 3
        NewManualBuy = 3
        NewTransaction = 3
        Create = 3
        Add = 3
        Pyramid = 3
        CurrentHolding = 3
        tAutoEntry = 4
        ConvertFromCash = 4
        PARTIAL_SELL = 4
        PROSPECT = 4
        ConfirmingProspect = 4
        EditProspect = 4
        tBuy = 5
        WatchlistBuy = 5
        ConfirmingSignal = 5
        CreateFromProspect = 5
        CRMScreening = 5
        TradeUpdate = 6
        NINJATRADER = 7
    End Enum

    ' Stored in tblPortfolios.MoneyManagementRule: 0 = old rules (category allocation and the
    ' tblEntryRiskTurbo risk table), 1 = money management for shares, 2 = ETFs. The first name
    ' of each value is the one written into XML files.
    Public Enum MoneyManagementRules
        General = 0
        OldRules = 0
        OLD = 0
        Original = 0
        Version_1 = 0
        NoMoneyManagementRule = 0
        CAR = 0
        CATEGORY_ALLOCATION = 0
        CapitalAllocationMM = 0
        moneyATR = 0
        TableRisk = 0
        mmOldGaldevioThree = 0
        GALDEVIO3 = 0
        ZERO_BREAKEVEN = 0
        Percent_Risk = 0
        MoneyManagement = 1
        NewMM = 1
        NewMoneyManagementRule = 1
        MultiCat = 1
        StocksNew = 1
        MoneyMan = 1
        MoneyManagementV3 = 1
        BrideMex = 1
        mmGALDEVIOThree = 1
        GALDEVIO = 1
        PORTFOLIO_PER = 1
        FixedFractionalMM = 1
        FixedRisk = 1
        MaximumTradeRisk = 1
        ATRVE = 1
        Turbo = 2
        ETF = 2
        ExchangeTradedFunds = 2
        MM_ETF = 2
        ETFBasic = 2
        ETFBuy = 2
        NewMoneyManagementRuleBasic = 2
        mmGALDEVIOThreeETF = 2
        SPAETF = 2
        VOLATILITY = 2
        MaximumTradeRiskReward = 2
        PERCENTAGE_RISK = 2
        FuturesBuy = 3
    End Enum

    ' Stored in tblProspects.TradeType.
    Public Enum TradeType
        Buy = 100
        tBuy = 100
        Pyramid = 200
        tPyramid = 200
        Sell = 300
        tSell = 300
        [Exit] = 300
    End Enum

    ' FileType of the profile and defaults XML files (written by name); ImportPortfolio = 2 is the
    ' number the portfolio export file carries.
    Public Enum XMLType
        PortfolioAndProfileSettings = 0
        PortfolioDefaults = 1
        ImportPortfolio = 2
    End Enum

    Public Enum OperationType
        SaveNew
        Modify
        AddNewFeeGroup = SaveNew
        EditExistingFeeGroup = Modify
    End Enum

    Public Enum ShareCategoryType
        NoTrade = -1
        High = 0
        Low = 1
        Micro = 2
    End Enum

End Namespace

Namespace Global.RalsaVelEntityLayer
    ' Compared with PortfolioSettings.MoneyManagementRules (0 = no money management rules).
    Public Enum MoneyManagementType
        None = 0
    End Enum
End Namespace
