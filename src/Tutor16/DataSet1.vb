'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DataSet1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.ComponentModel.ToolboxItem(true)>  _
Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed reference to the Composer table. InitClass sets it for a new instance, and InitVars
    ''' rebinds it after deserialization, cloning, XML reads or a schema removal. It is Nothing when
    ''' the schema that was read has no table by that name.
    ''' </summary>
    Private tableComposer As ComposerDataTable
    
    ''' <summary>
    ''' Follows the same rule as the Composer field: it mirrors whatever table named "Opus" is in
    ''' the base Tables collection and is refreshed only through InitVars.
    ''' </summary>
    Private tableOpus As OpusDataTable
    
    ''' <summary>
    ''' Cached relation from Composer.Last (parent) to Opus.Last (child). InitVars looks it up by
    ''' the name "ComposerOpus", so renaming the relation leaves this field Nothing.
    ''' </summary>
    Private relationComposerOpus As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode. Starting at IncludeSchema means
    ''' serialized output carries the schema, and the deserializing constructor and
    ''' ReadXmlSerializable then take their rebuild-from-schema branch.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds the schema inside BeginInit/EndInit, so the tables, the constraint and the relation
    ''' are added as one initialization batch. The change handlers are attached only after InitClass
    ''' has added everything. SchemaChanged acts only on removals, so removing a table or the
    ''' relation later re-runs InitVars and keeps the cached typed fields from pointing at objects
    ''' that are no longer in this DataSet.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Deserializing constructor. Passing False tells the base not to build the schema itself, so
    ''' this code picks one of two paths. In binary form the base has already restored typed tables,
    ''' whose own serialization constructors bind their columns, so InitVars(False) only rebinds the
    ''' table and relation fields. In XML form the schema string is applied first and the rows are
    ''' loaded afterwards by GetSerializationData, because rows cannot be loaded before their
    ''' columns exist.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as a string under the key "XmlSchema". GetValue fails if that entry
        ' is absent.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With an included schema, the layout is first loaded into a plain DataSet. Each table
        ' found there is wrapped in an empty typed table; the copy constructor copies table
        ' settings but no columns. Merge then brings in the columns, constraints and relations,
        ' and InitVars binds the typed fields to the merged result.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' A table absent from the schema is skipped, and InitVars then leaves its field
            ' Nothing.
            If (Not (ds.Tables("Composer")) Is Nothing) Then
                MyBase.Tables.Add(New ComposerDataTable(ds.Tables("Composer")))
            End If
            If (Not (ds.Tables("Opus")) Is Nothing) Then
                MyBase.Tables.Add(New OpusDataTable(ds.Tables("Opus")))
            End If
            ' DataSet-level settings are copied before the merge, so they already govern the
            ' merged content, including whether constraints are enforced.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Here ds holds only schema, so the merge contributes structure.
            ' MissingSchemaAction.Add lets the columns, constraints and relations be created on
            ' the column-less typed tables.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an included schema, the schema string is read straight into this instance
            ' instead of being merged.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized rows into the tables built above, so it must stay after both schema
        ' branches.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, after the schema is in place, just as in the parameterless
        ' constructor.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the cached field, so it reflects the last InitClass or InitVars run, not a fresh
    ''' lookup in Tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Composer() As ComposerDataTable
        Get
            Return Me.tableComposer
        End Get
    End Property
    
    ''' <summary>
    ''' Returns the cached Opus field under the same rule as Composer.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Opus() As OpusDataTable
        Get
            Return Me.tableOpus
        End Get
    End Property
    
    ''' <summary>
    ''' Overridden so the chosen mode is kept in the local field. Serialization reads it to decide
    ''' whether the schema is written along with the data.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base property only to hide it from designer serialization. It returns the same
    ''' collection, so tables added or removed through it still raise the CollectionChanged handler
    ''' wired in the constructors.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Same underlying collection as the base, hidden from designer serialization. Removing
    ''' "ComposerOpus" through it triggers SchemaChanged, which leaves relationComposerOpus Nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Passes straight through to the base. The default of true matches what InitClass sets. While
    ''' it is true, adding an Opus row whose Last matches no Composer.Last throws.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set
            MyBase.EnforceConstraints = value
        End Set
    End Property
    
    ''' <summary>
    ''' The base class calls this when it needs the typed schema built by the derived type. It runs
    ''' the same InitClass as the parameterless constructor, inside an init batch.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base Clone produces a DataSet1 with the schema and no rows. InitVars then binds the
    ''' clone's typed table, column and relation fields to the objects in the clone's own
    ''' collections.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSet1 = CType(MyBase.Clone,DataSet1)
        cln.InitVars
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False for Tables and Relations keeps the designer from writing code for them,
    ''' since InitClass recreates both whenever an instance is built.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' XML read path. With an included schema, Reset clears current content, the whole document
    ''' (schema and data) is read into a plain DataSet, and the same wrap-and-merge steps as the
    ''' deserializing constructor move tables, settings and rows into typed tables. Otherwise the
    ''' XML is read into the existing typed tables and the fields are refreshed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Composer")) Is Nothing) Then
                MyBase.Tables.Add(New ComposerDataTable(ds.Tables("Composer")))
            End If
            If (Not (ds.Tables("Opus")) Is Nothing) Then
                MyBase.Tables.Add(New OpusDataTable(ds.Tables("Opus")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Here ds holds rows as well as schema, so this merge also carries the data. False
            ' lets incoming values replace current ones; after Reset there are no current values
            ' to keep.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Produces this instance's schema as an XmlSchema object by writing it to memory and reading
    ''' it back. Nothing for the writer selects its default encoding, and Nothing for the reader
    ''' means no validation callback.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream. Without this the reader would start at the end and find no schema.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Convenience form that also rebinds each table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub
    
    ''' <summary>
    ''' Rebinds the cached fields by name from the current collections. CType throws
    ''' InvalidCastException if a table named "Composer" or "Opus" exists but is a plain DataTable,
    ''' which is why the read paths wrap tables in typed ones first. A missing table gives Nothing
    ''' and skips its column binding. False skips column binding where tables have already bound
    ''' their own columns, as after binary deserialization.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableComposer = CType(MyBase.Tables("Composer"),ComposerDataTable)
        If (initTable = True) Then
            If (Not (Me.tableComposer) Is Nothing) Then
                Me.tableComposer.InitVars
            End If
        End If
        Me.tableOpus = CType(MyBase.Tables("Opus"),OpusDataTable)
        If (initTable = True) Then
            If (Not (Me.tableOpus) Is Nothing) Then
                Me.tableOpus.InitVars
            End If
        End If
        ' Yields Nothing if no relation has this name.
        Me.relationComposerOpus = Me.Relations("ComposerOpus")
    End Sub
    
    ''' <summary>
    ''' Builds the fixed schema for a new instance. Both tables must be in Tables before the
    ''' constraint and the relation are made, because these link columns of two tables that must
    ''' share this DataSet.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DataSet1"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/DataSet1.xsd"
        Me.EnforceConstraints = true
        Me.tableComposer = New ComposerDataTable()
        MyBase.Tables.Add(Me.tableComposer)
        Me.tableOpus = New OpusDataTable()
        MyBase.Tables.Add(Me.tableOpus)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        ' Foreign key from Composer.Last, which ComposerDataTable.InitClass makes unique, to
        ' Opus.Last. The child table owns it, so it goes into Opus's constraints.
        fkc = New Global.System.Data.ForeignKeyConstraint("ComposerOpus", New Global.System.Data.DataColumn() {Me.tableComposer.LastColumn}, New Global.System.Data.DataColumn() {Me.tableOpus.LastColumn})
        Me.tableOpus.Constraints.Add(fkc)
        ' Cascade delete means deleting a Composer row with Last "B" also deletes every Opus row
        ' whose Last is "B". Cascade update means changing that Last to "C" rewrites those
        ' children to "C". AcceptRejectRule None stops AcceptChanges or RejectChanges on a parent
        ' from being repeated on its children.
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        ' The trailing false tells the relation not to create constraints, because the foreign key
        ' above already exists under the same name. The relation supplies the navigation used by
        ' GetOpusRows and OpusRow.ComposerRow.
        Me.relationComposerOpus = New Global.System.Data.DataRelation("ComposerOpus", New Global.System.Data.DataColumn() {Me.tableComposer.LastColumn}, New Global.System.Data.DataColumn() {Me.tableOpus.LastColumn}, false)
        Me.Relations.Add(Me.relationComposerOpus)
    End Sub
    
    ''' <summary>
    ''' Both return False so the designer writes no code for the typed table properties, which
    ''' InitClass rebuilds.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeComposer() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeOpus() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Shared by the table and relation collections. Only removals matter here: the read paths call
    ''' InitVars explicitly after adding, while a removal would otherwise leave a typed field
    ''' pointing at a removed table or relation.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider named in the class's XmlSchemaProvider attribute. It builds a throwaway
    ''' DataSet1 only to add its full schema to the set. It then returns a type whose content is one
    ''' wildcard in this DataSet's namespace, so serialized instances are described by the schema
    ''' just added.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DataSet1 = New DataSet1()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' Typed delegate for the four Composer row events. The argument carries the row already cast
    ''' to ComposerRow.
    ''' </summary>
    Public Delegate Sub ComposerRowChangeEventHandler(ByVal sender As Object, ByVal e As ComposerRowChangeEvent)
    
    Public Delegate Sub OpusRowChangeEventHandler(ByVal sender As Object, ByVal e As OpusRowChangeEvent)
    
    ''' <summary>
    ''' Column order is First, Last, Country, which fixes ItemArray positions: Last is index 1.
    ''' </summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class ComposerDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields are set by InitClass for a new table, or by InitVars when the columns came
        ''' from elsewhere (clone, deserialization, merge). The copy constructor leaves them Nothing
        ''' until InitVars runs.
        ''' </summary>
        Private columnFirst As Global.System.Data.DataColumn
        
        Private columnLast As Global.System.Data.DataColumn
        
        Private columnCountry As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The name is set before InitClass, so the table is "Composer" when DataSet1 adds it and
        ''' later finds it by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Composer"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Wraps a schema-only table during the read paths. It copies name, prefix and minimum
        ''' capacity. Case sensitivity, locale and namespace are copied only when they differ from
        ''' the source table's DataSet, so unchanged ones keep following the DataSet this table
        ''' joins. No columns are added; the later Merge supplies them. The source table must belong
        ''' to a DataSet, since that DataSet's settings are read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        ''' <summary>
        ''' Binary deserializing constructor. The base restores the columns, and InitVars binds the
        ''' fields to them by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FirstColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFirst
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountry
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every row in the Rows collection, which includes rows marked Deleted until their
        ''' changes are accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row of this table a ComposerRow. An
        ''' index outside 0 to Count-1 throws from the Rows collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ComposerRow
            Get
                Return CType(Me.Rows(index),ComposerRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The overrides below raise this after the matching base event, so untyped RowChanged
        ''' handlers run before typed ones.
        ''' </summary>
        Public Event ComposerRowChanged As ComposerRowChangeEventHandler
        
        Public Event ComposerRowChanging As ComposerRowChangeEventHandler
        
        Public Event ComposerRowDeleted As ComposerRowChangeEventHandler
        
        Public Event ComposerRowDeleting As ComposerRowChangeEventHandler
        
        ''' <summary>
        ''' The row must come from this table's NewComposerRow and not be attached yet. Add checks
        ''' the unique, non-null Last.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddComposerRow(ByVal row As ComposerRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and adds a row in one call. Values go in column order, so Last lands at index 1
        ''' where the unique constraint checks it. With a row whose Last is "B" already present,
        ''' adding another with "B" throws ConstraintException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddComposerRow(ByVal First As String, ByVal Last As String, ByVal Country As String) As ComposerRow
            Dim rowComposerRow As ComposerRow = CType(Me.NewRow,ComposerRow)
            rowComposerRow.ItemArray = New Object() {First, Last, Country}
            Me.Rows.Add(rowComposerRow)
            Return rowComposerRow
        End Function
        
        ''' <summary>
        ''' Enumerates Rows, so items come out as DataRow and need a cast to ComposerRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone creates the copy through CreateInstance, so it is a ComposerDataTable.
        ''' InitVars then binds the copy's column fields to its own columns by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ComposerDataTable = CType(MyBase.Clone,ComposerDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Factory used by base copy operations. Returning the typed class keeps copies typed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ComposerDataTable()
        End Function
        
        ''' <summary>
        ''' A column missing from the table leaves its field Nothing, and any typed row property
        ''' that uses that field then fails.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFirst = MyBase.Columns("First")
            Me.columnLast = MyBase.Columns("Last")
            Me.columnCountry = MyBase.Columns("Country")
        End Sub
        
        ''' <summary>
        ''' Builds string columns mapped as XML elements, then makes Last a key: unique under the
        ''' constraint "DataSet1Key1" (not a primary key) and never null. The foreign key in
        ''' DataSet1.InitClass relies on this uniqueness.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFirst = New Global.System.Data.DataColumn("First", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirst)
            Me.columnLast = New Global.System.Data.DataColumn("Last", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLast)
            Me.columnCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("DataSet1Key1", New Global.System.Data.DataColumn() {Me.columnLast}, false))
            Me.columnLast.AllowDBNull = false
            Me.columnLast.Unique = true
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row. It is not in the table until AddComposerRow or Rows.Add is
        ''' called.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewComposerRow() As ComposerRow
            Return CType(Me.NewRow,ComposerRow)
        End Function
        
        ''' <summary>
        ''' Hook that the base NewRow calls. Returning ComposerRow here is what makes every row of
        ''' this table castable to the typed class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ComposerRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base which type to use when it creates row arrays, so arrays from this table,
        ''' such as those from Select, can be cast to ComposerRow().
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ComposerRow)
        End Function
        
        ''' <summary>
        ''' Each of the four overrides calls the base first, which raises the untyped event, then
        ''' raises its typed counterpart with the same row and action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ComposerRowChanged(Me, New ComposerRowChangeEvent(CType(e.Row,ComposerRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ComposerRowChanging(Me, New ComposerRowChangeEvent(CType(e.Row,ComposerRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ComposerRowDeleted(Me, New ComposerRowChangeEvent(CType(e.Row,ComposerRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ComposerRowDeleting(Me, New ComposerRowChangeEvent(CType(e.Row,ComposerRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Takes the row out of the collection instead of marking it Deleted as Delete would.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveComposerRow(ByVal row As ComposerRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for the table on its own. The returned type allows any number of schema
        ''' elements (0 to Decimal.MaxValue, the unbounded marker), followed by at least one
        ''' diffgram element, both processed laxly. It carries two fixed attributes: the DataSet
        ''' namespace and the table class name, which identify the table type when read back.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSet1 = New DataSet1()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The wildcard for inline schema content.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The wildcard for diffgram content, which holds the rows.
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
            attribute2.FixedValue = "ComposerDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class OpusDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Fields for Last (index 0, the foreign key side toward Composer.Last) and Opus (index 1).
        ''' They are bound by InitClass or InitVars, as in the Composer table.
        ''' </summary>
        Private columnLast As Global.System.Data.DataColumn
        
        Private columnOpus As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Sets the name "Opus" before InitClass, because DataSet1.InitVars finds the table by that
        ''' name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Opus"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Follows the same wrapping rules as the Composer copy constructor: settings are copied
        ''' conditionally and no columns are made, since the later Merge adds them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        ''' <summary>
        ''' Binary deserializing constructor that binds the column fields to the restored columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpus
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted but not yet accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The cast relies on NewRowFromBuilder producing an OpusRow for every row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As OpusRow
            Get
                Return CType(Me.Rows(index),OpusRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The overrides below raise this after the base event has fired.
        ''' </summary>
        Public Event OpusRowChanged As OpusRowChangeEventHandler
        
        Public Event OpusRowChanging As OpusRowChangeEventHandler
        
        Public Event OpusRowDeleted As OpusRowChangeEventHandler
        
        Public Event OpusRowDeleting As OpusRowChangeEventHandler
        
        ''' <summary>
        ''' The row must come detached from NewOpusRow. While constraints are enforced, its Last
        ''' must be DBNull or match an existing Composer.Last.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddOpusRow(ByVal row As OpusRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Links the new row to its parent by copying the parent's item at index 1, which is Last
        ''' by Composer's column order, into Opus.Last. For a parent with Last "B" and an Opus of
        ''' "X", the row becomes {"B", "X"}. The parent must not be Nothing, since its indexer is
        ''' read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddOpusRow(ByVal parentComposerRowByComposerOpus As ComposerRow, ByVal Opus As String) As OpusRow
            Dim rowOpusRow As OpusRow = CType(Me.NewRow,OpusRow)
            rowOpusRow.ItemArray = New Object() {parentComposerRowByComposerOpus(1), Opus}
            Me.Rows.Add(rowOpusRow)
            Return rowOpusRow
        End Function
        
        ''' <summary>
        ''' Enumerates Rows, so items need a cast to OpusRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Copies through CreateInstance, then binds the copy's column fields by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As OpusDataTable = CType(MyBase.Clone,OpusDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Factory used by base copy operations so that copies stay OpusDataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New OpusDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds by name; a missing column leaves its field Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnLast = MyBase.Columns("Last")
            Me.columnOpus = MyBase.Columns("Opus")
        End Sub
        
        ''' <summary>
        ''' Builds Last, then Opus, as string element columns with no constraints of their own. Both
        ''' accept DBNull; the link on Last comes from DataSet1.InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnLast = New Global.System.Data.DataColumn("Last", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLast)
            Me.columnOpus = New Global.System.Data.DataColumn("Opus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpus)
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row that is not in the table until it is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewOpusRow() As OpusRow
            Return CType(Me.NewRow,OpusRow)
        End Function
        
        ''' <summary>
        ''' Base NewRow calls this, so every row of this table is an OpusRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New OpusRow(builder)
        End Function
        
        ''' <summary>
        ''' Lets row arrays from this table be created as OpusRow(), which GetOpusRows depends on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(OpusRow)
        End Function
        
        ''' <summary>
        ''' Each override calls the base first, then raises the typed event with the same row and
        ''' action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent OpusRowChanged(Me, New OpusRowChangeEvent(CType(e.Row,OpusRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent OpusRowChanging(Me, New OpusRowChangeEvent(CType(e.Row,OpusRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent OpusRowDeleted(Me, New OpusRowChangeEvent(CType(e.Row,OpusRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent OpusRowDeleting(Me, New OpusRowChangeEvent(CType(e.Row,OpusRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Takes the row out of the collection rather than marking it Deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveOpusRow(ByVal row As OpusRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Same schema shape as the Composer table's provider; only the fixed table type name
        ''' differs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSet1 = New DataSet1()
            xs.Add(ds.GetSchemaSerializable)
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
            attribute2.FixedValue = "OpusDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    ''' <summary>
    ''' Every property reads through the cached table's column fields, so those must be bound before
    ''' a row is used.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class ComposerRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning table, cast once at construction. Rows come only from
        ''' ComposerDataTable.NewRowFromBuilder, so the cast holds.
        ''' </summary>
        Private tableComposer As ComposerDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableComposer = CType(Me.Table,ComposerDataTable)
        End Sub
        
        ''' <summary>
        ''' Reading DBNull makes the cast to String fail, and that failure is rethrown as
        ''' StrongTypingException naming the column. Check IsFirstNull first when the value may be
        ''' missing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property First() As String
            Get
                Try 
                    Return CType(Me(Me.tableComposer.FirstColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'First' in table 'Composer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableComposer.FirstColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' There is no DBNull guard here because a stored row cannot hold null in Last. On a new
        ''' row read before Last is set, the cast throws a plain InvalidCastException. On a row
        ''' already in the table, setting a Last that another row uses fails the unique constraint.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Last() As String
            Get
                Return CType(Me(Me.tableComposer.LastColumn),String)
            End Get
            Set
                Me(Me.tableComposer.LastColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Follows the same DBNull rule as First, for Country.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Country() As String
            Get
                Try 
                    Return CType(Me(Me.tableComposer.CountryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Country' in table 'Composer' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableComposer.CountryColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Test this before reading First, since that getter throws on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFirstNull() As Boolean
            Return Me.IsNull(Me.tableComposer.FirstColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull, which the First getter then reports as StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFirstNull()
            Me(Me.tableComposer.FirstColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Test this before reading Country, since that getter throws on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCountryNull() As Boolean
            Return Me.IsNull(Me.tableComposer.CountryColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull, after which reading Country throws StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCountryNull()
            Me(Me.tableComposer.CountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Returns the Opus rows whose Last equals this row's Last, found through the named
        ''' relation, or an empty array when there are none. The cast to OpusRow() works because the
        ''' child table's GetRowType makes the returned array typed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetOpusRows() As OpusRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("ComposerOpus")),OpusRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class OpusRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning table, cast once at construction from the row builder's table.
        ''' </summary>
        Private tableOpus As OpusDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableOpus = CType(Me.Table,OpusDataTable)
        End Sub
        
        ''' <summary>
        ''' Unlike Composer.Last, this column accepts DBNull, so the getter turns the failed cast
        ''' into StrongTypingException. While constraints are enforced, setting a value that matches
        ''' no Composer.Last throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Last() As String
            Get
                Try 
                    Return CType(Me(Me.tableOpus.LastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Last' in table 'Opus' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOpus.LastColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Applies the same DBNull handling to the Opus column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opus() As String
            Get
                Try 
                    Return CType(Me(Me.tableOpus.OpusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opus' in table 'Opus' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOpus.OpusColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Getter: returns the Composer row whose Last equals this row's Last, or Nothing when Last
        ''' is DBNull or unmatched. Setter: copies the parent's Last into this row, so assigning a
        ''' parent with Last "B" sets this Last to "B". A later cascade that changes the parent's
        ''' Last rewrites this row too.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ComposerRow() As ComposerRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ComposerOpus")),ComposerRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("ComposerOpus"))
            End Set
        End Property
        
        ''' <summary>
        ''' Test this before reading Last, since that getter throws on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLastNull() As Boolean
            Return Me.IsNull(Me.tableOpus.LastColumn)
        End Function
        
        ''' <summary>
        ''' Storing DBNull unlinks the row from any Composer parent, which the foreign key permits.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLastNull()
            Me(Me.tableOpus.LastColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Test this before reading Opus, since that getter throws on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpusNull() As Boolean
            Return Me.IsNull(Me.tableOpus.OpusColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull, after which reading Opus throws StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpusNull()
            Me(Me.tableOpus.OpusColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class ComposerRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row the event concerns, as passed by the raising table.
        ''' </summary>
        Private eventRow As ComposerRow
        
        ''' <summary>
        ''' The change that happened, copied from the base event's action.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' The table overrides build this from the base event arguments; both values are stored as
        ''' given.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ComposerRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ComposerRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class OpusRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row the event concerns, as passed by OpusDataTable.
        ''' </summary>
        Private eventRow As OpusRow
        
        ''' <summary>
        ''' The change that happened, copied from the base event's action.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' The Opus table overrides build this from the base event arguments; values are stored as
        ''' given.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As OpusRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As OpusRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
