Partial Public Class TradeMasterDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Each field holds one typed table. The read-only properties below return these fields
    ''' directly with no lookup by name, so a field that was never assigned reads as Nothing.
    ''' </summary>
    Private tabletblAdjustments As tblAdjustmentsDataTable
    
    ''' <summary>
    ''' The fields follow the same order as the properties below and as the name checks in both
    ''' deserialization paths, which keeps the three lists easy to compare when a table is added or
    ''' removed; each list covers the same twenty-two tables.
    ''' </summary>
    Private tabletblAdjustType As tblAdjustTypeDataTable
    
    Private tabletblAllTrades As tblAllTradesDataTable
    
    Private tabletblAtGlance As tblAtGlanceDataTable
    
    Private tabletblBuys As tblBuysDataTable
    
    Private tabletblEntryRiskTurbo As tblEntryRiskTurboDataTable
    
    Private tabletblFormSize As tblFormSizeDataTable
    
    Private tabletblHedgeBuys As tblHedgeBuysDataTable
    
    Private tabletblHedgeEntrySignals As tblHedgeEntrySignalsDataTable
    
    Private tabletblHedgeExitSignals As tblHedgeExitSignalsDataTable
    
    Private tabletblHedgeSells As tblHedgeSellsDataTable
    
    Private tabletblMarkets As tblMarketsDataTable
    
    Private tabletblMiscEntries As tblMiscEntriesDataTable
    
    Private tabletblPortfolios As tblPortfoliosDataTable
    
    Private tabletblProspects As tblProspectsDataTable
    
    Private tabletblPyramids As tblPyramidsDataTable
    
    Private tabletblRiskNames As tblRiskNamesDataTable
    
    Private tabletblSectors As tblSectorsDataTable
    
    Private tabletblSells As tblSellsDataTable
    
    Private tabletblGALDEVIOEntrySignals As tblGALDEVIOEntrySignalsDataTable
    
    Private tabletblGALDEVIOExitSignals As tblGALDEVIOExitSignalsDataTable
    
    ''' <summary>
    ''' Every table in this set has a field here, a property below and a name check in both
    ''' deserialization paths.
    ''' </summary>
    Private tabletblTransactions As tblTransactionsDataTable
    
    ''' <summary>
    ''' IncludeSchema is the default, so a serialized instance carries its own XML schema unless a
    ''' caller switches to ExcludeSchema. Clone copies this value explicitly because a fresh
    ''' instance would start back at IncludeSchema.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds a new, empty instance whose typed schema comes from InitClass rather than from any
    ''' stream. DebuggerNonUserCode appears on every member here and makes the debugger step over
    ''' these members instead of into them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        ' InitClass runs between BeginInit and EndInit so that the tables and constraints it
        ' builds are treated as one initialization.
        MyBase.New
        Me.BeginInit
        ' InitClass is called only inside a BeginInit and EndInit pair, here and in
        ' InitializeDerivedDataSet.
        Me.InitClass
        ' The schema-change handler is attached only after InitClass, so adding the built-in
        ' tables does not raise SchemaChanged for them.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' One delegate serves both collections, so SchemaChanged sees table and relation changes
        ' alike. It is attached to the base collections, which are the same objects the shadowed
        ' Tables and Relations properties return, so a change made through either name reaches the
        ' handler.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Rebuilds an instance from a SerializationInfo. Three cases are handled: binary form, XML
    ''' with the schema embedded, and XML whose schema is applied straight to this instance. In
    ''' every case the SchemaChanged handlers are attached only at the very end of the chosen path,
    ''' after all tables and relations from the stream are in place.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing false for constructSchema stops the base constructor from building the schema
        ' itself; the code below decides how to rebuild it from the serialized form.
        MyBase.New(info, context, false)
        ' In binary form the base constructor has already restored tables and rows, so only
        ' InitVars(false) and the handlers remain to be done before returning.
        If (Me.IsBinarySerialized(info, context) = true) Then
            ' This path calls InitVars with false, while the XML paths below use the parameterless
            ' form, which passes true. The tables here came back through the base constructor
            ' rather than through the table-by-table rebuild below.
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            ' The handlers are attached before Return, so an instance restored from binary form
            ' reports later schema changes just as one built by the public constructor does.
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returning here skips the schema string read and GetSerializationData, which belong
            ' to the XML form only.
            Return
        End If
        ' The schema travels as a string under the "XmlSchema" key. GetValue throws a
        ' SerializationException when that key is absent.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema the schema is first read into a plain DataSet, so that each typed
        ' table can be built from its untyped counterpart.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' The plain DataSet is only a scratch copy. Its table shapes and set-level settings
            ' are carried over below, and it is not kept once the constructor returns.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' The schema text is parsed in memory through a StringReader wrapped in an
            ' XmlTextReader. Malformed schema text makes ReadXmlSchema throw here, before any
            ' typed table has been added to this instance.
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' A typed table is added only when the incoming schema has a table of that name. A
            ' stream without one of these tables leaves it out rather than failing.
            If (Not (ds.Tables("tblAdjustments")) Is Nothing) Then
                ' Each typed table is built from the scratch table of the same name and then added
                ' under that name. Example: a schema naming tblBuys and tblSells but not
                ' tblMarkets gives this instance typed tblBuys and tblSells tables and no
                ' tblMarkets table at this point.
                MyBase.Tables.Add(New tblAdjustmentsDataTable(ds.Tables("tblAdjustments")))
            End If
            ' Each check looks the table up by name through DataTableCollection, which falls back
            ' to a case-insensitive match when no exact match exists.
            If (Not (ds.Tables("tblAdjustType")) Is Nothing) Then
                MyBase.Tables.Add(New tblAdjustTypeDataTable(ds.Tables("tblAdjustType")))
            End If
            If (Not (ds.Tables("tblAllTrades")) Is Nothing) Then
                MyBase.Tables.Add(New tblAllTradesDataTable(ds.Tables("tblAllTrades")))
            End If
            If (Not (ds.Tables("tblAtGlance")) Is Nothing) Then
                MyBase.Tables.Add(New tblAtGlanceDataTable(ds.Tables("tblAtGlance")))
            End If
            If (Not (ds.Tables("tblBuys")) Is Nothing) Then
                MyBase.Tables.Add(New tblBuysDataTable(ds.Tables("tblBuys")))
            End If
            If (Not (ds.Tables("tblEntryRiskTurbo")) Is Nothing) Then
                MyBase.Tables.Add(New tblEntryRiskTurboDataTable(ds.Tables("tblEntryRiskTurbo")))
            End If
            If (Not (ds.Tables("tblFormSize")) Is Nothing) Then
                MyBase.Tables.Add(New tblFormSizeDataTable(ds.Tables("tblFormSize")))
            End If
            If (Not (ds.Tables("tblHedgeBuys")) Is Nothing) Then
                MyBase.Tables.Add(New tblHedgeBuysDataTable(ds.Tables("tblHedgeBuys")))
            End If
            If (Not (ds.Tables("tblHedgeEntrySignals")) Is Nothing) Then
                MyBase.Tables.Add(New tblHedgeEntrySignalsDataTable(ds.Tables("tblHedgeEntrySignals")))
            End If
            If (Not (ds.Tables("tblHedgeExitSignals")) Is Nothing) Then
                MyBase.Tables.Add(New tblHedgeExitSignalsDataTable(ds.Tables("tblHedgeExitSignals")))
            End If
            If (Not (ds.Tables("tblHedgeSells")) Is Nothing) Then
                MyBase.Tables.Add(New tblHedgeSellsDataTable(ds.Tables("tblHedgeSells")))
            End If
            If (Not (ds.Tables("tblMarkets")) Is Nothing) Then
                MyBase.Tables.Add(New tblMarketsDataTable(ds.Tables("tblMarkets")))
            End If
            If (Not (ds.Tables("tblMiscEntries")) Is Nothing) Then
                MyBase.Tables.Add(New tblMiscEntriesDataTable(ds.Tables("tblMiscEntries")))
            End If
            If (Not (ds.Tables("tblPortfolios")) Is Nothing) Then
                MyBase.Tables.Add(New tblPortfoliosDataTable(ds.Tables("tblPortfolios")))
            End If
            If (Not (ds.Tables("tblProspects")) Is Nothing) Then
                MyBase.Tables.Add(New tblProspectsDataTable(ds.Tables("tblProspects")))
            End If
            If (Not (ds.Tables("tblPyramids")) Is Nothing) Then
                MyBase.Tables.Add(New tblPyramidsDataTable(ds.Tables("tblPyramids")))
            End If
            If (Not (ds.Tables("tblRiskNames")) Is Nothing) Then
                MyBase.Tables.Add(New tblRiskNamesDataTable(ds.Tables("tblRiskNames")))
            End If
            If (Not (ds.Tables("tblSectors")) Is Nothing) Then
                MyBase.Tables.Add(New tblSectorsDataTable(ds.Tables("tblSectors")))
            End If
            If (Not (ds.Tables("tblSells")) Is Nothing) Then
                MyBase.Tables.Add(New tblSellsDataTable(ds.Tables("tblSells")))
            End If
            If (Not (ds.Tables("tblGALDEVIOEntrySignals")) Is Nothing) Then
                MyBase.Tables.Add(New tblGALDEVIOEntrySignalsDataTable(ds.Tables("tblGALDEVIOEntrySignals")))
            End If
            If (Not (ds.Tables("tblGALDEVIOExitSignals")) Is Nothing) Then
                MyBase.Tables.Add(New tblGALDEVIOExitSignalsDataTable(ds.Tables("tblGALDEVIOExitSignals")))
            End If
            If (Not (ds.Tables("tblTransactions")) Is Nothing) Then
                ' This is the last name in the fixed list. A table whose name matches none of
                ' these checks is still kept, because Merge below adds it as an untyped DataTable.
                MyBase.Tables.Add(New tblTransactionsDataTable(ds.Tables("tblTransactions")))
            End If
            ' The set-level settings are copied before Merge, so the merged schema lands under the
            ' same name, namespace, locale and case rule as the serialized one.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            ' Locale and CaseSensitive govern string comparison, sorting and filtering in the
            ' tables, so copying them keeps comparisons on this instance consistent with the
            ' sender's settings.
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' EnforceConstraints is copied as serialized, not forced on. Rows loaded later are
            ' checked only if the sender had checking enabled.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add brings in relations, constraints and any extra
            ' tables that the typed list above did not cover. The source here holds schema only,
            ' so no rows arrive at this step.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' InitVars runs only after Merge, when every table, including any that Merge added, is
            ' already in the collection under its final name.
            Me.InitVars
        Else
            ' With ExcludeSchema the schema string is applied straight to this instance instead of
            ' going through a plain DataSet.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Rows are read only after the schema is in place on either branch; reading them earlier
        ' would have no typed columns to fill.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, so the table and relation additions made during
        ' deserialization do not raise SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' The base Tables collection and the shadowed Me.Relations resolve to the same base
        ' objects, so mixing the two forms here attaches to the same collections as the public
        ' constructor does.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Browsable(false) keeps the table out of the property grid.
    ''' DesignerSerializationVisibility.Content tells designer serialization to write the table's
    ''' contents rather than assign the property, which is read-only anyway. Every table property
    ''' below carries the same attribute set.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblAdjustments() As tblAdjustmentsDataTable
        Get
            ' Every typed table property returns its cached field as is and never creates a table
            ' on demand.
            Return Me.tabletblAdjustments
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblAdjustType() As tblAdjustTypeDataTable
        Get
            ' Callers holding an instance rebuilt from an XML stream should test this for Nothing,
            ' since those paths add tblAdjustType only when the incoming data names it.
            Return Me.tabletblAdjustType
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblAllTrades() As tblAllTradesDataTable
        Get
            Return Me.tabletblAllTrades
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblAtGlance() As tblAtGlanceDataTable
        Get
            Return Me.tabletblAtGlance
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblBuys() As tblBuysDataTable
        Get
            ' Returns the same object on each read until the field is reassigned, so event
            ' handlers attached to this table persist across reads of the property.
            Return Me.tabletblBuys
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblEntryRiskTurbo() As tblEntryRiskTurboDataTable
        Get
            ' The getter does no work beyond the field read, so it is cheap to call repeatedly,
            ' for example inside row loops.
            Return Me.tabletblEntryRiskTurbo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblFormSize() As tblFormSizeDataTable
        Get
            Return Me.tabletblFormSize
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblHedgeBuys() As tblHedgeBuysDataTable
        Get
            Return Me.tabletblHedgeBuys
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblHedgeEntrySignals() As tblHedgeEntrySignalsDataTable
        Get
            Return Me.tabletblHedgeEntrySignals
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblHedgeExitSignals() As tblHedgeExitSignalsDataTable
        Get
            Return Me.tabletblHedgeExitSignals
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblHedgeSells() As tblHedgeSellsDataTable
        Get
            Return Me.tabletblHedgeSells
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblMarkets() As tblMarketsDataTable
        Get
            Return Me.tabletblMarkets
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblMiscEntries() As tblMiscEntriesDataTable
        Get
            ' Having no setter, the property cannot be used to replace the table; the table object
            ' changes only when the field is reassigned.
            Return Me.tabletblMiscEntries
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblPortfolios() As tblPortfoliosDataTable
        Get
            Return Me.tabletblPortfolios
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblProspects() As tblProspectsDataTable
        Get
            Return Me.tabletblProspects
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblPyramids() As tblPyramidsDataTable
        Get
            Return Me.tabletblPyramids
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblRiskNames() As tblRiskNamesDataTable
        Get
            Return Me.tabletblRiskNames
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblSectors() As tblSectorsDataTable
        Get
            Return Me.tabletblSectors
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblSells() As tblSellsDataTable
        Get
            ' Returns Nothing rather than throwing when no table was assigned, so a missing table
            ' surfaces later, at the first member access on the result.
            Return Me.tabletblSells
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblGALDEVIOEntrySignals() As tblGALDEVIOEntrySignalsDataTable
        Get
            ' The deserialization paths match this table only by the literal name
            ' "tblGALDEVIOEntrySignals", so that string, the table name in the schema and the
            ' field behind this property must stay in step when anything is renamed.
            Return Me.tabletblGALDEVIOEntrySignals
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblGALDEVIOExitSignals() As tblGALDEVIOExitSignalsDataTable
        Get
            ' As with the entry-signal table, the literal "tblGALDEVIOExitSignals" in the
            ' deserialization paths must match this table's name for a stream load to give it its
            ' typed form.
            Return Me.tabletblGALDEVIOExitSignals
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblTransactions() As tblTransactionsDataTable
        Get
            Return Me.tabletblTransactions
        End Get
    End Property
    
    ''' <summary>
    ''' Unlike the table properties, this one is Browsable and Visible, so it shows in the property
    ''' grid and its value is written by designer serialization.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' The getter reports only the locally held value. The deserialization constructor and
            ' ReadXmlSerializable pick their branch from the incoming data through
            ' DetermineSchemaSerializationMode, so this value does not decide how data arriving in
            ' this instance is read.
            Return Me._schemaSerializationMode
        End Get
        Set
            ' Any value is stored as given, with no check. Clone carries it to the copy through
            ' this same setter.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows hides the inherited property under the same name so that it can carry Hidden
    ''' designer visibility, which keeps designer serialization from writing the collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' The base collection itself is returned, not a copy. Adding or removing a table
            ' through this property therefore changes this instance and raises SchemaChanged once
            ' the constructors have attached it.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' As with Tables, the base relation collection is returned unchanged; it is the object
            ' the constructors' SchemaChanged handler watches.
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' The base DataSet calls this override when it needs this type's own schema set up on an
    ''' existing instance. It repeats the BeginInit, InitClass, EndInit sequence of the public
    ''' constructor but attaches no SchemaChanged handlers of its own.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base Clone copies tables, relations and constraints without any rows. It returns an
        ' object of this instance's runtime type, which is why the cast to TradeMasterDataSet
        ' succeeds. The copy starts with no rows.
        Dim cln As TradeMasterDataSet = CType(MyBase.Clone,TradeMasterDataSet)
        ' InitVars points the typed fields of the copy at the tables it actually holds. Without
        ' this the copy's properties could return tables that do not belong to it.
        cln.InitVars
        ' The mode lives in a private field of this class, so it would otherwise reset to
        ' IncludeSchema on the copy.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        ' The copy is returned as a plain DataSet to match the base signature; callers cast it
        ' back to reach the typed table properties.
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning false keeps designer serialization from writing the inherited Tables
        ' collection; the typed table properties, marked Content, stand in for it.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Relations are likewise not written through the inherited property, matching the Hidden
        ' visibility on the shadowed Relations property.
        Return false
    End Function
    
    ''' <summary>
    ''' Runs when the set is read through its IXmlSerializable implementation, for example by
    ''' XmlSerializer. Unlike the deserialization constructor, it may run on an instance that
    ''' already holds tables and rows, which is why the schema branch starts with Reset.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' The mode comes from the incoming XML, not from this instance's SchemaSerializationMode
        ' property. An instance set to ExcludeSchema therefore still takes this branch when the
        ' XML says IncludeSchema.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the existing tables first. Otherwise adding a typed table whose name is
            ' already present would throw a DuplicateNameException.
            Me.Reset
            ' This scratch DataSet receives both schema and rows from the reader, whereas the
            ' constructor's scratch set receives a schema only.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' The reader is consumed by this call. The else branch reads from the same reader
            ' instead, so only one branch may touch it.
            ds.ReadXml(reader)
            ' Each typed table takes its shape from the scratch table of the same name, and Merge
            ' below carries the scratch rows into this instance. Example: XML with a tblBuys table
            ' and no tblSells table adds a typed tblBuys here and leaves tblSells out; Merge then
            ' brings in the tblBuys rows.
            If (Not (ds.Tables("tblAdjustments")) Is Nothing) Then
                MyBase.Tables.Add(New tblAdjustmentsDataTable(ds.Tables("tblAdjustments")))
            End If
            If (Not (ds.Tables("tblAdjustType")) Is Nothing) Then
                MyBase.Tables.Add(New tblAdjustTypeDataTable(ds.Tables("tblAdjustType")))
            End If
            If (Not (ds.Tables("tblAllTrades")) Is Nothing) Then
                MyBase.Tables.Add(New tblAllTradesDataTable(ds.Tables("tblAllTrades")))
            End If
            If (Not (ds.Tables("tblAtGlance")) Is Nothing) Then
                MyBase.Tables.Add(New tblAtGlanceDataTable(ds.Tables("tblAtGlance")))
            End If
            If (Not (ds.Tables("tblBuys")) Is Nothing) Then
                MyBase.Tables.Add(New tblBuysDataTable(ds.Tables("tblBuys")))
            End If
            If (Not (ds.Tables("tblEntryRiskTurbo")) Is Nothing) Then
                MyBase.Tables.Add(New tblEntryRiskTurboDataTable(ds.Tables("tblEntryRiskTurbo")))
            End If
            If (Not (ds.Tables("tblFormSize")) Is Nothing) Then
                MyBase.Tables.Add(New tblFormSizeDataTable(ds.Tables("tblFormSize")))
            End If
            If (Not (ds.Tables("tblHedgeBuys")) Is Nothing) Then
                MyBase.Tables.Add(New tblHedgeBuysDataTable(ds.Tables("tblHedgeBuys")))
            End If
            If (Not (ds.Tables("tblHedgeEntrySignals")) Is Nothing) Then
                MyBase.Tables.Add(New tblHedgeEntrySignalsDataTable(ds.Tables("tblHedgeEntrySignals")))
            End If
            If (Not (ds.Tables("tblHedgeExitSignals")) Is Nothing) Then
                MyBase.Tables.Add(New tblHedgeExitSignalsDataTable(ds.Tables("tblHedgeExitSignals")))
            End If
            If (Not (ds.Tables("tblHedgeSells")) Is Nothing) Then
                MyBase.Tables.Add(New tblHedgeSellsDataTable(ds.Tables("tblHedgeSells")))
            End If
            If (Not (ds.Tables("tblMarkets")) Is Nothing) Then
                MyBase.Tables.Add(New tblMarketsDataTable(ds.Tables("tblMarkets")))
            End If
            If (Not (ds.Tables("tblMiscEntries")) Is Nothing) Then
                MyBase.Tables.Add(New tblMiscEntriesDataTable(ds.Tables("tblMiscEntries")))
            End If
            If (Not (ds.Tables("tblPortfolios")) Is Nothing) Then
                MyBase.Tables.Add(New tblPortfoliosDataTable(ds.Tables("tblPortfolios")))
            End If
            If (Not (ds.Tables("tblProspects")) Is Nothing) Then
                MyBase.Tables.Add(New tblProspectsDataTable(ds.Tables("tblProspects")))
            End If
            If (Not (ds.Tables("tblPyramids")) Is Nothing) Then
                MyBase.Tables.Add(New tblPyramidsDataTable(ds.Tables("tblPyramids")))
            End If
            If (Not (ds.Tables("tblRiskNames")) Is Nothing) Then
                MyBase.Tables.Add(New tblRiskNamesDataTable(ds.Tables("tblRiskNames")))
            End If
            If (Not (ds.Tables("tblSectors")) Is Nothing) Then
                MyBase.Tables.Add(New tblSectorsDataTable(ds.Tables("tblSectors")))
            End If
            If (Not (ds.Tables("tblSells")) Is Nothing) Then
                MyBase.Tables.Add(New tblSellsDataTable(ds.Tables("tblSells")))
            End If
            If (Not (ds.Tables("tblGALDEVIOEntrySignals")) Is Nothing) Then
                MyBase.Tables.Add(New tblGALDEVIOEntrySignalsDataTable(ds.Tables("tblGALDEVIOEntrySignals")))
            End If
            If (Not (ds.Tables("tblGALDEVIOExitSignals")) Is Nothing) Then
                MyBase.Tables.Add(New tblGALDEVIOExitSignalsDataTable(ds.Tables("tblGALDEVIOExitSignals")))
            End If
            If (Not (ds.Tables("tblTransactions")) Is Nothing) Then
                ' Tables outside this list are not lost; Merge with MissingSchemaAction.Add brings
                ' them in as untyped tables, as in the deserialization constructor.
                MyBase.Tables.Add(New tblTransactionsDataTable(ds.Tables("tblTransactions")))
            End If
            ' The set-level settings are copied in the same order and for the same reason as in
            ' the deserialization constructor, so both XML paths leave an instance configured
            ' alike.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges is false, so the incoming rows and values take precedence during the
            ' merge.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Runs after Merge, as in the deserialization constructor, so every table that Merge
            ' added is already present.
            Me.InitVars
        Else
            ' Without an embedded schema the data is read into the typed tables this instance
            ' already has. InitVars then refreshes the cached fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Answers the IXmlSerializable schema request by writing this set's current schema to memory
    ''' and parsing it back as an XmlSchema object. Tables added at run time therefore appear in the
    ''' result alongside the built-in ones.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written to and read back from this in-memory stream only.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' Passing Nothing as the encoding lets XmlTextWriter write UTF-8.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream is rewound so the reader starts at the first byte of the written schema
        ' instead of at its end.
        stream.Position = 0
        ' A Nothing validation handler means schema errors are raised as exceptions rather than
        ' reported and skipped.
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Called by Clone, ReadXmlSerializable and the XML branch of the deserialization constructor.
    ''' Friend limits it to this assembly.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        ' The parameterless form always passes true; callers needing false, such as the binary
        ' deserialization path, call the overload directly.
        Me.InitVars(true)
    End Sub
    
End Class
