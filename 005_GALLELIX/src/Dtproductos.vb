' Holds two in-memory tables, PRODUCTOS and BODEGAS, inside a typed DataSet named Dtproductos,
' with a typed table class, a typed row class and an event-argument class for each. The public
' constructor builds both tables through InitClass, and each table's own InitClass creates its
' columns, its primary key and its string length limits. The InitVars methods at both levels
' re-bind the cached table and column fields by name whenever structure arrives some other way:
' deserialization, XML reading, cloning or table removal. Row classes read and write values
' through their owning table's cached column objects, and each nullable column pairs a typed
' property with Is...Null and Set...Null helpers. The schema-provider functions describe the
' DataSet and its tables to XML serialization, adding the DataSet schema to a schema set only when
' no matching one is already there.
Option Strict Off
Option Explicit On



'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Dtproductos"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class Dtproductos
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed reference to the PRODUCTOS table, which also sits in the base Tables collection.
    ''' InitClass sets it when it creates the table, and InitVars re-reads it by name. It becomes
    ''' Nothing whenever no table of that name is present, and the PRODUCTOS property then returns
    ''' Nothing.
    ''' </summary>
    Private tablePRODUCTOS As PRODUCTOSDataTable
    
    ''' <summary>
    ''' Same arrangement for the BODEGAS table: InitClass sets it, InitVars re-reads it by name, and
    ''' it is Nothing when the collection holds no BODEGAS table.
    ''' </summary>
    Private tableBODEGAS As BODEGASDataTable
    
    ''' <summary>
    ''' Backing field for the overridden SchemaSerializationMode. It starts at IncludeSchema, so the
    ''' serialization paths carry the schema along with the data. Clone copies it explicitly.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass, so creating both tables with their columns and
        ' constraints counts as one initialization step of the DataSet.
        Me.BeginInit
        Me.InitClass
        ' One handler serves both the table collection and the relation collection. It is attached
        ' only after InitClass has built the tables, and it reacts only to removals: it re-runs
        ' InitVars so that a removed table's typed field drops to Nothing instead of still
        ' pointing at the detached table.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The third argument, False, asks the base constructor not to build the schema itself. The
        ' code below then chooses how the two typed tables are rebuilt from the serialized form.
        MyBase.New(info, context, false)
        ' Binary payload: the base constructor has already handled the content. This branch only
        ' binds the DataSet-level table fields, with InitVars(False) leaving each table's own
        ' column fields alone, and attaches the collection handlers.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returning here skips the schema string, the Merge and GetSerializationData, which
            ' apply only to the XML format.
            Return
        End If
        ' The XML format stores the schema as a string under the key XmlSchema. Both branches
        ' below build the structure from it before any row data is read.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' IncludeSchema: the schema is parsed into a throwaway plain DataSet, and each known table
        ' is rebuilt as its typed class. After deserialization, the Tables collection therefore
        ' holds PRODUCTOSDataTable and BODEGASDataTable objects rather than plain DataTables.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' A typed table is created only if the parsed schema contains a table by that name. If
            ' PRODUCTOS is absent, tablePRODUCTOS stays Nothing after InitVars, and any other
            ' tables in the schema arrive as plain tables through Merge.
            If (Not (ds.Tables("PRODUCTOS")) Is Nothing) Then
                ' The table-copying constructor transfers only table-level settings such as name,
                ' namespace and capacity. It creates no columns; those come in through the Merge
                ' call further down.
                MyBase.Tables.Add(New PRODUCTOSDataTable(ds.Tables("PRODUCTOS")))
            End If
            If (Not (ds.Tables("BODEGAS")) Is Nothing) Then
                MyBase.Tables.Add(New BODEGASDataTable(ds.Tables("BODEGAS")))
            End If
            ' DataSet-level settings are copied from the parsed schema before merging, so the
            ' rebuilt object carries the serialized name, prefix, namespace, locale and case rules
            ' rather than the ones InitClass would set.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' On this path EnforceConstraints takes the serialized value, not the False that
            ' InitClass assigns, because InitClass does not run here.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with preserveChanges False and MissingSchemaAction.Add copies the parsed
            ' tables' columns and constraints into the typed tables, which have no columns yet,
            ' matching tables by name. Without this call the typed tables would stay empty shells.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' The full InitVars binds both the table fields and each table's column fields to the
            ' merged columns. Skipping it would leave the typed column fields Nothing, and every
            ' row property would fail.
            Me.InitVars
        Else
            ' ExcludeSchema: the schema string is read directly into this instance, without the
            ' temporary DataSet and the typed-wrapping steps of the other branch.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the structure exists, because GetSerializationData fills
        ' columns that must already be defined.
        Me.GetSerializationData(info, context)
        ' The handlers are attached last, so the table additions made during reconstruction never
        ' reach SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PRODUCTOS() As PRODUCTOSDataTable
        Get
            ' Returns the cached field rather than doing a fresh lookup, so it reflects the last
            ' InitClass or InitVars. After the table has been removed from Tables, it returns
            ' Nothing.
            Return Me.tablePRODUCTOS
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property BODEGAS() As BODEGASDataTable
        Get
            ' Cached like PRODUCTOS; Nothing once the BODEGAS table has been removed.
            Return Me.tableBODEGAS
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' The override keeps the mode in a private backing field, which InitClass and Clone
            ' set directly. The Browsable and Visible attributes make the mode editable and
            ' persisted at design time.
            Return Me._schemaSerializationMode
        End Get
        Set
            ' Any SchemaSerializationMode value is accepted without checks. The serialization
            ' constructor and ReadXmlSerializable choose their branch from what the incoming data
            ' declares, not from this stored value.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Returns the base collection unchanged. The shadowing property differs from the base
            ' property only by its Hidden designer-serialization attribute, so all code sees the
            ' same collection.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Same as Tables: returns the base relation collection, marked Hidden for designer
            ' serialization.
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Overridable hook through which the base DataSet asks for the typed structure to be
        ' built. It repeats the public constructor's table creation but does not attach the
        ' SchemaChanged handlers.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base Clone copies the schema, without rows, into a new object of this runtime type,
        ' hence the cast. InitVars then re-binds the clone's typed fields to the tables and
        ' columns the clone actually holds.
        Dim cln As Dtproductos = CType(MyBase.Clone,Dtproductos)
        cln.InitVars
        ' The mode sits in this class's private field, so it is copied explicitly to give the
        ' clone the same serialization behavior as the source.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Following the component-model ShouldSerialize pattern, False keeps designer
        ' serialization from writing the Tables collection into code. The constructor recreates
        ' the tables through InitClass instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' False for the same reason as ShouldSerializeTables, applied to the Relations collection.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' Reached through IXmlSerializable when XML serialization reads this DataSet. The schema
        ' mode is detected from the incoming XML itself. The IncludeSchema branch discards the
        ' current structure and rebuilds it the same way the serialization constructor does; the
        ' other branch reads into the existing tables.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears tables, relations and data, so both typed table fields are stale until
            ' InitVars runs at the end of this branch.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' The whole payload, inline schema and rows together, is first read into a plain
            ' DataSet. Typed tables are then created empty and filled by the Merge below.
            ds.ReadXml(reader)
            If (Not (ds.Tables("PRODUCTOS")) Is Nothing) Then
                MyBase.Tables.Add(New PRODUCTOSDataTable(ds.Tables("PRODUCTOS")))
            End If
            If (Not (ds.Tables("BODEGAS")) Is Nothing) Then
                MyBase.Tables.Add(New BODEGASDataTable(ds.Tables("BODEGAS")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merging after the typed tables are in place routes each parsed table's columns and
            ' rows into its typed counterpart by name. MissingSchemaAction.Add supplies the
            ' columns those empty wrappers lack.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' ExcludeSchema: the XML is read into the existing typed tables, which keep the
            ' columns InitClass defined. InitVars then re-binds the typed fields to whatever
            ' tables and columns exist after the read.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' Writes this DataSet's schema into memory and parses it back as an XmlSchema object, the
        ' form the schema-provider methods compare and add to a schema set.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Writing leaves the stream at its end. Rewinding to 0 lets the reader see the document
        ' from its first byte instead of nothing.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        ' The parameterless form always passes True, so it re-binds each table's column fields as
        ' well as the DataSet's table fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The name lookup yields Nothing when no PRODUCTOS table exists, and CType passes that
        ' through as Nothing. If a table of that name is a plain DataTable instead of a
        ' PRODUCTOSDataTable, the cast throws InvalidCastException.
        Me.tablePRODUCTOS = CType(MyBase.Tables("PRODUCTOS"),PRODUCTOSDataTable)
        ' initTable False skips the per-table column binding. The binary branch of the
        ' serialization constructor is the caller that passes False.
        If (initTable = true) Then
            If (Not (Me.tablePRODUCTOS) Is Nothing) Then
                Me.tablePRODUCTOS.InitVars
            End If
        End If
        ' Same pattern for BODEGAS; the field becomes Nothing when the table is absent.
        Me.tableBODEGAS = CType(MyBase.Tables("BODEGAS"),BODEGASDataTable)
        If (initTable = true) Then
            If (Not (Me.tableBODEGAS) Is Nothing) Then
                Me.tableBODEGAS.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        ' WriteXml and WriteXmlSchema emit the DataSet name, empty prefix and namespace set here,
        ' and the schema-provider methods read this namespace back through ds.Namespace. Renaming
        ' any of them changes the XML that readers receive.
        Me.DataSetName = "Dtproductos"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/Dtproductos.xsd"
        ' With EnforceConstraints False, the primary keys and non-null rules of the two tables are
        ' not checked as rows change. Duplicate or missing key values can therefore sit in the
        ' tables until a caller sets EnforceConstraints to True, which raises ConstraintException
        ' if any violation exists.
        Me.EnforceConstraints = false
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Each table arrives with its columns and key already defined by its own constructor. The
        ' field and the collection entry are the same object, which InitVars relies on when it
        ' later looks the table up by name.
        Me.tablePRODUCTOS = New PRODUCTOSDataTable()
        MyBase.Tables.Add(Me.tablePRODUCTOS)
        Me.tableBODEGAS = New BODEGASDataTable()
        ' Only two tables are added and no DataRelation is defined, so Relations starts empty and
        ' nothing in the DataSet ties rows of one table to rows of the other.
        MyBase.Tables.Add(Me.tableBODEGAS)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializePRODUCTOS() As Boolean
        ' The name follows the ShouldSerialize convention that designer serialization finds by
        ' reflection. Returning False keeps the PRODUCTOS property out of designer-written code,
        ' even though this method is Private.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeBODEGAS() As Boolean
        ' Same convention for the BODEGAS property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger re-binding. If a table named PRODUCTOS is added after
        ' construction, the typed field stays unchanged until InitVars runs again, for example
        ' after a later removal of any table or relation.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' The class's XmlSchemaProvider attribute names this method, so XML serialization calls it
        ' with its schema set. A temporary instance supplies the namespace and the full schema.
        ' The returned complex type is only a sequence holding one any element from the DataSet's
        ' namespace; the detailed schema goes into the set.
        Dim ds As Dtproductos = New Dtproductos()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Before anything is added, schemas already in the set under the same target namespace are
        ' compared with this one. If one counts as equal, the type is returned and the set is left
        ' unchanged.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' The DataSet schema is serialized once into s1. Each candidate is written into
                ' s2, which SetLength(0) empties before every reuse so that earlier candidates
                ' leave no bytes behind.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' A length difference rules a candidate out at once. The byte loop runs only
                    ' for equal-length candidates, after both streams are rewound to their starts.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Both streams advance one byte per test, and the loop stops at the end of
                        ' s1 or at the first unequal pair. For example, with two 5-byte streams
                        ' that differ at index 2, the third pair read differs, s1.Position stops
                        ' at 3, and the candidate is passed over.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Position equal to Length means the loop ran to the end of s1. The
                        ' candidate is taken as the same schema, and the type is returned without
                        ' adding anything.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both memory streams whether the search returns early or
                ' runs to completion.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when the namespace held no schema or none matched, so the DataSet schema is
        ' registered before the type is returned.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Handler signature for the typed PRODUCTOS events. Handlers receive a PRODUCTOSRowChangeEvent
    ''' carrying the typed row and its DataRowAction instead of the untyped DataRowChangeEventArgs.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub PRODUCTOSRowChangeEventHandler(ByVal sender As Object, ByVal e As PRODUCTOSRowChangeEvent)
    
    ''' <summary>
    ''' Same handler shape for the BODEGAS events, carrying a BODEGASRow.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub BODEGASRowChangeEventHandler(ByVal sender As Object, ByVal e As BODEGASRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class PRODUCTOSDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Columns are cached in fields so row properties can index by DataColumn object rather
        ''' than by name. InitClass creates them for a new table. InitVars re-binds them by name for
        ''' tables built by merging, deserializing or cloning, and any name missing from Columns
        ''' leaves its field Nothing.
        ''' </summary>
        Private columnCODIGO As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Together with CODIGO, forms the two-column primary key; like CODIGO, it rejects DBNull.
        ''' </summary>
        Private columnCBODEGA As Global.System.Data.DataColumn
        
        Private columnCATEGORIA As Global.System.Data.DataColumn
        
        Private columnDESCRIPCION As Global.System.Data.DataColumn
        
        Private columnETIQUETA As Global.System.Data.DataColumn
        
        Private columnCOSTO As Global.System.Data.DataColumn
        
        Private columnPRECIO As Global.System.Data.DataColumn
        
        Private columnPRECIOM As Global.System.Data.DataColumn
        
        Private columnSTOCK As Global.System.Data.DataColumn
        
        Private columnIVA As Global.System.Data.DataColumn
        
        Private columnDESCUENTO As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The table's single Boolean column.
        ''' </summary>
        Private columnCONIVA As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' MINIMO and MAXIMO are the table's two Integer columns; every other numeric column is
        ''' Double.
        ''' </summary>
        Private columnMINIMO As Global.System.Data.DataColumn
        
        Private columnMAXIMO As Global.System.Data.DataColumn
        
        Private columnNOTAS As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The table's single Date column.
        ''' </summary>
        Private columnFECHACREACION As Global.System.Data.DataColumn
        
        Private columnSTOCKINICIAL As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' A String column that InitClass limits to one character, separate from the Boolean CONIVA
        ''' column.
        ''' </summary>
        Private columnConOSinIVA As Global.System.Data.DataColumn
        
        Private columnCODIGOCUENTA As Global.System.Data.DataColumn
        
        Private columnporcpvp As Global.System.Data.DataColumn
        
        Private columnporcmay As Global.System.Data.DataColumn
        
        Private columneti1 As Global.System.Data.DataColumn
        
        Private columneti2 As Global.System.Data.DataColumn
        
        Private columnunid1 As Global.System.Data.DataColumn
        
        Private columnunid2 As Global.System.Data.DataColumn
        
        Private columnprecio3 As Global.System.Data.DataColumn
        
        Private columnporc3 As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The last column in the positional order that AddPRODUCTOSRow and ItemArray rely on.
        ''' </summary>
        Private columnfoto As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' The table must be named PRODUCTOS, because the DataSet's InitVars and its XML and
            ' serialization paths find and wrap this table by that name.
            Me.TableName = "PRODUCTOS"
            ' BeginInit and EndInit bracket InitClass so that column and key creation completes as
            ' one initialization step.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            ' Copies table-level settings from a schema-only table; the caller merges columns in
            ' afterwards. The source table must belong to a DataSet, because its settings are
            ' compared with table.DataSet's; a table without one throws NullReferenceException on
            ' that access.
            Me.TableName = table.TableName
            ' Case sensitivity, locale and namespace are set only where the source table overrides
            ' its DataSet's value. Where they agree, this table takes them from the DataSet it is
            ' added to.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString names, so two culture objects naming the same
            ' culture count as equal and nothing is copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            ' MinimumCapacity is carried over, so the rebuilt table reserves the same starting row
            ' capacity as the source.
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores columns and rows from the serialized data, and
            ' InitClass does not run, so InitVars is what binds the typed column fields here.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the same DataColumn object the row properties index by, for callers that
                ' need the column itself. It is Nothing if InitVars found no CODIGO column.
                Return Me.columnCODIGO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CBODEGAColumn() As Global.System.Data.DataColumn
            Get
                ' One of the two key columns, exposed for callers that need the DataColumn itself.
                Return Me.columnCBODEGA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCATEGORIA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DESCRIPCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ETIQUETAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnETIQUETA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property COSTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOSTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRECIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PRECIOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRECIOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STOCKColumn() As Global.System.Data.DataColumn
            Get
                ' Like every column property here, it returns the cached field set by InitClass or
                ' InitVars and performs no lookup.
                Return Me.columnSTOCK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DESCUENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCUENTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CONIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MINIMOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMINIMO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MAXIMOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMAXIMO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NOTASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOTAS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FECHACREACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHACREACION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STOCKINICIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTOCKINICIAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ConOSinIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConOSinIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CODIGOCUENTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGOCUENTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property porcpvpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnporcpvp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property porcmayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnporcmay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property eti1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columneti1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property eti2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columneti2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property unid1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnunid1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property unid2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnunid2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property precio3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnprecio3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property porc3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnporc3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fotoColumn() As Global.System.Data.DataColumn
            Get
                ' Returns Nothing if the table's columns came from a source without a foto column.
                Return Me.columnfoto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Same value as Rows.Count, which includes rows marked Deleted until their changes
                ' are accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As PRODUCTOSRow
            Get
                ' The cast holds because NewRowFromBuilder makes every row of this table a
                ' PRODUCTOSRow. An index outside 0 to Count - 1 throws from the Rows collection.
                Return CType(Me.Rows(index),PRODUCTOSRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events mirror the base RowChanging, RowChanged, RowDeleting and
        ''' RowDeleted events. The overrides below raise each one after its base event.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PRODUCTOSRowChanging As PRODUCTOSRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PRODUCTOSRowChanged As PRODUCTOSRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PRODUCTOSRowDeleting As PRODUCTOSRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PRODUCTOSRowDeleted As PRODUCTOSRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddPRODUCTOSRow(ByVal row As PRODUCTOSRow)
            ' The row should come from NewPRODUCTOSRow on this table. A row that already belongs
            ' to a table cannot be added again and makes Rows.Add throw.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddPRODUCTOSRow( _
                    ByVal CODIGO As String,  _
                    ByVal CBODEGA As String,  _
                    ByVal CATEGORIA As String,  _
                    ByVal DESCRIPCION As String,  _
                    ByVal ETIQUETA As String,  _
                    ByVal COSTO As Double,  _
                    ByVal PRECIO As Double,  _
                    ByVal PRECIOM As Double,  _
                    ByVal STOCK As Double,  _
                    ByVal IVA As Double,  _
                    ByVal DESCUENTO As Double,  _
                    ByVal CONIVA As Boolean,  _
                    ByVal MINIMO As Integer,  _
                    ByVal MAXIMO As Integer,  _
                    ByVal NOTAS As String,  _
                    ByVal FECHACREACION As Date,  _
                    ByVal STOCKINICIAL As Double,  _
                    ByVal ConOSinIVA As String,  _
                    ByVal CODIGOCUENTA As String,  _
                    ByVal porcpvp As Double,  _
                    ByVal porcmay As Double,  _
                    ByVal eti1 As String,  _
                    ByVal eti2 As String,  _
                    ByVal unid1 As Double,  _
                    ByVal unid2 As Double,  _
                    ByVal precio3 As Double,  _
                    ByVal porc3 As Double,  _
                    ByVal foto As String) As PRODUCTOSRow
            ' NewRow goes through NewRowFromBuilder, so the cast to PRODUCTOSRow always succeeds.
            Dim rowPRODUCTOSRow As PRODUCTOSRow = CType(Me.NewRow,PRODUCTOSRow)
            ' Values are positional: ItemArray assigns element i to column i, so the order must
            ' match the column order InitClass creates, CODIGO first and foto last. A Nothing
            ' string gets the column default, DBNull. Nothing for a value-type parameter arrives
            ' as 0, False or Date.MinValue, so this overload cannot leave COSTO or CONIVA null;
            ' for that, use NewPRODUCTOSRow, the Set...Null methods and the row overload.
            Dim columnValuesArray() As Object = New Object() {CODIGO, CBODEGA, CATEGORIA, DESCRIPCION, ETIQUETA, COSTO, PRECIO, PRECIOM, STOCK, IVA, DESCUENTO, CONIVA, MINIMO, MAXIMO, NOTAS, FECHACREACION, STOCKINICIAL, ConOSinIVA, CODIGOCUENTA, porcpvp, porcmay, eti1, eti2, unid1, unid2, precio3, porc3, foto}
            rowPRODUCTOSRow.ItemArray = columnValuesArray
            ' Adding raises the row-change events. Inside this DataSet with EnforceConstraints
            ' False, a second row with the same CODIGO and CBODEGA is accepted here and only
            ' surfaces when constraints are turned on.
            Me.Rows.Add(rowPRODUCTOSRow)
            Return rowPRODUCTOSRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByCODIGOCBODEGA(ByVal CODIGO As String, ByVal CBODEGA As String) As PRODUCTOSRow
            ' Searches the primary key set in InitClass, so the array order must be CODIGO then
            ' CBODEGA. For example, FindByCODIGOCBODEGA("A1", "B2") matches a row whose CODIGO is
            ' A1 and CBODEGA is B2, not one with the values swapped. When nothing matches, it
            ' returns Nothing.
            Return CType(Me.Rows.Find(New Object() {CODIGO, CBODEGA}),PRODUCTOSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Lets For Each run over the table directly; items come back typed as Object and need
            ' casting to PRODUCTOSRow.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone takes its new table from CreateInstance and gives it this table's
            ' structure without rows. InitVars then points the clone's typed fields at the clone's
            ' own columns.
            Dim cln As PRODUCTOSDataTable = CType(MyBase.Clone,PRODUCTOSDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Lets base operations that create a table of the same kind, such as Clone, produce a
            ' PRODUCTOSDataTable rather than a plain DataTable.
            Return New PRODUCTOSDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Each column is looked up by name in the current Columns collection, so the names
            ' must match those InitClass creates, lowercase ones such as porcpvp included. A
            ' missing name leaves its field Nothing, and the matching row property then fails.
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnCBODEGA = MyBase.Columns("CBODEGA")
            Me.columnCATEGORIA = MyBase.Columns("CATEGORIA")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnETIQUETA = MyBase.Columns("ETIQUETA")
            Me.columnCOSTO = MyBase.Columns("COSTO")
            Me.columnPRECIO = MyBase.Columns("PRECIO")
            Me.columnPRECIOM = MyBase.Columns("PRECIOM")
            Me.columnSTOCK = MyBase.Columns("STOCK")
            Me.columnIVA = MyBase.Columns("IVA")
            Me.columnDESCUENTO = MyBase.Columns("DESCUENTO")
            Me.columnCONIVA = MyBase.Columns("CONIVA")
            Me.columnMINIMO = MyBase.Columns("MINIMO")
            Me.columnMAXIMO = MyBase.Columns("MAXIMO")
            Me.columnNOTAS = MyBase.Columns("NOTAS")
            Me.columnFECHACREACION = MyBase.Columns("FECHACREACION")
            Me.columnSTOCKINICIAL = MyBase.Columns("STOCKINICIAL")
            Me.columnConOSinIVA = MyBase.Columns("ConOSinIVA")
            Me.columnCODIGOCUENTA = MyBase.Columns("CODIGOCUENTA")
            Me.columnporcpvp = MyBase.Columns("porcpvp")
            Me.columnporcmay = MyBase.Columns("porcmay")
            Me.columneti1 = MyBase.Columns("eti1")
            Me.columneti2 = MyBase.Columns("eti2")
            Me.columnunid1 = MyBase.Columns("unid1")
            Me.columnunid2 = MyBase.Columns("unid2")
            Me.columnprecio3 = MyBase.Columns("precio3")
            Me.columnporc3 = MyBase.Columns("porc3")
            Me.columnfoto = MyBase.Columns("foto")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' Every column uses MappingType.Element, so XML writes values as child elements rather
            ' than attributes. No default value is given, so each column of a new row starts as
            ' DBNull until it is set.
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnCBODEGA = New Global.System.Data.DataColumn("CBODEGA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBODEGA)
            Me.columnCATEGORIA = New Global.System.Data.DataColumn("CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCATEGORIA)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnETIQUETA = New Global.System.Data.DataColumn("ETIQUETA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnETIQUETA)
            ' First of the Double columns. No range is enforced on any numeric column, so zero and
            ' negative values are stored as given.
            Me.columnCOSTO = New Global.System.Data.DataColumn("COSTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOSTO)
            Me.columnPRECIO = New Global.System.Data.DataColumn("PRECIO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRECIO)
            Me.columnPRECIOM = New Global.System.Data.DataColumn("PRECIOM", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRECIOM)
            Me.columnSTOCK = New Global.System.Data.DataColumn("STOCK", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTOCK)
            Me.columnIVA = New Global.System.Data.DataColumn("IVA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIVA)
            Me.columnDESCUENTO = New Global.System.Data.DataColumn("DESCUENTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCUENTO)
            ' CONIVA holds True or False, and DBNull is allowed as a third state.
            Me.columnCONIVA = New Global.System.Data.DataColumn("CONIVA", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONIVA)
            ' MINIMO and MAXIMO are Integer, and nothing in this table compares one value with the
            ' other.
            Me.columnMINIMO = New Global.System.Data.DataColumn("MINIMO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMINIMO)
            Me.columnMAXIMO = New Global.System.Data.DataColumn("MAXIMO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMAXIMO)
            Me.columnNOTAS = New Global.System.Data.DataColumn("NOTAS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOTAS)
            ' FECHACREACION is not filled automatically; a new row holds DBNull here until a value
            ' is set.
            Me.columnFECHACREACION = New Global.System.Data.DataColumn("FECHACREACION", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHACREACION)
            Me.columnSTOCKINICIAL = New Global.System.Data.DataColumn("STOCKINICIAL", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTOCKINICIAL)
            Me.columnConOSinIVA = New Global.System.Data.DataColumn("ConOSinIVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConOSinIVA)
            Me.columnCODIGOCUENTA = New Global.System.Data.DataColumn("CODIGOCUENTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGOCUENTA)
            Me.columnporcpvp = New Global.System.Data.DataColumn("porcpvp", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnporcpvp)
            Me.columnporcmay = New Global.System.Data.DataColumn("porcmay", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnporcmay)
            Me.columneti1 = New Global.System.Data.DataColumn("eti1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columneti1)
            Me.columneti2 = New Global.System.Data.DataColumn("eti2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columneti2)
            Me.columnunid1 = New Global.System.Data.DataColumn("unid1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunid1)
            Me.columnunid2 = New Global.System.Data.DataColumn("unid2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunid2)
            Me.columnprecio3 = New Global.System.Data.DataColumn("precio3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprecio3)
            Me.columnporc3 = New Global.System.Data.DataColumn("porc3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnporc3)
            Me.columnfoto = New Global.System.Data.DataColumn("foto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfoto)
            ' The True argument makes this unique constraint the primary key that
            ' FindByCODIGOCBODEGA searches. Uniqueness applies to the pair: (A1, B1) and (A1, B2)
            ' can coexist, while a second (A1, B1) violates the key once constraints are enforced.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCODIGO, Me.columnCBODEGA}, true))
            ' The key columns reject DBNull, which is why the CODIGO and CBODEGA row properties
            ' carry no DBNull handling.
            Me.columnCODIGO.AllowDBNull = false
            ' The string limits set below are part of the column definitions and appear in the
            ' written XML schema. A value longer than its limit violates the column; for example,
            ' a two-character string in ConOSinIVA exceeds its one-character limit.
            Me.columnCODIGO.MaxLength = 22
            Me.columnCBODEGA.AllowDBNull = false
            Me.columnCBODEGA.MaxLength = 20
            ' Only String columns receive limits; the numeric, Boolean and Date columns keep the
            ' default MaxLength, which does not apply to them.
            Me.columnCATEGORIA.MaxLength = 20
            Me.columnDESCRIPCION.MaxLength = 80
            Me.columnETIQUETA.MaxLength = 20
            Me.columnNOTAS.MaxLength = 200
            Me.columnConOSinIVA.MaxLength = 1
            Me.columnCODIGOCUENTA.MaxLength = 50
            Me.columneti1.MaxLength = 10
            Me.columneti2.MaxLength = 10
            Me.columnfoto.MaxLength = 250
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewPRODUCTOSRow() As PRODUCTOSRow
            ' Creates a detached row with every column DBNull. The row is not in the table until
            ' it is passed to AddPRODUCTOSRow, and CODIGO and CBODEGA should be set first because
            ' they reject DBNull.
            Return CType(Me.NewRow,PRODUCTOSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base NewRow calls this method, so returning the typed row here is what makes
            ' every row of the table castable to PRODUCTOSRow.
            Return New PRODUCTOSRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Reports the row class to the base table, matching the class NewRowFromBuilder
            ' creates.
            Return GetType(PRODUCTOSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base call raises the untyped RowChanged event first, and the typed event
            ' follows. Testing the event's hidden backing field skips building the typed arguments
            ' when nobody has subscribed.
            MyBase.OnRowChanged(e)
            If (Not (Me.PRODUCTOSRowChangedEvent) Is Nothing) Then
                RaiseEvent PRODUCTOSRowChanged(Me, New PRODUCTOSRowChangeEvent(CType(e.Row,PRODUCTOSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same order for the changing notification: the base RowChanging first, then the typed
            ' PRODUCTOSRowChanging, with the proposed action in e.Action.
            MyBase.OnRowChanging(e)
            If (Not (Me.PRODUCTOSRowChangingEvent) Is Nothing) Then
                RaiseEvent PRODUCTOSRowChanging(Me, New PRODUCTOSRowChangeEvent(CType(e.Row,PRODUCTOSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised after the base RowDeleted event. The row is already marked Deleted, so
            ' reading its current values through the typed properties fails.
            MyBase.OnRowDeleted(e)
            If (Not (Me.PRODUCTOSRowDeletedEvent) Is Nothing) Then
                RaiseEvent PRODUCTOSRowDeleted(Me, New PRODUCTOSRowChangeEvent(CType(e.Row,PRODUCTOSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before the row is marked Deleted, so its values can still be read through the
            ' typed properties.
            MyBase.OnRowDeleting(e)
            If (Not (Me.PRODUCTOSRowDeletingEvent) Is Nothing) Then
                RaiseEvent PRODUCTOSRowDeleting(Me, New PRODUCTOSRowChangeEvent(CType(e.Row,PRODUCTOSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovePRODUCTOSRow(ByVal row As PRODUCTOSRow)
            ' Remove detaches the row at once, like Delete followed by AcceptChanges, so no
            ' pending deletion remains for a data adapter to apply. Call Delete on the row when
            ' the removal must reach a database.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Schema provider named by this table's XmlSchemaProvider attribute. The returned type
            ' is a sequence of optional, repeatable elements from the XML Schema namespace
            ' followed by one required element from the diffgram namespace. It also carries fixed
            ' namespace and tableTypeName attributes that identify this typed table.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' The temporary DataSet supplies the namespace and the full DataSet schema, so
            ' registering this table type adds definitions for both tables, not PRODUCTOS alone.
            Dim ds As Dtproductos = New Dtproductos()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how the schema object model expresses an unbounded maximum.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 makes the diffgram element required, while the schema elements before it
            ' may be absent altogether.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' Fixed values pin the namespace attribute to the DataSet's namespace and
            ' tableTypeName to the table class name, so the schema states which typed table the
            ' content belongs to.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "PRODUCTOSDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same duplicate check as GetTypedDataSetSchema: schemas already in the target
            ' namespace are compared in serialized form with this one before anything is added.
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
                            
                            ' Stops at the first differing byte or at the end of s1. An
                            ' equal-length candidate counts as already present when the loop
                            ' reaches the end.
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
            ' No existing schema matched, so the DataSet schema is added to the set for this table
            ' type.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class BODEGASDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The five String columns, cached for typed access. InitClass creates them and InitVars
        ''' re-binds them by name, leaving Nothing for any missing name.
        ''' </summary>
        Private columnCODIGO As Global.System.Data.DataColumn
        
        Private columnDESCRIPCION As Global.System.Data.DataColumn
        
        Private columnUBICACION As Global.System.Data.DataColumn
        
        Private columnRESPONSABLE As Global.System.Data.DataColumn
        
        Private columnctacontable As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' The name BODEGAS is how the DataSet's InitVars and its XML and serialization paths
            ' find and wrap this table.
            Me.TableName = "BODEGAS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            ' Same table-level copy as the PRODUCTOS wrapper: the source must belong to a DataSet,
            ' only settings that differ from that DataSet's are copied, and columns arrive later
            ' through Merge.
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
            ' Columns and rows come from the serialized data without InitClass running, so
            ' InitVars binds the typed fields.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                ' Cached column shared with the row properties; it is the single primary-key
                ' column.
                Return Me.columnCODIGO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DESCRIPCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UBICACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUBICACION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RESPONSABLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRESPONSABLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ctacontableColumn() As Global.System.Data.DataColumn
            Get
                ' Nothing if the table's columns came from a source without a ctacontable column.
                Return Me.columnctacontable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Includes rows marked Deleted until their changes are accepted, as Rows.Count
                ' does.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As BODEGASRow
            Get
                ' The cast holds because NewRowFromBuilder creates a BODEGASRow for every row. The
                ' index must lie between 0 and Count - 1.
                Return CType(Me.Rows(index),BODEGASRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Four typed events mirror the base row events; the overrides below raise each one after
        ''' its base event.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event BODEGASRowChanging As BODEGASRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event BODEGASRowChanged As BODEGASRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event BODEGASRowDeleting As BODEGASRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event BODEGASRowDeleted As BODEGASRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddBODEGASRow(ByVal row As BODEGASRow)
            ' The row should come from NewBODEGASRow; a row already in a table makes Rows.Add
            ' throw.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddBODEGASRow(ByVal CODIGO As String, ByVal DESCRIPCION As String, ByVal UBICACION As String, ByVal RESPONSABLE As String, ByVal ctacontable As String) As BODEGASRow
            Dim rowBODEGASRow As BODEGASRow = CType(Me.NewRow,BODEGASRow)
            ' Positional, in InitClass order: CODIGO, DESCRIPCION, UBICACION, RESPONSABLE,
            ' ctacontable. All five are strings, so passing Nothing gives a column its default,
            ' DBNull. The four descriptive columns accept DBNull; CODIGO does not once constraints
            ' are enforced.
            Dim columnValuesArray() As Object = New Object() {CODIGO, DESCRIPCION, UBICACION, RESPONSABLE, ctacontable}
            rowBODEGASRow.ItemArray = columnValuesArray
            ' With EnforceConstraints False on the owning DataSet, a duplicate CODIGO is accepted
            ' here and only raises an error when constraints are turned on.
            Me.Rows.Add(rowBODEGASRow)
            Return rowBODEGASRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByCODIGO(ByVal CODIGO As String) As BODEGASRow
            ' Searches the single-column primary key from InitClass; returns Nothing when no row
            ' has that CODIGO.
            Return CType(Me.Rows.Find(New Object() {CODIGO}),BODEGASRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enables For Each over the table; items are typed as Object and need casting to
            ' BODEGASRow.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The clone receives this table's structure without rows, and InitVars points its
            ' fields at the cloned columns.
            Dim cln As BODEGASDataTable = CType(MyBase.Clone,BODEGASDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Gives base operations such as Clone a BODEGASDataTable instead of a plain table.
            Return New BODEGASDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Lookups must use the names InitClass creates, lowercase ctacontable included; a
            ' missing name yields Nothing.
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnUBICACION = MyBase.Columns("UBICACION")
            Me.columnRESPONSABLE = MyBase.Columns("RESPONSABLE")
            Me.columnctacontable = MyBase.Columns("ctacontable")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' Element mapping and no default value, as in PRODUCTOS, so each column of a new row
            ' starts as DBNull.
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnUBICACION = New Global.System.Data.DataColumn("UBICACION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUBICACION)
            Me.columnRESPONSABLE = New Global.System.Data.DataColumn("RESPONSABLE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRESPONSABLE)
            Me.columnctacontable = New Global.System.Data.DataColumn("ctacontable", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnctacontable)
            ' True makes this the primary key that FindByCODIGO searches. With constraints
            ' enforced, a second row with the same CODIGO is rejected.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCODIGO}, true))
            Me.columnCODIGO.AllowDBNull = false
            ' CODIGO is both required and unique, the same rules the primary key already imposes.
            Me.columnCODIGO.Unique = true
            ' CODIGO allows 20 characters, the same limit InitClass gives PRODUCTOS.CBODEGA; each
            ' descriptive column allows 50.
            Me.columnCODIGO.MaxLength = 20
            Me.columnDESCRIPCION.MaxLength = 50
            Me.columnUBICACION.MaxLength = 50
            Me.columnRESPONSABLE.MaxLength = 50
            Me.columnctacontable.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewBODEGASRow() As BODEGASRow
            ' Returns a detached row with every column DBNull; set CODIGO before adding it with
            ' AddBODEGASRow.
            Return CType(Me.NewRow,BODEGASRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base NewRow calls this method, which makes every row of this table a BODEGASRow.
            Return New BODEGASRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Reports the row class, matching what NewRowFromBuilder creates.
            Return GetType(BODEGASRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base RowChanged fires first, then the typed event, whose arguments are built
            ' only when a subscriber exists.
            MyBase.OnRowChanged(e)
            If (Not (Me.BODEGASRowChangedEvent) Is Nothing) Then
                RaiseEvent BODEGASRowChanged(Me, New BODEGASRowChangeEvent(CType(e.Row,BODEGASRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base RowChanging fires first, then the typed event with the proposed action.
            MyBase.OnRowChanging(e)
            If (Not (Me.BODEGASRowChangingEvent) Is Nothing) Then
                RaiseEvent BODEGASRowChanging(Me, New BODEGASRowChangeEvent(CType(e.Row,BODEGASRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised after the base RowDeleted; the row is marked Deleted, so its current values
            ' cannot be read.
            MyBase.OnRowDeleted(e)
            If (Not (Me.BODEGASRowDeletedEvent) Is Nothing) Then
                RaiseEvent BODEGASRowDeleted(Me, New BODEGASRowChangeEvent(CType(e.Row,BODEGASRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before the row is marked Deleted, so its values are still readable.
            MyBase.OnRowDeleting(e)
            If (Not (Me.BODEGASRowDeletingEvent) Is Nothing) Then
                RaiseEvent BODEGASRowDeleting(Me, New BODEGASRowChangeEvent(CType(e.Row,BODEGASRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveBODEGASRow(ByVal row As BODEGASRow)
            ' Detaches the row immediately, like Delete followed by AcceptChanges. Use Delete on
            ' the row to keep a pending deletion.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Built like the PRODUCTOS version, except that tableTypeName is fixed to
            ' BODEGASDataTable. The DataSet schema it registers covers both tables.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Dtproductos = New Dtproductos()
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
            attribute2.FixedValue = "BODEGASDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The same duplicate check against schemas already registered under the target
            ' namespace.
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
                            
                            ' Stops at the first unequal byte or at the end of s1; reaching the
                            ' end counts as a match.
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
            ' No match was found, so the DataSet schema joins the set.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class PRODUCTOSRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The typed owner table is cached at construction, so every property reaches its
        ''' DataColumn without a name lookup.
        ''' </summary>
        Private tablePRODUCTOS As PRODUCTOSDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The base constructor has already set Me.Table from the row builder. The cast holds
            ' because PRODUCTOSDataTable.NewRowFromBuilder is what creates these rows.
            Me.tablePRODUCTOS = CType(Me.Table,PRODUCTOSDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CODIGO() As String
            Get
                ' Unlike the nullable columns, the cast is not wrapped in a StrongTypingException,
                ' because the column is declared non-null. On a new row whose CODIGO is still
                ' DBNull, the cast throws InvalidCastException directly.
                Return CType(Me(Me.tablePRODUCTOS.CODIGOColumn),String)
            End Get
            Set
                ' Writing through the DataColumn object avoids a name lookup; the value must fit
                ' the 22-character limit.
                Me(Me.tablePRODUCTOS.CODIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CBODEGA() As String
            Get
                ' Same unwrapped cast as CODIGO; CBODEGA is the second key column and holds up to
                ' 20 characters.
                Return CType(Me(Me.tablePRODUCTOS.CBODEGAColumn),String)
            End Get
            Set
                Me(Me.tablePRODUCTOS.CBODEGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CATEGORIA() As String
            Get
                ' Nullable columns wrap the cast. A DBNull value makes CType throw
                ' InvalidCastException, which is rethrown as StrongTypingException with the
                ' original as its inner exception. Call IsCATEGORIANull first to avoid it.
                Try 
                    Return CType(Me(Me.tablePRODUCTOS.CATEGORIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CATEGORIA' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.CATEGORIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DESCRIPCION() As String
            Get
                Try 
                    ' Same DBNull wrapping; DESCRIPCION holds up to 80 characters.
                    Return CType(Me(Me.tablePRODUCTOS.DESCRIPCIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.DESCRIPCIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ETIQUETA() As String
            Get
                Try 
                    ' ETIQUETA holds up to 20 characters and follows the same DBNull rule.
                    Return CType(Me(Me.tablePRODUCTOS.ETIQUETAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ETIQUETA' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.ETIQUETAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property COSTO() As Double
            Get
                Try 
                    ' A DBNull COSTO throws instead of reading as 0, so IsCOSTONull is the only
                    ' way to tell a missing value from a stored 0.
                    Return CType(Me(Me.tablePRODUCTOS.COSTOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'COSTO' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.COSTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PRECIO() As Double
            Get
                Try 
                    ' PRECIO follows the same rule: test IsPRECIONull before reading.
                    Return CType(Me(Me.tablePRODUCTOS.PRECIOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRECIO' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.PRECIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PRECIOM() As Double
            Get
                Try 
                    ' PRECIOM is another nullable Double and throws StrongTypingException on
                    ' DBNull.
                    Return CType(Me(Me.tablePRODUCTOS.PRECIOMColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRECIOM' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.PRECIOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STOCK() As Double
            Get
                Try 
                    ' STOCK is a Double, so fractional values are stored as given; DBNull throws
                    ' StrongTypingException.
                    Return CType(Me(Me.tablePRODUCTOS.STOCKColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'STOCK' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.STOCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IVA() As Double
            Get
                Try 
                    ' IVA is a nullable Double; check IsIVANull before reading.
                    Return CType(Me(Me.tablePRODUCTOS.IVAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'IVA' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.IVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DESCUENTO() As Double
            Get
                Try 
                    Return CType(Me(Me.tablePRODUCTOS.DESCUENTOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCUENTO' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.DESCUENTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CONIVA() As Boolean
            Get
                Try 
                    ' A DBNull CONIVA throws rather than reading as False; IsCONIVANull is the
                    ' only way to tell an unset value apart.
                    Return CType(Me(Me.tablePRODUCTOS.CONIVAColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CONIVA' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.CONIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MINIMO() As Integer
            Get
                Try 
                    ' DBNull raises StrongTypingException rather than returning 0; stored values
                    ' are full 32-bit integers.
                    Return CType(Me(Me.tablePRODUCTOS.MINIMOColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MINIMO' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.MINIMOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MAXIMO() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablePRODUCTOS.MAXIMOColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MAXIMO' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.MAXIMOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NOTAS() As String
            Get
                Try 
                    ' NOTAS holds up to 200 characters; DBNull raises StrongTypingException.
                    Return CType(Me(Me.tablePRODUCTOS.NOTASColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NOTAS' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.NOTASColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FECHACREACION() As Date
            Get
                Try 
                    ' A new row holds DBNull here, so reading FECHACREACION before setting it
                    ' throws StrongTypingException.
                    Return CType(Me(Me.tablePRODUCTOS.FECHACREACIONColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FECHACREACION' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.FECHACREACIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STOCKINICIAL() As Double
            Get
                Try 
                    ' STOCKINICIAL is a separate Double column; nothing here keeps it in step with
                    ' STOCK.
                    Return CType(Me(Me.tablePRODUCTOS.STOCKINICIALColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'STOCKINICIAL' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.STOCKINICIALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ConOSinIVA() As String
            Get
                Try 
                    ' Holds at most one character. Reading DBNull throws, while an empty string
                    ' reads back normally.
                    Return CType(Me(Me.tablePRODUCTOS.ConOSinIVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ConOSinIVA' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.ConOSinIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CODIGOCUENTA() As String
            Get
                Try 
                    ' Holds up to 50 characters and follows the same DBNull rule.
                    Return CType(Me(Me.tablePRODUCTOS.CODIGOCUENTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGOCUENTA' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.CODIGOCUENTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property porcpvp() As Double
            Get
                Try 
                    ' A nullable Double like the other numeric columns.
                    Return CType(Me(Me.tablePRODUCTOS.porcpvpColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'porcpvp' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.porcpvpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property porcmay() As Double
            Get
                Try 
                    Return CType(Me(Me.tablePRODUCTOS.porcmayColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'porcmay' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.porcmayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property eti1() As String
            Get
                Try 
                    ' eti1 and eti2 each hold up to 10 characters.
                    Return CType(Me(Me.tablePRODUCTOS.eti1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'eti1' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.eti1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property eti2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePRODUCTOS.eti2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'eti2' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.eti2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property unid1() As Double
            Get
                Try 
                    ' unid1 and unid2 are nullable Doubles with the same StrongTypingException
                    ' rule.
                    Return CType(Me(Me.tablePRODUCTOS.unid1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'unid1' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.unid1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property unid2() As Double
            Get
                Try 
                    Return CType(Me(Me.tablePRODUCTOS.unid2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'unid2' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.unid2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property precio3() As Double
            Get
                Try 
                    ' precio3 and porc3 follow the same nullable Double pattern.
                    Return CType(Me(Me.tablePRODUCTOS.precio3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'precio3' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.precio3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property porc3() As Double
            Get
                Try 
                    Return CType(Me(Me.tablePRODUCTOS.porc3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'porc3' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.porc3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property foto() As String
            Get
                Try 
                    ' Holds up to 250 characters; test IsfotoNull before reading.
                    Return CType(Me(Me.tablePRODUCTOS.fotoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'foto' de la tabla 'PRODUCTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePRODUCTOS.fotoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCATEGORIANull() As Boolean
            ' Tests for DBNull only, so an empty string reports False. Only the nullable columns
            ' get such Is/Set pairs; the key columns CODIGO and CBODEGA have none.
            Return Me.IsNull(Me.tablePRODUCTOS.CATEGORIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCATEGORIANull()
            ' Convert.DBNull is the same value as DBNull.Value. After this call the CATEGORIA
            ' getter throws until a new value is written.
            Me(Me.tablePRODUCTOS.CATEGORIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDESCRIPCIONNull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.DESCRIPCIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDESCRIPCIONNull()
            Me(Me.tablePRODUCTOS.DESCRIPCIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsETIQUETANull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.ETIQUETAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetETIQUETANull()
            Me(Me.tablePRODUCTOS.ETIQUETAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCOSTONull() As Boolean
            ' True when COSTO holds DBNull; a stored 0 reports False.
            Return Me.IsNull(Me.tablePRODUCTOS.COSTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCOSTONull()
            ' Clears COSTO to DBNull, the only way to reach that state, because the typed setter
            ' takes a Double.
            Me(Me.tablePRODUCTOS.COSTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPRECIONull() As Boolean
            ' True when PRECIO holds DBNull.
            Return Me.IsNull(Me.tablePRODUCTOS.PRECIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPRECIONull()
            Me(Me.tablePRODUCTOS.PRECIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPRECIOMNull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.PRECIOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPRECIOMNull()
            Me(Me.tablePRODUCTOS.PRECIOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSTOCKNull() As Boolean
            ' True when STOCK holds DBNull; a stored 0 reports False.
            Return Me.IsNull(Me.tablePRODUCTOS.STOCKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSTOCKNull()
            Me(Me.tablePRODUCTOS.STOCKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIVANull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.IVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIVANull()
            Me(Me.tablePRODUCTOS.IVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDESCUENTONull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.DESCUENTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDESCUENTONull()
            Me(Me.tablePRODUCTOS.DESCUENTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCONIVANull() As Boolean
            ' True for DBNull, which CONIVA can hold as a third state besides True and False.
            Return Me.IsNull(Me.tablePRODUCTOS.CONIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCONIVANull()
            Me(Me.tablePRODUCTOS.CONIVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMINIMONull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.MINIMOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMINIMONull()
            Me(Me.tablePRODUCTOS.MINIMOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMAXIMONull() As Boolean
            ' True when MAXIMO holds DBNull.
            Return Me.IsNull(Me.tablePRODUCTOS.MAXIMOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMAXIMONull()
            Me(Me.tablePRODUCTOS.MAXIMOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNOTASNull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.NOTASColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNOTASNull()
            Me(Me.tablePRODUCTOS.NOTASColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFECHACREACIONNull() As Boolean
            ' A new row reports True here until FECHACREACION is assigned.
            Return Me.IsNull(Me.tablePRODUCTOS.FECHACREACIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFECHACREACIONNull()
            Me(Me.tablePRODUCTOS.FECHACREACIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSTOCKINICIALNull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.STOCKINICIALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSTOCKINICIALNull()
            Me(Me.tablePRODUCTOS.STOCKINICIALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsConOSinIVANull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.ConOSinIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetConOSinIVANull()
            ' Writes DBNull into ConOSinIVA; the getter then throws until a value is set.
            Me(Me.tablePRODUCTOS.ConOSinIVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCODIGOCUENTANull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.CODIGOCUENTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCODIGOCUENTANull()
            Me(Me.tablePRODUCTOS.CODIGOCUENTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsporcpvpNull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.porcpvpColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetporcpvpNull()
            Me(Me.tablePRODUCTOS.porcpvpColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsporcmayNull() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.porcmayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetporcmayNull()
            Me(Me.tablePRODUCTOS.porcmayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Iseti1Null() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.eti1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Seteti1Null()
            Me(Me.tablePRODUCTOS.eti1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Iseti2Null() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.eti2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Seteti2Null()
            Me(Me.tablePRODUCTOS.eti2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isunid1Null() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.unid1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setunid1Null()
            Me(Me.tablePRODUCTOS.unid1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isunid2Null() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.unid2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setunid2Null()
            Me(Me.tablePRODUCTOS.unid2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isprecio3Null() As Boolean
            Return Me.IsNull(Me.tablePRODUCTOS.precio3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setprecio3Null()
            Me(Me.tablePRODUCTOS.precio3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isporc3Null() As Boolean
            ' True when porc3 holds DBNull.
            Return Me.IsNull(Me.tablePRODUCTOS.porc3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setporc3Null()
            Me(Me.tablePRODUCTOS.porc3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfotoNull() As Boolean
            ' True when foto holds DBNull; an empty string reports False.
            Return Me.IsNull(Me.tablePRODUCTOS.fotoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfotoNull()
            ' Like every Set...Null method, it writes DBNull through the cached column, which
            ' raises the table's change events when the row is attached.
            Me(Me.tablePRODUCTOS.fotoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class BODEGASRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The typed owner table is cached at construction, giving column access without lookups.
        ''' </summary>
        Private tableBODEGAS As BODEGASDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because BODEGASDataTable.NewRowFromBuilder creates these rows.
            Me.tableBODEGAS = CType(Me.Table,BODEGASDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CODIGO() As String
            Get
                ' The cast is not wrapped because CODIGO is declared non-null, but a new row that
                ' has not had CODIGO set throws InvalidCastException here.
                Return CType(Me(Me.tableBODEGAS.CODIGOColumn),String)
            End Get
            Set
                Me(Me.tableBODEGAS.CODIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DESCRIPCION() As String
            Get
                Try 
                    ' DBNull is wrapped into StrongTypingException; test IsDESCRIPCIONNull first.
                    Return CType(Me(Me.tableBODEGAS.DESCRIPCIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'BODEGAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBODEGAS.DESCRIPCIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property UBICACION() As String
            Get
                Try 
                    Return CType(Me(Me.tableBODEGAS.UBICACIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'UBICACION' de la tabla 'BODEGAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBODEGAS.UBICACIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RESPONSABLE() As String
            Get
                Try 
                    Return CType(Me(Me.tableBODEGAS.RESPONSABLEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RESPONSABLE' de la tabla 'BODEGAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBODEGAS.RESPONSABLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ctacontable() As String
            Get
                Try 
                    Return CType(Me(Me.tableBODEGAS.ctacontableColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ctacontable' de la tabla 'BODEGAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBODEGAS.ctacontableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDESCRIPCIONNull() As Boolean
            ' Tests for DBNull only; an empty string reports False.
            Return Me.IsNull(Me.tableBODEGAS.DESCRIPCIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDESCRIPCIONNull()
            ' Writes DBNull, after which the getter throws until a new value is set.
            Me(Me.tableBODEGAS.DESCRIPCIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsUBICACIONNull() As Boolean
            Return Me.IsNull(Me.tableBODEGAS.UBICACIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetUBICACIONNull()
            Me(Me.tableBODEGAS.UBICACIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRESPONSABLENull() As Boolean
            Return Me.IsNull(Me.tableBODEGAS.RESPONSABLEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRESPONSABLENull()
            Me(Me.tableBODEGAS.RESPONSABLEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsctacontableNull() As Boolean
            ' True when ctacontable holds DBNull.
            Return Me.IsNull(Me.tableBODEGAS.ctacontableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetctacontableNull()
            ' Clears ctacontable to DBNull.
            Me(Me.tableBODEGAS.ctacontableColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class PRODUCTOSRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row and action are captured once in the constructor and exposed read-only, so every
        ''' handler of one notification sees the same typed row and the DataRowAction behind it.
        ''' </summary>
        Private eventRow As PRODUCTOSRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As PRODUCTOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' The tables in this DataSet pass e.Row from the base event arguments, cast to
            ' PRODUCTOSRow; no Nothing check is made.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As PRODUCTOSRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Tells handlers what happened to the row, for example Add, Change or Delete.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class BODEGASRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The same read-only pair of typed row and action, for BODEGAS events.
        ''' </summary>
        Private eventRow As BODEGASRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As BODEGASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Stored as given, without a Nothing check.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As BODEGASRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
