Option Strict Off
Option Explicit On

Partial Public Class TradeMasterDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tblPortfoliosRow
        Inherits Global.System.Data.DataRow
        
        Private tabletblPortfolios As tblPortfoliosDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PercHIGH() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.PercHIGHColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PercHIGH' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.PercHIGHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MarketRisk() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.MarketRiskColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketRisk' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.MarketRiskColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SectorRisk() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.SectorRiskColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectorRisk' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.SectorRiskColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MarketAndSectorRisk() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.MarketAndSectorRiskColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketAndSectorRisk' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.MarketAndSectorRiskColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaxPosSize() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.MaxPosSizeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxPosSize' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.MaxPosSizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Brokerage() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.BrokerageColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Brokerage' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.BrokerageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Leverage() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.LeverageColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Leverage' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.LeverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IsLeverage() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.IsLeverageColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsLeverage' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.IsLeverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ATRVE() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.ATRVEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ATRVE' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.ATRVEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AutoCreateSeries() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.AutoCreateSeriesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AutoCreateSeries' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.AutoCreateSeriesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LowCat() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.LowCatColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LowCat' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.LowCatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HighCat() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.HighCatColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HighCat' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.HighCatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BrokeragePer() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.BrokeragePerColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrokeragePer' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.BrokeragePerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BrokeragePerAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.BrokeragePerAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrokeragePerAmount' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.BrokeragePerAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WarnBrokerage() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.WarnBrokerageColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WarnBrokerage' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.WarnBrokerageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WarnLimit() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.WarnLimitColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WarnLimit' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.WarnLimitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MMSeriesName() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.MMSeriesNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MMSeriesName' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.MMSeriesNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NoTradeLimit() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.NoTradeLimitColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NoTradeLimit' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.NoTradeLimitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MVRFile() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.MVRFileColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MVRFile' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.MVRFileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MarketID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.MarketIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketID' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.MarketIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBPyramidsOnly() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.DBPyramidsOnlyColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBPyramidsOnly' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.DBPyramidsOnlyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaxPyramids() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.MaxPyramidsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxPyramids' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.MaxPyramidsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaxLightens() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.MaxLightensColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxLightens' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.MaxLightensColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InterestCharged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.InterestChargedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InterestCharged' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.InterestChargedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InterestType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.InterestTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InterestType' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.InterestTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InterestRate() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.InterestRateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InterestRate' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.InterestRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InterestOnAllMVR() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.InterestOnAllMVRColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InterestOnAllMVR' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.InterestOnAllMVRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Theme() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.ThemeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Theme' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.ThemeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MRHLtnNow() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.MRHLtnNowColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MRHLtnNow' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.MRHLtnNowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MRLPyrNow() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.MRLPyrNowColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MRLPyrNow' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.MRLPyrNowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property UPARThreshold() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.UPARThresholdColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UPARThreshold' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.UPARThresholdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ForceLev1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.ForceLev1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ForceLev1' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.ForceLev1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ForceMVR100() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.ForceMVR100Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ForceMVR100' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.ForceMVR100Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LevLow() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.LevLowColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LevLow' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.LevLowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LevMed() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.LevMedColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LevMed' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.LevMedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LevHigh() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.LevHighColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LevHigh' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.LevHighColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PortfolioLev() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblPortfolios.PortfolioLevColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PortfolioLev' in table 'tblPortfolios' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPortfolios.PortfolioLevColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
