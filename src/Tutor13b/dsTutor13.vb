' Holds call-list and customer data in memory as a DataSet with two fixed tables: CallList
' (Customer, Phone, CallDate) and Customers (seven columns, keyed by a unique, non-null UserCode).
' Each table class caches its DataColumn objects in fields. Each row class reads and writes its
' cells through those fields with typed casts. The dataset caches its two tables the same way.
' InitVars rebinds these caches by name whenever the tables are rebuilt from a clone, a serialized
' stream, an XML read, or the removal of a table. Row change events on each table are re-raised
' with row-typed arguments after the base handlers run.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.ComponentModel.ToolboxItem(true),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.Xml.Serialization.XmlRootAttribute("dsTutor13"),  _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsTutor13
    Inherits System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the CallList table. It is set by InitClass or InitVars, and it becomes
    ''' Nothing if no table with that name is present after a rebind.
    ''' </summary>
    Private tableCallList As CallListDataTable
    
    Private tableCustomers As CustomersDataTable
    
    ''' <summary>
    ''' Backing value for the overridden SchemaSerializationMode; it starts as IncludeSchema, so the
    ''' schema travels with serialized data unless a caller changes it.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds the fixed schema through InitClass inside BeginInit/EndInit. It then attaches
    ''' SchemaChanged to both collections, so that removing a table later nulls or rebinds the
    ''' cached table fields.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Deserialization path. The False passed to the base constructor tells it not to build the
    ''' schema itself, so this constructor must create or read the tables before any data is loaded.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' For binary payloads the base has already restored the tables as their typed classes.
        ' Only the table fields need rebinding here, and InitVars(False) skips the column rebind
        ' because each table's own serialization constructor already did it.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as an XML string under this key and is needed in both branches below.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With the schema included, it is first read into a plain DataSet. Each expected table
        ' found there is then wrapped in its typed class, and the dataset-level settings are
        ' copied over. Merge with MissingSchemaAction.Add fills in the columns and constraints,
        ' and the final InitVars binds every cached field; a table absent from the schema leaves
        ' its field Nothing.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("CallList")) Is Nothing) Then
                MyBase.Tables.Add(New CallListDataTable(ds.Tables("CallList")))
            End If
            If (Not (ds.Tables("Customers")) Is Nothing) Then
                MyBase.Tables.Add(New CustomersDataTable(ds.Tables("Customers")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Otherwise the schema string is read straight into this instance.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Data is loaded only after the schema exists, because rows need the columns and
        ' constraints to be in place first.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, so the table adds performed above do not reach
        ' SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CallList() As CallListDataTable
        Get
            Return Me.tableCallList
        End Get
    End Property
    
    <System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Customers() As CustomersDataTable
        Get
            Return Me.tableCustomers
        End Get
    End Property
    
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadowed only to hide the collection from designer serialization; it returns the same base
    ''' collection.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Shadowed to declare a default of True, matching what InitClass sets, so the designer writes
    ''' the value only when it differs.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set
            MyBase.EnforceConstraints = value
        End Set
    End Property
    
    ''' <summary>
    ''' Rebuilds the fixed two-table schema by the same InitClass route as the default constructor,
    ''' bracketed by BeginInit/EndInit.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base clone copies the schema into a new instance of this class. InitVars then points the
    ''' copy's table and column fields at the copy's own tables rather than leaving them unset.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dsTutor13 = CType(MyBase.Clone,dsTutor13)
        cln.InitVars
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False keeps the Tables collection out of designer output; the tables come from
    ''' InitClass instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' XML read path used by IXmlSerializable. With an inline schema, Reset clears the current
    ''' tables. The whole document, schema and rows, is read into a scratch DataSet. The expected
    ''' tables are wrapped in their typed classes, and Merge copies both columns and rows in.
    ''' Without an inline schema, the reader is applied directly to this instance and the fields are
    ''' rebound.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("CallList")) Is Nothing) Then
                MyBase.Tables.Add(New CallListDataTable(ds.Tables("CallList")))
            End If
            If (Not (ds.Tables("Customers")) Is Nothing) Then
                MyBase.Tables.Add(New CustomersDataTable(ds.Tables("Customers")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Writes this dataset's schema to a memory stream and parses it back into an XmlSchema object.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' The writer leaves the stream positioned at its end; rewinding to 0 is required, or the
        ' reader would find no content.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Full rebind: the table fields and every column field inside each table.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks up each table by its fixed name. CType of a missing table yields Nothing, and the
    ''' column rebind is then skipped for it. A table under that name that is not of the typed class
    ''' would make the cast throw.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableCallList = CType(MyBase.Tables("CallList"),CallListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCallList) Is Nothing) Then
                Me.tableCallList.InitVars
            End If
        End If
        Me.tableCustomers = CType(MyBase.Tables("Customers"),CustomersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCustomers) Is Nothing) Then
                Me.tableCustomers.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the dataset identity and creates both tables. No relations are defined here, so the
    ''' Relations collection stays empty unless callers add some.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dsTutor13"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/dsTutor13.xsd"
        Me.EnforceConstraints = true
        Me.tableCallList = New CallListDataTable
        MyBase.Tables.Add(Me.tableCallList)
        Me.tableCustomers = New CustomersDataTable
        MyBase.Tables.Add(Me.tableCustomers)
    End Sub
    
    ''' <summary>
    ''' Picked up by the ShouldSerialize naming convention; returning False keeps the CallList
    ''' property's contents out of designer output.
    ''' </summary>
    Private Function ShouldSerializeCallList() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeCustomers() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Only removals trigger a rebind. For example, after Tables.Remove("CallList"), InitVars sets
    ''' tableCallList to Nothing, so the CallList property stops returning the detached table.
    ''' Additions are not handled here.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Named by XmlSchemaProviderAttribute on the class. It adds the full dataset schema to the
    ''' caller's schema set, built from a temporary instance, and returns a complex type whose only
    ''' content is one wildcard element in the dataset's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsTutor13 = New dsTutor13
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' Signature of the four typed CallList row events; the argument carries the row already cast
    ''' to CallListRow.
    ''' </summary>
    Public Delegate Sub CallListRowChangeEventHandler(ByVal sender As Object, ByVal e As CallListRowChangeEvent)
    
    Public Delegate Sub CustomersRowChangeEventHandler(ByVal sender As Object, ByVal e As CustomersRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class CallListDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached column; the row properties index cells through it, so it must not stay Nothing
        ''' after a rebind.
        ''' </summary>
        Private columnCustomer As System.Data.DataColumn
        
        Private columnPhone As System.Data.DataColumn
        
        Private columnCallDate As System.Data.DataColumn
        
        ''' <summary>
        ''' Creates an empty table with its three columns; the name is set before InitClass so the
        ''' table already has its fixed name when the columns are added.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "CallList"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Wraps a schema-only table during deserialization or XML read, copying just table-level
        ''' settings. CaseSensitive, Locale and Namespace are copied only when they differ from the
        ''' source dataset, so equal values keep following this dataset's own setting. No columns
        ''' are created; Merge supplies them afterwards. The source table must belong to a DataSet,
        ''' as its DataSet property is read.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their string form, so two culture objects with the same name
            ' count as equal.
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
        ''' The base constructor restores the columns and rows from the stream; InitVars then binds
        ''' the column fields by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        Public ReadOnly Property CustomerColumn() As System.Data.DataColumn
            Get
                Return Me.columnCustomer
            End Get
        End Property
        
        Public ReadOnly Property PhoneColumn() As System.Data.DataColumn
            Get
                Return Me.columnPhone
            End Get
        End Property
        
        Public ReadOnly Property CallDateColumn() As System.Data.DataColumn
            Get
                Return Me.columnCallDate
            End Get
        End Property
        
        <System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The index goes straight to the Rows collection, so an out-of-range value throws there.
        ''' The cast succeeds because NewRowFromBuilder makes every row a CallListRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As CallListRow
            Get
                Return CType(Me.Rows(index),CallListRow)
            End Get
        End Property
        
        Public Event CallListRowChanged As CallListRowChangeEventHandler
        
        Public Event CallListRowChanging As CallListRowChangeEventHandler
        
        Public Event CallListRowDeleted As CallListRowChangeEventHandler
        
        Public Event CallListRowDeleting As CallListRowChangeEventHandler
        
        Public Overloads Sub AddCallListRow(ByVal row As CallListRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Values are assigned positionally through ItemArray, so their order must match the column
        ''' order in InitClass. For example, ("Ann", 5551234, #1/2/2003#) fills Customer, Phone and
        ''' CallDate in that order. The row is added immediately, so the base RowChanging and
        ''' RowChanged events fire before it is returned.
        ''' </summary>
        Public Overloads Function AddCallListRow(ByVal Customer As String, ByVal Phone As Double, ByVal CallDate As Date) As CallListRow
            Dim rowCallListRow As CallListRow = CType(Me.NewRow,CallListRow)
            rowCallListRow.ItemArray = New Object() {Customer, Phone, CallDate}
            Me.Rows.Add(rowCallListRow)
            Return rowCallListRow
        End Function
        
        ''' <summary>
        ''' Enumerates the rows untyped; a For Each loop with a CallListRow variable performs the
        ''' cast per row.
        ''' </summary>
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As CallListDataTable = CType(MyBase.Clone,CallListDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Used by the base class when cloning or copying, so that copies are also
        ''' CallListDataTable instances.
        ''' </summary>
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New CallListDataTable
        End Function
        
        ''' <summary>
        ''' Rebinds the column fields by name; a missing column leaves its field Nothing, and the
        ''' matching row property then fails when used.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnCustomer = MyBase.Columns("Customer")
            Me.columnPhone = MyBase.Columns("Phone")
            Me.columnCallDate = MyBase.Columns("CallDate")
        End Sub
        
        ''' <summary>
        ''' Declares Customer as String, Phone as Double and CallDate as DateTime, all mapped as XML
        ''' elements and all allowing DBNull by default.
        ''' </summary>
        Private Sub InitClass()
            Me.columnCustomer = New System.Data.DataColumn("Customer", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomer)
            Me.columnPhone = New System.Data.DataColumn("Phone", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhone)
            Me.columnCallDate = New System.Data.DataColumn("CallDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCallDate)
        End Sub
        
        Public Function NewCallListRow() As CallListRow
            Return CType(Me.NewRow,CallListRow)
        End Function
        
        ''' <summary>
        ''' Every row the table creates goes through here, which is what makes the CallListRow casts
        ''' elsewhere in this class valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New CallListRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(CallListRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first, so ordinary RowChanged subscribers see the change before
        ''' typed ones. The CallListRowChangedEvent backing field is checked first, so argument
        ''' objects are allocated only when a typed handler is attached; the three overrides below
        ''' follow the same order.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CallListRowChangedEvent) Is Nothing) Then
                RaiseEvent CallListRowChanged(Me, New CallListRowChangeEvent(CType(e.Row,CallListRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CallListRowChangingEvent) Is Nothing) Then
                RaiseEvent CallListRowChanging(Me, New CallListRowChangeEvent(CType(e.Row,CallListRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CallListRowDeletedEvent) Is Nothing) Then
                RaiseEvent CallListRowDeleted(Me, New CallListRowChangeEvent(CType(e.Row,CallListRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CallListRowDeletingEvent) Is Nothing) Then
                RaiseEvent CallListRowDeleting(Me, New CallListRowChangeEvent(CType(e.Row,CallListRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove detaches the row entirely instead of marking it deleted, so no Deleted row
        ''' remains to be sent back by a later update.
        ''' </summary>
        Public Sub RemoveCallListRow(ByVal row As CallListRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Named by the class's XmlSchemaProviderAttribute. The returned type permits any number of
        ''' optional schema elements followed by exactly one diffgram element, since MaxOccurs keeps
        ''' its default of 1. Two fixed attributes record the dataset namespace and this table's
        ''' type name. The full dataset schema is also added to the caller's set from a temporary
        ''' dsTutor13.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsTutor13 = New dsTutor13
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "CallListDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class CustomersDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        Private columnCompany As System.Data.DataColumn
        
        Private columnContacted As System.Data.DataColumn
        
        Private columnCustType As System.Data.DataColumn
        
        Private columnFirstName As System.Data.DataColumn
        
        Private columnLastName As System.Data.DataColumn
        
        Private columnPhone As System.Data.DataColumn
        
        ''' <summary>
        ''' Cached key column; InitClass marks it unique and non-null.
        ''' </summary>
        Private columnUserCode As System.Data.DataColumn
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Customers"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Same wrapping as the CallList version: only table-level settings are copied, and the
        ''' columns arrive later through Merge.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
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
        ''' The base constructor restores the columns, rows and constraints; InitVars rebinds the
        ''' seven column fields.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        Public ReadOnly Property CompanyColumn() As System.Data.DataColumn
            Get
                Return Me.columnCompany
            End Get
        End Property
        
        Public ReadOnly Property ContactedColumn() As System.Data.DataColumn
            Get
                Return Me.columnContacted
            End Get
        End Property
        
        Public ReadOnly Property CustTypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnCustType
            End Get
        End Property
        
        Public ReadOnly Property FirstNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property
        
        Public ReadOnly Property LastNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property
        
        Public ReadOnly Property PhoneColumn() As System.Data.DataColumn
            Get
                Return Me.columnPhone
            End Get
        End Property
        
        Public ReadOnly Property UserCodeColumn() As System.Data.DataColumn
            Get
                Return Me.columnUserCode
            End Get
        End Property
        
        <System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        Public Default ReadOnly Property Item(ByVal index As Integer) As CustomersRow
            Get
                Return CType(Me.Rows(index),CustomersRow)
            End Get
        End Property
        
        Public Event CustomersRowChanged As CustomersRowChangeEventHandler
        
        Public Event CustomersRowChanging As CustomersRowChangeEventHandler
        
        Public Event CustomersRowDeleted As CustomersRowChangeEventHandler
        
        Public Event CustomersRowDeleting As CustomersRowChangeEventHandler
        
        Public Overloads Sub AddCustomersRow(ByVal row As CustomersRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Positional fill in InitClass column order: Company, Contacted, CustType, FirstName,
        ''' LastName, Phone, UserCode. With EnforceConstraints on, adding a second row whose
        ''' UserCode equals an existing one, or whose UserCode is Nothing, throws during Rows.Add,
        ''' and no row is added.
        ''' </summary>
        Public Overloads Function AddCustomersRow(ByVal Company As String, ByVal Contacted As Date, ByVal CustType As Short, ByVal FirstName As String, ByVal LastName As String, ByVal Phone As Double, ByVal UserCode As String) As CustomersRow
            Dim rowCustomersRow As CustomersRow = CType(Me.NewRow,CustomersRow)
            rowCustomersRow.ItemArray = New Object() {Company, Contacted, CustType, FirstName, LastName, Phone, UserCode}
            Me.Rows.Add(rowCustomersRow)
            Return rowCustomersRow
        End Function
        
        Public Function FindByUserCode(ByVal UserCode As String) As CustomersRow
            Return CType(Me.Rows.Find(New Object() {UserCode}),CustomersRow)
        End Function
        
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As CustomersDataTable = CType(MyBase.Clone,CustomersDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets the base clone and copy produce CustomersDataTable instances.
        ''' </summary>
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New CustomersDataTable
        End Function
        
        ''' <summary>
        ''' Rebinds the seven column fields by name after cloning or deserialization.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnCompany = MyBase.Columns("Company")
            Me.columnContacted = MyBase.Columns("Contacted")
            Me.columnCustType = MyBase.Columns("CustType")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnPhone = MyBase.Columns("Phone")
            Me.columnUserCode = MyBase.Columns("UserCode")
        End Sub
        
        ''' <summary>
        ''' Creates the seven columns in the order the positional AddCustomersRow relies on; only
        ''' UserCode gets constraints.
        ''' </summary>
        Private Sub InitClass()
            Me.columnCompany = New System.Data.DataColumn("Company", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompany)
            Me.columnContacted = New System.Data.DataColumn("Contacted", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContacted)
            Me.columnCustType = New System.Data.DataColumn("CustType", GetType(Short), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustType)
            Me.columnFirstName = New System.Data.DataColumn("FirstName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New System.Data.DataColumn("LastName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastName)
            Me.columnPhone = New System.Data.DataColumn("Phone", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhone)
            Me.columnUserCode = New System.Data.DataColumn("UserCode", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserCode)
            ' The True argument makes this unique constraint the primary key, which sets the
            ' table's PrimaryKey to UserCode. The next two lines restate the same rules on the
            ' column itself.
            Me.Constraints.Add(New System.Data.UniqueConstraint("Constraint1", New System.Data.DataColumn() {Me.columnUserCode}, true))
            Me.columnUserCode.AllowDBNull = false
            Me.columnUserCode.Unique = true
        End Sub
        
        Public Function NewCustomersRow() As CustomersRow
            Return CType(Me.NewRow,CustomersRow)
        End Function
        
        ''' <summary>
        ''' Guarantees every row is a CustomersRow, so the casts in Item and the event overrides
        ''' hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New CustomersRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(CustomersRow)
        End Function
        
        ''' <summary>
        ''' Same order as the CallList table: base event first, then the typed event, and only when
        ''' a typed subscriber exists. The three overrides below repeat this pattern.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CustomersRowChangedEvent) Is Nothing) Then
                RaiseEvent CustomersRowChanged(Me, New CustomersRowChangeEvent(CType(e.Row,CustomersRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CustomersRowChangingEvent) Is Nothing) Then
                RaiseEvent CustomersRowChanging(Me, New CustomersRowChangeEvent(CType(e.Row,CustomersRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CustomersRowDeletedEvent) Is Nothing) Then
                RaiseEvent CustomersRowDeleted(Me, New CustomersRowChangeEvent(CType(e.Row,CustomersRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CustomersRowDeletingEvent) Is Nothing) Then
                RaiseEvent CustomersRowDeleting(Me, New CustomersRowChangeEvent(CType(e.Row,CustomersRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Detaches the row outright instead of calling Delete, so it leaves no Deleted state
        ''' behind.
        ''' </summary>
        Public Sub RemoveCustomersRow(ByVal row As CustomersRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Same schema shape as the CallList version, differing only in the fixed tableTypeName
        ''' attribute value.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsTutor13 = New dsTutor13
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "CustomersDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class CallListRow
        Inherits System.Data.DataRow
        
        ''' <summary>
        ''' Owning table captured at construction, so each property access reaches the column fields
        ''' without a lookup.
        ''' </summary>
        Private tableCallList As CallListDataTable
        
        ''' <summary>
        ''' Rows are only built through CallListDataTable.NewRowFromBuilder, so the table cast here
        ''' always has a CallListDataTable to work with.
        ''' </summary>
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCallList = CType(Me.Table,CallListDataTable)
        End Sub
        
        ''' <summary>
        ''' Reading a DBNull cell makes the String cast throw InvalidCastException, which is
        ''' rethrown as StrongTypingException naming the column. Callers should test IsCustomerNull
        ''' before reading.
        ''' </summary>
        Public Property Customer() As String
            Get
                Try 
                    Return CType(Me(Me.tableCallList.CustomerColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Customer' in table 'CallList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCallList.CustomerColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same DBNull wrapping as Customer; a stored Double is returned unchanged.
        ''' </summary>
        Public Property Phone() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCallList.PhoneColumn),Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Phone' in table 'CallList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCallList.PhoneColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same DBNull wrapping; assigning a Date stores it in the DateTime column.
        ''' </summary>
        Public Property CallDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCallList.CallDateColumn),Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'CallDate' in table 'CallList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCallList.CallDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Checking here is the only way to avoid the exception a DBNull cell raises in the
        ''' Customer getter.
        ''' </summary>
        Public Function IsCustomerNull() As Boolean
            Return Me.IsNull(Me.tableCallList.CustomerColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull, so a later Customer read throws StrongTypingException until a value is
        ''' assigned again.
        ''' </summary>
        Public Sub SetCustomerNull()
            Me(Me.tableCallList.CustomerColumn) = System.Convert.DBNull
        End Sub
        
        Public Function IsPhoneNull() As Boolean
            Return Me.IsNull(Me.tableCallList.PhoneColumn)
        End Function
        
        Public Sub SetPhoneNull()
            Me(Me.tableCallList.PhoneColumn) = System.Convert.DBNull
        End Sub
        
        Public Function IsCallDateNull() As Boolean
            Return Me.IsNull(Me.tableCallList.CallDateColumn)
        End Function
        
        Public Sub SetCallDateNull()
            Me(Me.tableCallList.CallDateColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class CustomersRow
        Inherits System.Data.DataRow
        
        Private tableCustomers As CustomersDataTable
        
        ''' <summary>
        ''' The constructor receives its builder only from CustomersDataTable.NewRowFromBuilder, so
        ''' this cast holds.
        ''' </summary>
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCustomers = CType(Me.Table,CustomersDataTable)
        End Sub
        
        ''' <summary>
        ''' A DBNull cell makes the cast throw, and it is rethrown as StrongTypingException naming
        ''' the column; use IsCompanyNull to check first.
        ''' </summary>
        Public Property Company() As String
            Get
                Try 
                    Return CType(Me(Me.tableCustomers.CompanyColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Company' in table 'Customers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomers.CompanyColumn) = value
            End Set
        End Property
        
        Public Property Contacted() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCustomers.ContactedColumn),Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Contacted' in table 'Customers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomers.ContactedColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' CustType is stored as a Short; DBNull is reported the same way as for the other nullable
        ''' columns.
        ''' </summary>
        Public Property CustType() As Short
            Get
                Try 
                    Return CType(Me(Me.tableCustomers.CustTypeColumn),Short)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'CustType' in table 'Customers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomers.CustTypeColumn) = value
            End Set
        End Property
        
        Public Property FirstName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCustomers.FirstNameColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'FirstName' in table 'Customers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomers.FirstNameColumn) = value
            End Set
        End Property
        
        Public Property LastName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCustomers.LastNameColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'LastName' in table 'Customers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomers.LastNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Phone is held as a Double here, as in CallList, with the same DBNull wrapping.
        ''' </summary>
        Public Property Phone() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCustomers.PhoneColumn),Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Phone' in table 'Customers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomers.PhoneColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' No DBNull wrapping here: the column is declared non-null, and a DBNull cell, such as in
        ''' a fresh row not yet filled, would surface as a plain InvalidCastException.
        ''' </summary>
        Public Property UserCode() As String
            Get
                Return CType(Me(Me.tableCustomers.UserCodeColumn),String)
            End Get
            Set
                ' Assigning a UserCode that another row in the table already holds throws when
                ' constraints are enforced.
                Me(Me.tableCustomers.UserCodeColumn) = value
            End Set
        End Property
        
        Public Function IsCompanyNull() As Boolean
            Return Me.IsNull(Me.tableCustomers.CompanyColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull; a later Company read throws until a new value is assigned.
        ''' </summary>
        Public Sub SetCompanyNull()
            Me(Me.tableCustomers.CompanyColumn) = System.Convert.DBNull
        End Sub
        
        Public Function IsContactedNull() As Boolean
            Return Me.IsNull(Me.tableCustomers.ContactedColumn)
        End Function
        
        Public Sub SetContactedNull()
            Me(Me.tableCustomers.ContactedColumn) = System.Convert.DBNull
        End Sub
        
        Public Function IsCustTypeNull() As Boolean
            Return Me.IsNull(Me.tableCustomers.CustTypeColumn)
        End Function
        
        ''' <summary>
        ''' After this, CustType reads throw StrongTypingException until a value is assigned again.
        ''' </summary>
        Public Sub SetCustTypeNull()
            Me(Me.tableCustomers.CustTypeColumn) = System.Convert.DBNull
        End Sub
        
        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableCustomers.FirstNameColumn)
        End Function
        
        Public Sub SetFirstNameNull()
            Me(Me.tableCustomers.FirstNameColumn) = System.Convert.DBNull
        End Sub
        
        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableCustomers.LastNameColumn)
        End Function
        
        Public Sub SetLastNameNull()
            Me(Me.tableCustomers.LastNameColumn) = System.Convert.DBNull
        End Sub
        
        Public Function IsPhoneNull() As Boolean
            Return Me.IsNull(Me.tableCustomers.PhoneColumn)
        End Function
        
        ''' <summary>
        ''' After this, Phone reads throw StrongTypingException until a value is assigned again.
        ''' </summary>
        Public Sub SetPhoneNull()
            Me(Me.tableCustomers.PhoneColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class CallListRowChangeEvent
        Inherits System.EventArgs
        
        Private eventRow As CallListRow
        
        Private eventAction As System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the row and action unchanged; both are then exposed read-only.
        ''' </summary>
        Public Sub New(ByVal row As CallListRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As CallListRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class CustomersRowChangeEvent
        Inherits System.EventArgs
        
        Private eventRow As CustomersRow
        
        Private eventAction As System.Data.DataRowAction
        
        ''' <summary>
        ''' Captures the row and action given by the table's event override; neither can be changed
        ''' afterwards.
        ''' </summary>
        Public Sub New(ByVal row As CustomersRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As CustomersRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
