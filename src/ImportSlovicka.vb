''' <summary>
''' Typed DataSet with a single table, lekce, which has an auto-incrementing integer key id and two
''' string columns, cislekce and nazevlekce. The outer class builds that table in InitClass. Clone,
''' ReadXmlSerializable, the IncludeSchema deserialization path and table or relation removals all
''' end in InitVars, which re-reads the tablelekce field from Tables so the lekce property follows
''' the table actually in the set. The nested lekceDataTable caches its three DataColumn objects the
''' same way through its own InitVars, and lekceRow reads those cached columns for typed get and set
''' access with DBNull checks. Base row notifications are re-raised as typed events carrying
''' lekceRowChangeEvent, and the two shared schema methods supply XmlSchemaSet content for XML
''' serialization.
''' </summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategory("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProvider("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("ImportSlovicka"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
Public Class ImportSlovicka
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Cached reference to the "lekce" entry in Tables. It is separate from the collection, so
    ''' InitVars must refresh it whenever Tables is rebuilt or a table is removed, or lekce would
    ''' return a table that is no longer in the set.
    ''' </summary>
    Private tablelekce As lekceDataTable

    ''' <summary>
    ''' Backing field for the SchemaSerializationMode override; InitClass sets it to IncludeSchema
    ''' again and Clone copies it to the copy.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket InitClass so the table, its columns and its key constraint
        ' are set up as one initialisation before any handlers exist.
        Me.BeginInit()
        Me.InitClass()
        ' One delegate watches both Tables and Relations; since SchemaChanged reacts only to
        ' Remove, it matters only when something is later taken out of the set.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' False tells the base constructor not to build the schema from info itself, leaving this
        ' constructor to rebuild it so the lekce table is the typed class.
        MyBase.New(info, context, False)
        ' Binary payload: only the typed table reference is re-read, and False skips the column
        ' re-read that lekceDataTable's own serialization constructor already performs.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' XML payload: the schema travels as a string stored under the name "XmlSchema".
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With an included schema, the schema is first loaded into a plain DataSet, then lekce is
        ' recreated as a lekceDataTable so NewRow yields lekceRow objects, the set-level settings
        ' are copied, and Merge with MissingSchemaAction.Add brings in the columns and any other
        ' tables.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("lekce")) Is Nothing) Then
                ' The copying constructor takes only name, case, locale, namespace, prefix and
                ' capacity; the columns arrive through the Merge below, which is why InitVars must
                ' run afterwards to bind the column fields.
                MyBase.Tables.Add(New lekceDataTable(ds.Tables("lekce")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Without an included schema the schema string is read straight into this instance.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is restored only once the schema exists; the handlers are attached last so this
        ' rebuild cannot call SchemaChanged.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property lekce() As lekceDataTable
        Get
            Return Me.tablelekce
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.BrowsableAttribute(True), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' InitVars binds the copy's lekce field and column fields to the copy's own table; the
        ' serialization mode is copied explicitly because it lives in this class's own field.
        Dim cln As ImportSlovicka = CType(MyBase.Clone(), ImportSlovicka)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Tables and Relations are kept out of designer serialization; the schema comes from
        ' InitClass instead.
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("lekce")) Is Nothing) Then
                MyBase.Tables.Add(New lekceDataTable(ds.Tables("lekce")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Without a schema the reader supplies data only, which is read into the existing
            ' typed table; InitVars then refreshes the cached references.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written to memory and the stream is rewound to 0, since XmlSchema.Read
        ' would otherwise start at the end and find nothing to read.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        ' Parameterless form that also re-binds the table's column fields.
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' CType yields Nothing when no table named "lekce" exists, and throws InvalidCastException
        ' if one exists that is not a lekceDataTable; columns are re-read only when initTable is
        ' True and the table was found.
        Me.tablelekce = CType(MyBase.Tables("lekce"), lekceDataTable)
        If (initTable = True) Then
            If (Not (Me.tablelekce) Is Nothing) Then
                Me.tablelekce.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "ImportSlovicka"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/ImportSlovicka.xsd"
        ' Locale is fixed to cs-CZ, and EnforceConstraints True makes the unique key on id apply
        ' to every insert.
        Me.Locale = New Global.System.Globalization.CultureInfo("cs-CZ")
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablelekce = New lekceDataTable()
        MyBase.Tables.Add(Me.tablelekce)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializelekce() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals are handled: re-running InitVars sets tablelekce to Nothing if lekce was
        ' the table removed, but a table named "lekce" added later is not picked up until some
        ' other InitVars call.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As ImportSlovicka = New ImportSlovicka()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable())
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Signature shared by the four typed row events of lekceDataTable.
    ''' </summary>
    Public Delegate Sub lekceRowChangeEventHandler(ByVal sender As Object, ByVal e As lekceRowChangeEvent)

    ''' <summary>
    ''' Typed table for lekce: it creates lekceRow objects, caches its columns, exposes typed add,
    ''' find and remove helpers, and enumerates its Rows.
    ''' </summary>
    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProvider("GetTypedTableSchema"), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class lekceDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields are set by InitClass for a new table and by InitVars after cloning,
        ''' deserialization or a merge; the lekceRow properties read them on every access.
        ''' </summary>
        Private columncislekce As Global.System.Data.DataColumn

        Private columnid As Global.System.Data.DataColumn

        Private columnnazevlekce As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            ' TableName is set before InitClass so the columns are added to a table that already
            ' carries its final name.
            Me.TableName = "lekce"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only where the source table differs
            ' from its own DataSet; otherwise they are left to follow the set this table joins.
            ' Locale is compared by name, so "cs-CZ" against "cs-CZ" copies nothing. The source
            ' must belong to a DataSet, or these comparisons fail on Nothing.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base restores the columns from info; InitVars then binds the column fields to
            ' them by name.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property cislekceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncislekce
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nazevlekceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnazevlekce
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As lekceRow
            Get
                ' Index is passed straight to Rows, so an out-of-range value throws there.
                Return CType(Me.Rows(index), lekceRow)
            End Get
        End Property

        ''' <summary>
        ''' Each of the four events is raised by the matching On... override, after the base handler
        ''' has run.
        ''' </summary>
        Public Event lekceRowChanging As lekceRowChangeEventHandler

        Public Event lekceRowChanged As lekceRowChangeEventHandler

        Public Event lekceRowDeleting As lekceRowChangeEventHandler

        Public Event lekceRowDeleted As lekceRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddlekceRow(ByVal row As lekceRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddlekceRow(ByVal cislekce As String, ByVal nazevlekce As String) As lekceRow
            ' ItemArray follows the column order from InitClass: cislekce, id, nazevlekce. Nothing
            ' in the id slot leaves the auto-increment value in place, so with the default seed 0
            ' and step 1 three rows added to an empty table get ids 0, 1 and 2.
            Dim rowlekceRow As lekceRow = CType(Me.NewRow(), lekceRow)
            rowlekceRow.ItemArray = New Object() {cislekce, Nothing, nazevlekce}
            Me.Rows.Add(rowlekceRow)
            Return rowlekceRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function FindByid(ByVal id As Integer) As lekceRow
            ' Find searches the primary key, which InitClass sets to id; it returns Nothing when
            ' no row has that id.
            Return CType(Me.Rows.Find(New Object() {id}), lekceRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerates the rows as DataRow objects, so callers must cast each one to lekceRow.
            Return Me.Rows.GetEnumerator()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' InitVars binds the copy's column fields to its own columns instead of leaving them
            ' unset.
            Dim cln As lekceDataTable = CType(MyBase.Clone(), lekceDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New lekceDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            ' Lookup is by column name; a missing column leaves its field Nothing, and later row
            ' property access then fails.
            Me.columncislekce = Me.Columns("cislekce")
            Me.columnid = Me.Columns("id")
            Me.columnnazevlekce = Me.Columns("nazevlekce")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            ' Columns are added before the constraint that refers to id. The True argument makes
            ' Constraint1 the primary key, which FindByid relies on.
            Me.columncislekce = New Global.System.Data.DataColumn("cislekce", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columncislekce)
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnid)
            Me.columnnazevlekce = New Global.System.Data.DataColumn("nazevlekce", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnnazevlekce)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid}, True))
            ' AutoIncrement lets AddlekceRow omit id, and AllowDBNull False is why the id getter
            ' has no DBNull check.
            Me.columnid.AutoIncrement = True
            Me.columnid.AllowDBNull = False
            Me.columnid.Unique = True
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewlekceRow() As lekceRow
            Return CType(Me.NewRow(), lekceRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row made by NewRow is a lekceRow, which the casts in Item, FindByid,
            ' NewlekceRow and the On... overrides rely on.
            Return New lekceRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(lekceRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Base handlers run first, then the typed event wraps the same row and action.
            MyBase.OnRowChanged(e)
            RaiseEvent lekceRowChanged(Me, New lekceRowChangeEvent(CType(e.Row, lekceRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent lekceRowChanging(Me, New lekceRowChangeEvent(CType(e.Row, lekceRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent lekceRowDeleted(Me, New lekceRowChangeEvent(CType(e.Row, lekceRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent lekceRowDeleting(Me, New lekceRowChangeEvent(CType(e.Row, lekceRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemovelekceRow(ByVal row As lekceRow)
            ' Rows.Remove takes the row out of the table instead of only marking it Deleted.
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ImportSlovicka = New ImportSlovicka()
            xs.Add(ds.GetSchemaSerializable())
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue stands for an unbounded occurrence count.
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
            attribute2.FixedValue = "lekceDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class

    ''' <summary>
    ''' Typed row for lekce: each property reads or writes through the owning table's cached column
    ''' fields.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class lekceRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Owning table, cast once in the constructor; the properties use its column fields instead
        ''' of looking columns up by name.
        ''' </summary>
        Private tablelekce As lekceDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablelekce = CType(Me.Table, lekceDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property cislekce() As String
            Get
                ' A DBNull value fails the String cast and is reported as StrongTypingException;
                ' callers should check IscislekceNull first.
                Try
                    Return CType(Me(Me.tablelekce.cislekceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cislekce' in table 'lekce' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablelekce.cislekceColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id() As Integer
            Get
                ' No DBNull guard, because the id column disallows nulls.
                Return CType(Me(Me.tablelekce.idColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablelekce.idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nazevlekce() As String
            Get
                ' Same DBNull handling as cislekce; check IsnazevlekceNull before reading.
                Try
                    Return CType(Me(Me.tablelekce.nazevlekceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nazevlekce' in table 'lekce' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablelekce.nazevlekceColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IscislekceNull() As Boolean
            Return Me.IsNull(Me.tablelekce.cislekceColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetcislekceNull()
            ' Writing DBNull is the only way to clear the value, since the string setter passes
            ' its value to the column as given.
            Me(Me.tablelekce.cislekceColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnazevlekceNull() As Boolean
            Return Me.IsNull(Me.tablelekce.nazevlekceColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnazevlekceNull()
            Me(Me.tablelekce.nazevlekceColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data holding the affected row and the DataRowAction; both are fixed at construction
    ''' and exposed read-only.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class lekceRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As lekceRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As lekceRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As lekceRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
