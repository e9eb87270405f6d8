Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TradeMasterDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class TradeMasterDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabletblAdjustments = CType(MyBase.Tables("tblAdjustments"),tblAdjustmentsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblAdjustments) Is Nothing) Then
                Me.tabletblAdjustments.InitVars
            End If
        End If
        Me.tabletblAdjustType = CType(MyBase.Tables("tblAdjustType"),tblAdjustTypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblAdjustType) Is Nothing) Then
                Me.tabletblAdjustType.InitVars
            End If
        End If
        Me.tabletblAllTrades = CType(MyBase.Tables("tblAllTrades"),tblAllTradesDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblAllTrades) Is Nothing) Then
                Me.tabletblAllTrades.InitVars
            End If
        End If
        Me.tabletblAtGlance = CType(MyBase.Tables("tblAtGlance"),tblAtGlanceDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblAtGlance) Is Nothing) Then
                Me.tabletblAtGlance.InitVars
            End If
        End If
        Me.tabletblBuys = CType(MyBase.Tables("tblBuys"),tblBuysDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblBuys) Is Nothing) Then
                Me.tabletblBuys.InitVars
            End If
        End If
        Me.tabletblEntryRiskTurbo = CType(MyBase.Tables("tblEntryRiskTurbo"),tblEntryRiskTurboDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblEntryRiskTurbo) Is Nothing) Then
                Me.tabletblEntryRiskTurbo.InitVars
            End If
        End If
        Me.tabletblFormSize = CType(MyBase.Tables("tblFormSize"),tblFormSizeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblFormSize) Is Nothing) Then
                Me.tabletblFormSize.InitVars
            End If
        End If
        Me.tabletblHedgeBuys = CType(MyBase.Tables("tblHedgeBuys"),tblHedgeBuysDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblHedgeBuys) Is Nothing) Then
                Me.tabletblHedgeBuys.InitVars
            End If
        End If
        Me.tabletblHedgeEntrySignals = CType(MyBase.Tables("tblHedgeEntrySignals"),tblHedgeEntrySignalsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblHedgeEntrySignals) Is Nothing) Then
                Me.tabletblHedgeEntrySignals.InitVars
            End If
        End If
        Me.tabletblHedgeExitSignals = CType(MyBase.Tables("tblHedgeExitSignals"),tblHedgeExitSignalsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblHedgeExitSignals) Is Nothing) Then
                Me.tabletblHedgeExitSignals.InitVars
            End If
        End If
        Me.tabletblHedgeSells = CType(MyBase.Tables("tblHedgeSells"),tblHedgeSellsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblHedgeSells) Is Nothing) Then
                Me.tabletblHedgeSells.InitVars
            End If
        End If
        Me.tabletblMarkets = CType(MyBase.Tables("tblMarkets"),tblMarketsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblMarkets) Is Nothing) Then
                Me.tabletblMarkets.InitVars
            End If
        End If
        Me.tabletblMiscEntries = CType(MyBase.Tables("tblMiscEntries"),tblMiscEntriesDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblMiscEntries) Is Nothing) Then
                Me.tabletblMiscEntries.InitVars
            End If
        End If
        Me.tabletblPortfolios = CType(MyBase.Tables("tblPortfolios"),tblPortfoliosDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblPortfolios) Is Nothing) Then
                Me.tabletblPortfolios.InitVars
            End If
        End If
        Me.tabletblProspects = CType(MyBase.Tables("tblProspects"),tblProspectsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblProspects) Is Nothing) Then
                Me.tabletblProspects.InitVars
            End If
        End If
        Me.tabletblPyramids = CType(MyBase.Tables("tblPyramids"),tblPyramidsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblPyramids) Is Nothing) Then
                Me.tabletblPyramids.InitVars
            End If
        End If
        Me.tabletblRiskNames = CType(MyBase.Tables("tblRiskNames"),tblRiskNamesDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblRiskNames) Is Nothing) Then
                Me.tabletblRiskNames.InitVars
            End If
        End If
        Me.tabletblSectors = CType(MyBase.Tables("tblSectors"),tblSectorsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblSectors) Is Nothing) Then
                Me.tabletblSectors.InitVars
            End If
        End If
        Me.tabletblSells = CType(MyBase.Tables("tblSells"),tblSellsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblSells) Is Nothing) Then
                Me.tabletblSells.InitVars
            End If
        End If
        Me.tabletblGALDEVIOEntrySignals = CType(MyBase.Tables("tblGALDEVIOEntrySignals"),tblGALDEVIOEntrySignalsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblGALDEVIOEntrySignals) Is Nothing) Then
                Me.tabletblGALDEVIOEntrySignals.InitVars
            End If
        End If
        Me.tabletblGALDEVIOExitSignals = CType(MyBase.Tables("tblGALDEVIOExitSignals"),tblGALDEVIOExitSignalsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblGALDEVIOExitSignals) Is Nothing) Then
                Me.tabletblGALDEVIOExitSignals.InitVars
            End If
        End If
        Me.tabletblTransactions = CType(MyBase.Tables("tblTransactions"),tblTransactionsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblTransactions) Is Nothing) Then
                Me.tabletblTransactions.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "TradeMasterDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/TradeMasterDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabletblAdjustments = New tblAdjustmentsDataTable()
        MyBase.Tables.Add(Me.tabletblAdjustments)
        Me.tabletblAdjustType = New tblAdjustTypeDataTable()
        MyBase.Tables.Add(Me.tabletblAdjustType)
        Me.tabletblAllTrades = New tblAllTradesDataTable()
        MyBase.Tables.Add(Me.tabletblAllTrades)
        Me.tabletblAtGlance = New tblAtGlanceDataTable()
        MyBase.Tables.Add(Me.tabletblAtGlance)
        Me.tabletblBuys = New tblBuysDataTable()
        MyBase.Tables.Add(Me.tabletblBuys)
        Me.tabletblEntryRiskTurbo = New tblEntryRiskTurboDataTable()
        MyBase.Tables.Add(Me.tabletblEntryRiskTurbo)
        Me.tabletblFormSize = New tblFormSizeDataTable()
        MyBase.Tables.Add(Me.tabletblFormSize)
        Me.tabletblHedgeBuys = New tblHedgeBuysDataTable()
        MyBase.Tables.Add(Me.tabletblHedgeBuys)
        Me.tabletblHedgeEntrySignals = New tblHedgeEntrySignalsDataTable()
        MyBase.Tables.Add(Me.tabletblHedgeEntrySignals)
        Me.tabletblHedgeExitSignals = New tblHedgeExitSignalsDataTable()
        MyBase.Tables.Add(Me.tabletblHedgeExitSignals)
        Me.tabletblHedgeSells = New tblHedgeSellsDataTable()
        MyBase.Tables.Add(Me.tabletblHedgeSells)
        Me.tabletblMarkets = New tblMarketsDataTable()
        MyBase.Tables.Add(Me.tabletblMarkets)
        Me.tabletblMiscEntries = New tblMiscEntriesDataTable()
        MyBase.Tables.Add(Me.tabletblMiscEntries)
        Me.tabletblPortfolios = New tblPortfoliosDataTable()
        MyBase.Tables.Add(Me.tabletblPortfolios)
        Me.tabletblProspects = New tblProspectsDataTable()
        MyBase.Tables.Add(Me.tabletblProspects)
        Me.tabletblPyramids = New tblPyramidsDataTable()
        MyBase.Tables.Add(Me.tabletblPyramids)
        Me.tabletblRiskNames = New tblRiskNamesDataTable()
        MyBase.Tables.Add(Me.tabletblRiskNames)
        Me.tabletblSectors = New tblSectorsDataTable()
        MyBase.Tables.Add(Me.tabletblSectors)
        Me.tabletblSells = New tblSellsDataTable()
        MyBase.Tables.Add(Me.tabletblSells)
        Me.tabletblGALDEVIOEntrySignals = New tblGALDEVIOEntrySignalsDataTable()
        MyBase.Tables.Add(Me.tabletblGALDEVIOEntrySignals)
        Me.tabletblGALDEVIOExitSignals = New tblGALDEVIOExitSignalsDataTable()
        MyBase.Tables.Add(Me.tabletblGALDEVIOExitSignals)
        Me.tabletblTransactions = New tblTransactionsDataTable()
        MyBase.Tables.Add(Me.tabletblTransactions)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblAdjustments() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblAdjustType() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblAllTrades() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblAtGlance() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblBuys() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblEntryRiskTurbo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblFormSize() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblHedgeBuys() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblHedgeEntrySignals() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblHedgeExitSignals() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblHedgeSells() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblMarkets() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblMiscEntries() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblPortfolios() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblProspects() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblPyramids() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblRiskNames() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblSectors() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblSells() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblGALDEVIOEntrySignals() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblGALDEVIOExitSignals() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblTransactions() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As TradeMasterDataSet = New TradeMasterDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class tblAdjustmentsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tblAdjustmentsRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnPortfolioID As Global.System.Data.DataColumn
        
        Private columnTypeID As Global.System.Data.DataColumn
        
        Private columnDate As Global.System.Data.DataColumn
        
        Private columnAmount As Global.System.Data.DataColumn
        
        Private columnImputation As Global.System.Data.DataColumn
        
        Private columnShare_Code As Global.System.Data.DataColumn
        
        Private columnComments As Global.System.Data.DataColumn
        
        Private columnTaxWithheld As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tblAdjustments"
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
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PortfolioIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPortfolioID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TypeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImputationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImputation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Share_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShare_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CommentsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComments
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TaxWithheldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaxWithheld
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
        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As tblAdjustmentsRow
            Get
                Return CType(Me.Rows(index),tblAdjustmentsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblAdjustmentsRowChanging As tblAdjustmentsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblAdjustmentsRowChanged As tblAdjustmentsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblAdjustmentsRowDeleting As tblAdjustmentsRowChangeEventHandler
        
    End Class
    
End Class
