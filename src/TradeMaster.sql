-- ============================================================================
-- Blank base database of the trading journal ("TradeMaster.mdb"), a SQLite
-- file opened through the DAO stand-in (stubs/DAO.Database.vb). Create it with
--   sqlite3 TradeMaster.mdb < TradeMaster.sql
--
-- The plainest database on which every startup upgrade step runs (the
-- ModifyTables steps of OpenAppDatabase, CleanMiscTable, the InitApp steps and
-- the modNorgate upgrades). Tables and columns a step adds itself are left out,
-- so the step adds them and writes its own rows.
--
-- Declared types, as the stand-in reads them back (Jet type, DAO number):
--   INTEGER PRIMARY KEY AUTOINCREMENT  AutoNumber (Long, 4)
--   LONG      Long (4)          DOUBLE    Double (7)      CURRENCY  Currency (5)
--   DATETIME  Date (8), stored as an OLE Automation date (REAL)
--   YESNO     Yes/No (1), stored as -1 / 0, never Null: NOT NULL DEFAULT 0
--   TEXT(n)   Text (10), Size n; LONGTEXT (Jet's name for Memo) Memo (12).
--             Text is COLLATE NOCASE: Jet compares and sorts text without case.
-- Every other column takes Null and has no default, as Jet DDL gives. Column
-- order matters where the code inserts with no column list: tblAllTrades,
-- tblMarkets, tblHedgeExitSignals.
-- ============================================================================

-- Cash adjustments (DataSet: complete InitClass).
CREATE TABLE tblAdjustments (
    ID             INTEGER PRIMARY KEY AUTOINCREMENT,
    PortfolioID    LONG,
    TypeID         LONG,
    [Date]         DATETIME,
    Amount         CURRENCY,
    Imputation     CURRENCY,
    [Share Code]   TEXT(20) COLLATE NOCASE,
    Comments       TEXT(244) COLLATE NOCASE,
    TaxWithheld    DOUBLE
);

-- Adjustment types (DataSet: complete). IDs are fixed codes used in the code.
CREATE TABLE tblAdjustType (
    ID             LONG,
    Name           TEXT(20) COLLATE NOCASE
);

-- Scratch table rebuilt by Functions.6 (DELETE + INSERT ... VALUES, 14 values
-- in this order). HedgeTrade (14th) is added by ModifyTableAllTrades.
-- Must exist before OpenAppDatabase: ModifyTableAllTrades opens its TableDef.
CREATE TABLE tblAllTrades (
    [Date]         DATETIME,
    Code           TEXT(50) COLLATE NOCASE,
    Qty            LONG,
    Price          DOUBLE,
    MVR            DOUBLE,
    Margin         DOUBLE,
    Brokerage      DOUBLE,
    Interest       DOUBLE,
    TransType      TEXT(50) COLLATE NOCASE,
    ID             LONG,
    EntryRisk      LONG,
    AssetID        LONG,
    DB             LONG
);

-- Scratch table for "open trades at a glance" (DataSet: complete).
CREATE TABLE tblAtGlance (
    ID             LONG,
    Quantity       LONG
);

-- Buys (DataSet: complete InitClass, 29 columns). StockRisk and DollarRisk
-- are added by AddMMRiskFields. Date (old) and TransactionDate (new) are both
-- used by the code.
CREATE TABLE tblBuys (
    ID               INTEGER PRIMARY KEY AUTOINCREMENT,
    PortfolioID      LONG,
    AllSold          YESNO NOT NULL DEFAULT 0,
    [Date]           DATETIME,
    GALDEVIOEntryID  LONG,
    ATRVE            DOUBLE,
    ShareCapCategory LONG,
    SectorRiskHigh   YESNO NOT NULL DEFAULT 0,
    MarketRiskHigh   YESNO NOT NULL DEFAULT 0,
    TradeRiskID      LONG,
    Quantity         LONG,
    Price            DOUBLE,
    Brokerage        DOUBLE,
    Comments         TEXT(240) COLLATE NOCASE,
    Interest         DOUBLE,
    ExDivFlag        YESNO NOT NULL DEFAULT 0,
    MSPer            DOUBLE,
    DivPaidFlag      YESNO NOT NULL DEFAULT 0,
    PortLev          DOUBLE,
    LevFactor        DOUBLE,
    MarketCap        DOUBLE,
    MVR              DOUBLE,
    ExchangeID       LONG,
    AssetID          LONG,
    DB               LONG,
    SectorName       TEXT(255) COLLATE NOCASE,
    ShareCode        TEXT(50) COLLATE NOCASE,
    TransactionDate  DATETIME,
    ShareName        TEXT(255) COLLATE NOCASE
);

-- Per-portfolio entry risk table (DataSet: complete). Must exist, otherwise
-- AddEntryRiskTurboTable tries to copy from the old tblEntryRisk.
CREATE TABLE tblEntryRiskTurbo (
    HighVolatility YESNO NOT NULL DEFAULT 0,
    ShareCategory  LONG,
    EntrySignal    TEXT(20) COLLATE NOCASE,
    EntryRisk      TEXT(10) COLLATE NOCASE,
    PortfolioID    LONG
);

-- Entry signals (DataSet: complete, ID is the primary key).
CREATE TABLE tblGALDEVIOEntrySignals (
    ID             LONG NOT NULL PRIMARY KEY,
    Name           TEXT(20) COLLATE NOCASE
);

-- Exit signals (DataSet: fields only, no types; types follow the entry table).
CREATE TABLE tblGALDEVIOExitSignals (
    ID             LONG,
    Name           TEXT(20) COLLATE NOCASE
);

-- Hedge buys (DataSet: complete, 21 columns). Brokerage, InstrumentType,
-- MarginCalculation, FixedMargin, MinValuePerContract are added by
-- AddNewHedgeFields. MVR must be DOUBLE (ChangeHedgeBuysMVRFieldType checks
-- Type = 7) and HedgeFactor DOUBLE.
CREATE TABLE tblHedgeBuys (
    PortfolioID    LONG,
    AllSold        YESNO NOT NULL DEFAULT 0,
    TransDate      DATETIME,
    ShareCode      TEXT(255) COLLATE NOCASE,
    ShareName      TEXT(255) COLLATE NOCASE,
    EntrySignalID  LONG,
    Quantity       LONG,
    Price          DOUBLE,
    Interest       DOUBLE,
    HedgeCycle     LONG,
    HedgeFactor    DOUBLE,
    Comments       LONGTEXT COLLATE NOCASE,
    ID             INTEGER PRIMARY KEY AUTOINCREMENT,
    AssetID        LONG,
    DB             LONG,
    MVR            DOUBLE
);

-- Hedge signal lookups (DataSet: complete). Two columns exactly: the code
-- inserts "VALUES(110, 'DB Hedge')" with no column list.
CREATE TABLE tblHedgeEntrySignals (
    ID             LONG,
    EntryName      TEXT(255) COLLATE NOCASE
);

CREATE TABLE tblHedgeExitSignals (
    ID             LONG,
    ExitName       TEXT(255) COLLATE NOCASE
);

-- Hedge exits (DataSet: complete, 9 columns). Brokerage is added by
-- AddNewHedgeFields.
CREATE TABLE tblHedgeSells (
    PortfolioID    LONG,
    BuyID          LONG,
    TransDate      DATETIME,
    ExitSignalID   LONG,
    Quantity       LONG,
    Price          DOUBLE,
    Comments       LONGTEXT COLLATE NOCASE,
    ID             INTEGER PRIMARY KEY AUTOINCREMENT
);

-- Markets (not in the DataSet; columns as AddMarketsTable creates them).
-- MaxMarketValue (5th) is added by AddMaxMarketValueField; AddUSAMarketIDs
-- then inserts 5 values with no column list. Must exist before
-- OpenAppDatabase (UpdateMarketsTable and AddMaxMarketValueField use it), and
-- AddMarketsTable's own seed SQL is broken, so it must never run.
CREATE TABLE tblMarkets (
    MarketID       LONG,
    MarketName     TEXT(50) COLLATE NOCASE,
    Currency       TEXT(50) COLLATE NOCASE,
    CurrencySymbol TEXT(50) COLLATE NOCASE
);

-- Misc settings (DataSet: complete). Row ID 10 = current portfolio
-- (TheLong = portfolio ID, TheNewText = name); no row 10 means "blank
-- database". TheNewText must exist, otherwise CleanMiscTable converts from an
-- old TheText column.
CREATE TABLE tblMiscEntries (
    ID             LONG,
    TheLong        LONG,
    TheDouble      DOUBLE,
    TheBoolean     YESNO NOT NULL DEFAULT 0,
    TheDate        DATETIME,
    TheNewText     TEXT(255) COLLATE NOCASE
);

-- Portfolios (DataSet: field list of 59 names, types only for PercHIGH ..
-- PortfolioLev; the rest are inferred from the code). ShowCFDRiskWarning and
-- HedgeBrokerage (last two DataSet fields) and UseOldMMRules, ATRVE_LOW,
-- ATRVE_HIGH, PCT_RISK, Skip_High_MR_Trades, Skip_High_SR_Trades,
-- Skip_High_MRSR_Trades, RiskTableID, LiquidityMultiple, MoneyManagementRule,
-- MaxOpenPositions are added by startup steps.
CREATE TABLE tblPortfolios (
    ID                    INTEGER PRIMARY KEY AUTOINCREMENT,
    Name                  TEXT(255) COLLATE NOCASE,
    PosNosLOW             LONG,
    PosNosMED             LONG,
    PosNosHIGH            LONG,
    PercLOW               DOUBLE,
    PercMED               DOUBLE,
    PercHIGH              DOUBLE,
    MarketRisk            DOUBLE,
    SectorRisk            DOUBLE,
    MarketAndSectorRisk   DOUBLE,
    MaxPosSize            DOUBLE,
    Brokerage             DOUBLE,
    Leverage              DOUBLE,
    IsLeverage            LONG,
    ATRVE                 DOUBLE,
    AutoCreateSeries      LONG,
    LowCat                DOUBLE,
    HighCat               DOUBLE,
    BrokeragePer          DOUBLE,
    BrokeragePerAmount    DOUBLE,
    WarnBrokerage         YESNO NOT NULL DEFAULT 0,
    WarnLimit             DOUBLE,
    MMSeriesName          TEXT(255) COLLATE NOCASE,
    NoTradeLimit          DOUBLE,
    MVRFile               TEXT(255) COLLATE NOCASE,
    MarketID              LONG,
    DBPyramidsOnly        YESNO NOT NULL DEFAULT 0,
    MaxPyramids           LONG,
    MaxLightens           LONG,
    InterestCharged       YESNO NOT NULL DEFAULT 0,
    InterestType          LONG,
    InterestRate          DOUBLE,
    InterestOnAllMVR      YESNO NOT NULL DEFAULT 0,
    Theme                 TEXT(255) COLLATE NOCASE,
    MRHLtnNow             YESNO NOT NULL DEFAULT 0,
    MRLPyrNow             YESNO NOT NULL DEFAULT 0,
    UPARThreshold         DOUBLE,
    ForceLev1             YESNO NOT NULL DEFAULT 0,
    ForceMVR100           YESNO NOT NULL DEFAULT 0,
    LevLow                DOUBLE,
    LevMed                DOUBLE,
    LevHigh               DOUBLE,
    PortfolioLev          DOUBLE,
    RiskDistLow           DOUBLE,
    RiskDistMed           DOUBLE,
    RiskDistHigh          DOUBLE,
    RiskPerLow            DOUBLE,
    RiskPerMed            DOUBLE,
    RiskPerHigh           DOUBLE,
    AvgMVRLow             DOUBLE,
    AvgMVRMed             DOUBLE,
    AvgMVRHigh            DOUBLE,
    Multiplier            DOUBLE,
    CFDBrokerage          DOUBLE,
    CFDBrokeragePer       DOUBLE,
    CFDBrokeragePerAmount DOUBLE
);

-- Prospects (DataSet: complete, 22 columns). Liquidity and ZeroVolumeDays are
-- added by AddLiquidityAndZeroDayFieldsToProspectsTable. No ShareCode,
-- ShareName or SectorID (their presence triggers the modNorgate conversion).
CREATE TABLE tblProspects (
    ID               INTEGER PRIMARY KEY AUTOINCREMENT,
    PortfolioID      LONG,
    [Date]           DATETIME,
    GALDEVIOEntryID  LONG,
    ATRVE            DOUBLE,
    ShareCapCategory LONG,
    SectorRiskHigh   YESNO NOT NULL DEFAULT 0,
    MarketRiskHigh   YESNO NOT NULL DEFAULT 0,
    Quantity         LONG,
    Price            DOUBLE,
    Comments         TEXT(255) COLLATE NOCASE,
    TradeType        LONG,
    BuyID            LONG,
    Brokerage        DOUBLE,
    GALDEVIOExitID   LONG,
    MarketCap        DOUBLE,
    LevFactor        DOUBLE,
    MVR              DOUBLE,
    TradeRiskID      LONG,
    Interest         DOUBLE,
    AssetID          LONG,
    DB               LONG
);

-- Pyramids (DataSet: complete).
CREATE TABLE tblPyramids (
    ID              INTEGER PRIMARY KEY AUTOINCREMENT,
    BuyID           LONG,
    PortfolioID     LONG,
    [Date]          DATETIME,
    Quantity        LONG,
    Price           DOUBLE,
    Brokerage       DOUBLE,
    Comments        TEXT(240) COLLATE NOCASE,
    PyramidSignalID LONG,
    TransactionDate DATETIME
);

-- Risk names (DataSet: complete). Row 400 'NORISK' is inserted by
-- AddPercentRiskField, so it must NOT be seeded here.
CREATE TABLE tblRiskNames (
    ID             LONG,
    Name           TEXT(10) COLLATE NOCASE
);

-- Old sector lookup (DataSet: complete, ID is the primary key). Read only by
-- the SectorID -> SectorName conversion of old databases; kept empty.
CREATE TABLE tblSectors (
    ID             LONG NOT NULL PRIMARY KEY,
    Name           TEXT(50) COLLATE NOCASE
);

-- Sells and lightens (DataSet: complete).
CREATE TABLE tblSells (
    ID              INTEGER PRIMARY KEY AUTOINCREMENT,
    PortfolioID     LONG,
    BuyID           LONG,
    [Date]          DATETIME,
    GALDEVIOExitID  LONG,
    Quantity        LONG,
    Price           DOUBLE,
    Brokerage       DOUBLE,
    Comments        TEXT(240) COLLATE NOCASE,
    IsLighten       YESNO NOT NULL DEFAULT 0,
    TransactionDate DATETIME
);

-- Scratch table rebuilt by modUtil (DataSet: InitClass complete; no key).
CREATE TABLE tblTransactions (
    [Date]         DATETIME,
    Type           TEXT(20) COLLATE NOCASE,
    GALDEVIOCode   TEXT(40) COLLATE NOCASE,
    ShareCode      TEXT(15) COLLATE NOCASE,
    SectorName     TEXT(30) COLLATE NOCASE,
    Price          DOUBLE,
    Qty            DOUBLE,
    Brokerage      DOUBLE,
    Total          DOUBLE,
    Comments       TEXT(240) COLLATE NOCASE,
    Interest       DOUBLE,
    Margin         DOUBLE,
    ShareName      TEXT(255) COLLATE NOCASE
);

-- ============================================================================
-- Seed rows that no startup step writes but the code expects.
-- ============================================================================

-- Adjustment types: IDs from frmAdjust.GetAdjustmentType / frmAdjustView
-- filters; names must match frmDrawdown ("Inject","Dividend","Interest
-- Received" / "Withdraw","Fees","Interest Paid") and frmTransact.GetFontColour.
INSERT INTO tblAdjustType (ID, Name) VALUES (10, 'Inject');
INSERT INTO tblAdjustType (ID, Name) VALUES (20, 'Withdraw');
INSERT INTO tblAdjustType (ID, Name) VALUES (30, 'Dividend');
INSERT INTO tblAdjustType (ID, Name) VALUES (40, 'Interest Received');
INSERT INTO tblAdjustType (ID, Name) VALUES (60, 'Interest Paid');
INSERT INTO tblAdjustType (ID, Name) VALUES (70, 'Fees');

-- Risk names: LOW=100, MED=200, HIGH=300 (frmAllProspects, GetRiskID default
-- 100, frmScanImporter TradeRiskID 100). 400 NORISK comes from a step.
INSERT INTO tblRiskNames (ID, Name) VALUES (100, 'LOW');
INSERT INTO tblRiskNames (ID, Name) VALUES (200, 'MED');
INSERT INTO tblRiskNames (ID, Name) VALUES (300, 'HIGH');

-- Markets: the four rows AddMarketsTable would write (row 10 already carries
-- the name UpdateMarketsTable gives it; row 30's currency literal is garbled
-- in the source and restored here). Rows 50 XNAS, 60 XNYS, 70 XASE, 80 ARCX
-- and the MaxMarketValue column come from startup steps.
INSERT INTO tblMarkets (MarketID, MarketName, Currency, CurrencySymbol) VALUES (10, 'XASX', 'AUD$', '$');
INSERT INTO tblMarkets (MarketID, MarketName, Currency, CurrencySymbol) VALUES (20, 'JSX',  'R',    'R');
INSERT INTO tblMarkets (MarketID, MarketName, Currency, CurrencySymbol) VALUES (30, 'LSE',  'GBP£', '£');
INSERT INTO tblMarkets (MarketID, MarketName, Currency, CurrencySymbol) VALUES (40, 'USA',  'USD$', '$');

-- Hedge signals: row 100 of each is the default (frmHedgeSell stores exit
-- signal 100 when the name is not found); AddNewHedgeFields renames both
-- rows to these names and inserts exit row 110 'DB Hedge' itself.
INSERT INTO tblHedgeEntrySignals (ID, EntryName) VALUES (100, 'OMI High Risk');
INSERT INTO tblHedgeExitSignals  (ID, ExitName)  VALUES (100, 'OMI Low Risk');

-- Entry signals. 110-250: the 16 standard signals, named as tblCoefficients
-- and tblATRVERiskTables name them (CreateCoefficientsTable,
-- CreateATRVERiskTables), in their order. Only IDs <= 250 (and 'Other') are
-- offered by New Buy, taken by the scan importer and listed by the Analysis
-- tab (AddAllEntrySignals), whose slots GetSignalAnalyis works out from the
-- ID: 110 -> 1, 120 -> 2, 130 -> 3, 135 -> 4, 140 -> 5 ... 190 -> 10,
-- 200 -> 11 ... 250 -> 16. 280/290: the DB pyramids (frmPyramid lists IDs
-- 260-999; 280 is the fallback of a pyramid with no signal, shown as
-- 'DB1 Pyramid'). AddBuyGenericSignal adds 'Other' 10 above the highest ID,
-- so 300, which GetSignalAnalyis puts into slot 17.
INSERT INTO tblGALDEVIOEntrySignals (ID, Name) VALUES
    (110, 'VS+DB'), (120, 'WCB1'), (130, 'WCB1+RSC+DB'), (135, 'WCB2'),
    (140, 'WCB2+RSC+DB'), (150, 'WCB3'), (160, 'WCB3+RSC+DB'), (170, 'WCB4'),
    (180, 'WONB1+DB'), (190, 'WONB2+DB'), (200, 'WONB3+DB'), (210, 'WONB4+DB'),
    (220, 'WONB4+RSC+DB'), (230, 'WONB5+DB'), (240, 'WONB5+RSC+DB'), (250, 'WCB1+RSC(1-4)'),
    (280, 'DB1 Pyramid'), (290, 'DB2 Pyramid');

-- Exit signals below those the startup steps add (311-313, 350-380, ETF from
-- 1000): the sells of modAutoEntries.IsSellSignal; 230-280 the TTM exits
-- (frmSell.TTMSignal; a third is sold, GetSellPercentage); 304, 307, 308 the
-- risk exits (sizes from the portfolio's risk settings); 310 the lighten the
-- signal tools store as 'High Risk + DS'; 320 the lighten the scan importer
-- stores when the name is not found; 330 modImporter's fallback.
INSERT INTO tblGALDEVIOExitSignals (ID, Name) VALUES
    (90, 'WCS1.1'), (100, 'WCS1.2'), (110, 'WCS2'),
    (120, 'WONS1+DS1.1'), (130, 'WONS1+DS1.2'), (140, 'WONS1+DS2'),
    (150, 'WONS2+DS1.1'), (160, 'WONS2+DS1.2'), (170, 'WONS2+DS2'),
    (180, 'WONS3+DS1.1'), (190, 'WONS3+DS1.2'), (200, 'WONS3+DS2'),
    (210, 'VS1'), (220, 'VS2'),
    (230, 'TTM1.1'), (240, 'TTM1.2'), (250, 'TTM1.3'), (260, 'TTM2.1'), (270, 'TTM2.2'), (280, 'TTM2.3'),
    (304, 'Sector Risk'), (307, 'Market Risk'), (308, 'Market & Sector Risk'),
    (310, 'High Risk + DS'), (320, 'DS Lighten'), (330, 'Statistical Analysis');

-- Deliberately empty: tblPortfolios and tblMiscEntries (no row 10), so the
-- program starts in its "blank database" mode and asks for a new portfolio;
-- all transaction and scratch tables.
