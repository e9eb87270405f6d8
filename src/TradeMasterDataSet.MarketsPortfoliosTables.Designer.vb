Option Strict Off
Option Explicit On

Partial Public Class TradeMasterDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class tblMarketsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tblMarketsRow)
        
        Private columnMarketID As Global.System.Data.DataColumn
        
        Private columnMarketName As Global.System.Data.DataColumn
        
        Private columnCurrency As Global.System.Data.DataColumn
        
        Private columnCurrencySymbol As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tblMarkets"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MarketIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MarketNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CurrencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrency
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CurrencySymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrencySymbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tblMarketsRow
            Get
                Return CType(Me.Rows(index),tblMarketsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblMarketsRowChanging As tblMarketsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblMarketsRowChanged As tblMarketsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblMarketsRowDeleting As tblMarketsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblMarketsRowDeleted As tblMarketsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtblMarketsRow(ByVal row As tblMarketsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtblMarketsRow(ByVal MarketID As Integer, ByVal MarketName As String, ByVal Currency As String, ByVal CurrencySymbol As String) As tblMarketsRow
            Dim rowtblMarketsRow As tblMarketsRow = CType(Me.NewRow,tblMarketsRow)
            Dim columnValuesArray() As Object = New Object() {MarketID, MarketName, Currency, CurrencySymbol}
            rowtblMarketsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblMarketsRow)
            Return rowtblMarketsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tblMarketsDataTable = CType(MyBase.Clone,tblMarketsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tblMarketsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMarketID = MyBase.Columns("MarketID")
            Me.columnMarketName = MyBase.Columns("MarketName")
            Me.columnCurrency = MyBase.Columns("Currency")
            Me.columnCurrencySymbol = MyBase.Columns("CurrencySymbol")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
            Me.columnMarketName = New Global.System.Data.DataColumn("MarketName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketName)
            Me.columnCurrency = New Global.System.Data.DataColumn("Currency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrency)
            Me.columnCurrencySymbol = New Global.System.Data.DataColumn("CurrencySymbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrencySymbol)
            Me.columnMarketName.MaxLength = 50
            Me.columnCurrency.MaxLength = 50
            Me.columnCurrencySymbol.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtblMarketsRow() As tblMarketsRow
            Return CType(Me.NewRow,tblMarketsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tblMarketsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tblMarketsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tblMarketsRowChanged(Me, New tblMarketsRowChangeEvent(CType(e.Row,tblMarketsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tblMarketsRowChanging(Me, New tblMarketsRowChangeEvent(CType(e.Row,tblMarketsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tblMarketsRowDeleted(Me, New tblMarketsRowChangeEvent(CType(e.Row,tblMarketsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tblMarketsRowDeleting(Me, New tblMarketsRowChangeEvent(CType(e.Row,tblMarketsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovetblMarketsRow(ByVal row As tblMarketsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As TradeMasterDataSet = New TradeMasterDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tblMarketsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    Partial Public Class tblPortfoliosDataTable
        Inherits Global.System.Data.TypedTableBase(Of tblPortfoliosRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DBPyramidsOnlyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDBPyramidsOnly
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MaxPyramidsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaxPyramids
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MaxLightensColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaxLightens
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InterestChargedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInterestCharged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InterestTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInterestType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InterestRateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInterestRate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InterestOnAllMVRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInterestOnAllMVR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ThemeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTheme
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MRHLtnNowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMRHLtnNow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MRLPyrNowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMRLPyrNow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UPARThresholdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUPARThreshold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ForceLev1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnForceLev1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ForceMVR100Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnForceMVR100
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LevLowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLevLow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LevMedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLevMed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LevHighColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLevHigh
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PortfolioLevColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPortfolioLev
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RiskDistLowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRiskDistLow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RiskDistMedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRiskDistMed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RiskDistHighColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRiskDistHigh
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RiskPerLowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRiskPerLow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RiskPerMedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRiskPerMed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RiskPerHighColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRiskPerHigh
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AvgMVRLowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAvgMVRLow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AvgMVRMedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAvgMVRMed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AvgMVRHighColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAvgMVRHigh
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MultiplierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMultiplier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CFDBrokerageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFDBrokerage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CFDBrokeragePerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFDBrokeragePer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CFDBrokeragePerAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFDBrokeragePerAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShowCFDRiskWarningColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShowCFDRiskWarning
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HedgeBrokerageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHedgeBrokerage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tblPortfoliosRow
            Get
                Return CType(Me.Rows(index),tblPortfoliosRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblPortfoliosRowChanging As tblPortfoliosRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblPortfoliosRowChanged As tblPortfoliosRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblPortfoliosRowDeleting As tblPortfoliosRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblPortfoliosRowDeleted As tblPortfoliosRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtblPortfoliosRow(ByVal row As tblPortfoliosRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtblPortfoliosRow( _
                    ByVal Name As String,  _
                    ByVal PosNosLOW As Integer,  _
                    ByVal PosNosMED As Integer,  _
                    ByVal PosNosHIGH As Integer,  _
                    ByVal PercLOW As Double,  _
                    ByVal PercMED As Double,  _
                    ByVal PercHIGH As Double,  _
                    ByVal MarketRisk As Double,  _
                    ByVal SectorRisk As Double,  _
                    ByVal MarketAndSectorRisk As Double,  _
                    ByVal MaxPosSize As Double,  _
                    ByVal Brokerage As Double,  _
                    ByVal Leverage As Double,  _
                    ByVal IsLeverage As Integer,  _
                    ByVal ATRVE As Double,  _
                    ByVal AutoCreateSeries As Integer,  _
                    ByVal LowCat As Double,  _
                    ByVal HighCat As Double,  _
                    ByVal BrokeragePer As Double,  _
                    ByVal BrokeragePerAmount As Double,  _
                    ByVal WarnBrokerage As Boolean,  _
                    ByVal WarnLimit As Double,  _
                    ByVal MMSeriesName As String,  _
                    ByVal NoTradeLimit As Double,  _
                    ByVal MVRFile As String,  _
                    ByVal MarketID As Integer,  _
                    ByVal DBPyramidsOnly As Boolean,  _
                    ByVal MaxPyramids As Integer,  _
                    ByVal MaxLightens As Integer,  _
                    ByVal InterestCharged As Boolean,  _
                    ByVal InterestType As Integer,  _
                    ByVal InterestRate As Double,  _
                    ByVal InterestOnAllMVR As Boolean,  _
                    ByVal Theme As String,  _
                    ByVal MRHLtnNow As Boolean,  _
                    ByVal MRLPyrNow As Boolean,  _
                    ByVal UPARThreshold As Double,  _
                    ByVal ForceLev1 As Boolean,  _
                    ByVal ForceMVR100 As Boolean,  _
                    ByVal LevLow As Double,  _
                    ByVal LevMed As Double,  _
                    ByVal LevHigh As Double,  _
                    ByVal PortfolioLev As Double,  _
                    ByVal RiskDistLow As Double,  _
                    ByVal RiskDistMed As Double,  _
                    ByVal RiskDistHigh As Double,  _
                    ByVal RiskPerLow As Double,  _
                    ByVal RiskPerMed As Double,  _
                    ByVal RiskPerHigh As Double,  _
                    ByVal AvgMVRLow As Double,  _
                    ByVal AvgMVRMed As Double,  _
                    ByVal AvgMVRHigh As Double,  _
                    ByVal Multiplier As Double,  _
                    ByVal CFDBrokerage As Double,  _
                    ByVal CFDBrokeragePer As Double,  _
                    ByVal CFDBrokeragePerAmount As Double,  _
                    ByVal ShowCFDRiskWarning As Boolean,  _
                    ByVal HedgeBrokerage As Boolean) As tblPortfoliosRow
            Dim rowtblPortfoliosRow As tblPortfoliosRow = CType(Me.NewRow,tblPortfoliosRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, PosNosLOW, PosNosMED, PosNosHIGH, PercLOW, PercMED, PercHIGH, MarketRisk, SectorRisk, MarketAndSectorRisk, MaxPosSize, Brokerage, Leverage, IsLeverage, ATRVE, AutoCreateSeries, LowCat, HighCat, BrokeragePer, BrokeragePerAmount, WarnBrokerage, WarnLimit, MMSeriesName, NoTradeLimit, MVRFile, MarketID, DBPyramidsOnly, MaxPyramids, MaxLightens, InterestCharged, InterestType, InterestRate, InterestOnAllMVR, Theme, MRHLtnNow, MRLPyrNow, UPARThreshold, ForceLev1, ForceMVR100, LevLow, LevMed, LevHigh, PortfolioLev, RiskDistLow, RiskDistMed, RiskDistHigh, RiskPerLow, RiskPerMed, RiskPerHigh, AvgMVRLow, AvgMVRMed, AvgMVRHigh, Multiplier, CFDBrokerage, CFDBrokeragePer, CFDBrokeragePerAmount, ShowCFDRiskWarning, HedgeBrokerage}
            rowtblPortfoliosRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblPortfoliosRow)
            Return rowtblPortfoliosRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tblPortfoliosDataTable = CType(MyBase.Clone,tblPortfoliosDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tblPortfoliosDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnPosNosLOW = MyBase.Columns("PosNosLOW")
            Me.columnPosNosMED = MyBase.Columns("PosNosMED")
            Me.columnPosNosHIGH = MyBase.Columns("PosNosHIGH")
            Me.columnPercLOW = MyBase.Columns("PercLOW")
            Me.columnPercMED = MyBase.Columns("PercMED")
            Me.columnPercHIGH = MyBase.Columns("PercHIGH")
            Me.columnMarketRisk = MyBase.Columns("MarketRisk")
            Me.columnSectorRisk = MyBase.Columns("SectorRisk")
            Me.columnMarketAndSectorRisk = MyBase.Columns("MarketAndSectorRisk")
            Me.columnMaxPosSize = MyBase.Columns("MaxPosSize")
            Me.columnBrokerage = MyBase.Columns("Brokerage")
            Me.columnLeverage = MyBase.Columns("Leverage")
            Me.columnIsLeverage = MyBase.Columns("IsLeverage")
            Me.columnATRVE = MyBase.Columns("ATRVE")
            Me.columnAutoCreateSeries = MyBase.Columns("AutoCreateSeries")
            Me.columnLowCat = MyBase.Columns("LowCat")
            Me.columnHighCat = MyBase.Columns("HighCat")
            Me.columnBrokeragePer = MyBase.Columns("BrokeragePer")
            Me.columnBrokeragePerAmount = MyBase.Columns("BrokeragePerAmount")
            Me.columnWarnBrokerage = MyBase.Columns("WarnBrokerage")
            Me.columnWarnLimit = MyBase.Columns("WarnLimit")
            Me.columnMMSeriesName = MyBase.Columns("MMSeriesName")
            Me.columnNoTradeLimit = MyBase.Columns("NoTradeLimit")
            Me.columnMVRFile = MyBase.Columns("MVRFile")
            Me.columnMarketID = MyBase.Columns("MarketID")
            Me.columnDBPyramidsOnly = MyBase.Columns("DBPyramidsOnly")
            Me.columnMaxPyramids = MyBase.Columns("MaxPyramids")
            Me.columnMaxLightens = MyBase.Columns("MaxLightens")
            Me.columnInterestCharged = MyBase.Columns("InterestCharged")
            Me.columnInterestType = MyBase.Columns("InterestType")
            Me.columnInterestRate = MyBase.Columns("InterestRate")
            Me.columnInterestOnAllMVR = MyBase.Columns("InterestOnAllMVR")
            Me.columnTheme = MyBase.Columns("Theme")
            Me.columnMRHLtnNow = MyBase.Columns("MRHLtnNow")
            Me.columnMRLPyrNow = MyBase.Columns("MRLPyrNow")
            Me.columnUPARThreshold = MyBase.Columns("UPARThreshold")
            Me.columnForceLev1 = MyBase.Columns("ForceLev1")
            Me.columnForceMVR100 = MyBase.Columns("ForceMVR100")
            Me.columnLevLow = MyBase.Columns("LevLow")
            Me.columnLevMed = MyBase.Columns("LevMed")
            Me.columnLevHigh = MyBase.Columns("LevHigh")
            Me.columnPortfolioLev = MyBase.Columns("PortfolioLev")
            Me.columnRiskDistLow = MyBase.Columns("RiskDistLow")
            Me.columnRiskDistMed = MyBase.Columns("RiskDistMed")
            Me.columnRiskDistHigh = MyBase.Columns("RiskDistHigh")
            Me.columnRiskPerLow = MyBase.Columns("RiskPerLow")
            Me.columnRiskPerMed = MyBase.Columns("RiskPerMed")
            Me.columnRiskPerHigh = MyBase.Columns("RiskPerHigh")
            Me.columnAvgMVRLow = MyBase.Columns("AvgMVRLow")
            Me.columnAvgMVRMed = MyBase.Columns("AvgMVRMed")
            Me.columnAvgMVRHigh = MyBase.Columns("AvgMVRHigh")
            Me.columnMultiplier = MyBase.Columns("Multiplier")
            Me.columnCFDBrokerage = MyBase.Columns("CFDBrokerage")
            Me.columnCFDBrokeragePer = MyBase.Columns("CFDBrokeragePer")
            Me.columnCFDBrokeragePerAmount = MyBase.Columns("CFDBrokeragePerAmount")
            Me.columnShowCFDRiskWarning = MyBase.Columns("ShowCFDRiskWarning")
            Me.columnHedgeBrokerage = MyBase.Columns("HedgeBrokerage")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnPosNosLOW = New Global.System.Data.DataColumn("PosNosLOW", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosNosLOW)
            Me.columnPosNosMED = New Global.System.Data.DataColumn("PosNosMED", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosNosMED)
            Me.columnPosNosHIGH = New Global.System.Data.DataColumn("PosNosHIGH", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosNosHIGH)
            Me.columnPercLOW = New Global.System.Data.DataColumn("PercLOW", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercLOW)
            Me.columnPercMED = New Global.System.Data.DataColumn("PercMED", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercMED)
            Me.columnPercHIGH = New Global.System.Data.DataColumn("PercHIGH", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercHIGH)
            Me.columnMarketRisk = New Global.System.Data.DataColumn("MarketRisk", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketRisk)
            Me.columnSectorRisk = New Global.System.Data.DataColumn("SectorRisk", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSectorRisk)
            Me.columnMarketAndSectorRisk = New Global.System.Data.DataColumn("MarketAndSectorRisk", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketAndSectorRisk)
            Me.columnMaxPosSize = New Global.System.Data.DataColumn("MaxPosSize", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaxPosSize)
            Me.columnBrokerage = New Global.System.Data.DataColumn("Brokerage", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrokerage)
            Me.columnLeverage = New Global.System.Data.DataColumn("Leverage", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeverage)
            Me.columnIsLeverage = New Global.System.Data.DataColumn("IsLeverage", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsLeverage)
            Me.columnATRVE = New Global.System.Data.DataColumn("ATRVE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnATRVE)
            Me.columnAutoCreateSeries = New Global.System.Data.DataColumn("AutoCreateSeries", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutoCreateSeries)
            Me.columnLowCat = New Global.System.Data.DataColumn("LowCat", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLowCat)
            Me.columnHighCat = New Global.System.Data.DataColumn("HighCat", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHighCat)
            Me.columnBrokeragePer = New Global.System.Data.DataColumn("BrokeragePer", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrokeragePer)
            Me.columnBrokeragePerAmount = New Global.System.Data.DataColumn("BrokeragePerAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrokeragePerAmount)
            Me.columnWarnBrokerage = New Global.System.Data.DataColumn("WarnBrokerage", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWarnBrokerage)
            Me.columnWarnLimit = New Global.System.Data.DataColumn("WarnLimit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWarnLimit)
            Me.columnMMSeriesName = New Global.System.Data.DataColumn("MMSeriesName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMMSeriesName)
            Me.columnNoTradeLimit = New Global.System.Data.DataColumn("NoTradeLimit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoTradeLimit)
            Me.columnMVRFile = New Global.System.Data.DataColumn("MVRFile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMVRFile)
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
            Me.columnDBPyramidsOnly = New Global.System.Data.DataColumn("DBPyramidsOnly", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBPyramidsOnly)
            Me.columnMaxPyramids = New Global.System.Data.DataColumn("MaxPyramids", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaxPyramids)
            Me.columnMaxLightens = New Global.System.Data.DataColumn("MaxLightens", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaxLightens)
            Me.columnInterestCharged = New Global.System.Data.DataColumn("InterestCharged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInterestCharged)
            Me.columnInterestType = New Global.System.Data.DataColumn("InterestType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInterestType)
            Me.columnInterestRate = New Global.System.Data.DataColumn("InterestRate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInterestRate)
            Me.columnInterestOnAllMVR = New Global.System.Data.DataColumn("InterestOnAllMVR", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInterestOnAllMVR)
            Me.columnTheme = New Global.System.Data.DataColumn("Theme", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTheme)
            Me.columnMRHLtnNow = New Global.System.Data.DataColumn("MRHLtnNow", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMRHLtnNow)
            Me.columnMRLPyrNow = New Global.System.Data.DataColumn("MRLPyrNow", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMRLPyrNow)
            Me.columnUPARThreshold = New Global.System.Data.DataColumn("UPARThreshold", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUPARThreshold)
            Me.columnForceLev1 = New Global.System.Data.DataColumn("ForceLev1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForceLev1)
            Me.columnForceMVR100 = New Global.System.Data.DataColumn("ForceMVR100", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForceMVR100)
            Me.columnLevLow = New Global.System.Data.DataColumn("LevLow", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLevLow)
            Me.columnLevMed = New Global.System.Data.DataColumn("LevMed", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLevMed)
            Me.columnLevHigh = New Global.System.Data.DataColumn("LevHigh", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLevHigh)
            Me.columnPortfolioLev = New Global.System.Data.DataColumn("PortfolioLev", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPortfolioLev)
            Me.columnRiskDistLow = New Global.System.Data.DataColumn("RiskDistLow", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRiskDistLow)
            Me.columnRiskDistMed = New Global.System.Data.DataColumn("RiskDistMed", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRiskDistMed)
            Me.columnRiskDistHigh = New Global.System.Data.DataColumn("RiskDistHigh", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRiskDistHigh)
            Me.columnRiskPerLow = New Global.System.Data.DataColumn("RiskPerLow", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRiskPerLow)
            Me.columnRiskPerMed = New Global.System.Data.DataColumn("RiskPerMed", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRiskPerMed)
            Me.columnRiskPerHigh = New Global.System.Data.DataColumn("RiskPerHigh", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRiskPerHigh)
            Me.columnAvgMVRLow = New Global.System.Data.DataColumn("AvgMVRLow", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvgMVRLow)
            Me.columnAvgMVRMed = New Global.System.Data.DataColumn("AvgMVRMed", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvgMVRMed)
            Me.columnAvgMVRHigh = New Global.System.Data.DataColumn("AvgMVRHigh", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvgMVRHigh)
            Me.columnMultiplier = New Global.System.Data.DataColumn("Multiplier", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMultiplier)
            Me.columnCFDBrokerage = New Global.System.Data.DataColumn("CFDBrokerage", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFDBrokerage)
            Me.columnCFDBrokeragePer = New Global.System.Data.DataColumn("CFDBrokeragePer", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFDBrokeragePer)
            Me.columnCFDBrokeragePerAmount = New Global.System.Data.DataColumn("CFDBrokeragePerAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFDBrokeragePerAmount)
            Me.columnShowCFDRiskWarning = New Global.System.Data.DataColumn("ShowCFDRiskWarning", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShowCFDRiskWarning)
            Me.columnHedgeBrokerage = New Global.System.Data.DataColumn("HedgeBrokerage", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHedgeBrokerage)
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnName.MaxLength = 255
            Me.columnMMSeriesName.MaxLength = 255
            Me.columnMVRFile.MaxLength = 255
            Me.columnTheme.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtblPortfoliosRow() As tblPortfoliosRow
            Return CType(Me.NewRow,tblPortfoliosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tblPortfoliosRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tblPortfoliosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tblPortfoliosRowChanged(Me, New tblPortfoliosRowChangeEvent(CType(e.Row,tblPortfoliosRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tblPortfoliosRowChanging(Me, New tblPortfoliosRowChangeEvent(CType(e.Row,tblPortfoliosRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tblPortfoliosRowDeleted(Me, New tblPortfoliosRowChangeEvent(CType(e.Row,tblPortfoliosRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tblPortfoliosRowDeleting(Me, New tblPortfoliosRowChangeEvent(CType(e.Row,tblPortfoliosRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovetblPortfoliosRow(ByVal row As tblPortfoliosRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As TradeMasterDataSet = New TradeMasterDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tblPortfoliosDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
End Class
