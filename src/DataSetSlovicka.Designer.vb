Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DataSetSlovicka"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class DataSetSlovicka
    Inherits Global.System.Data.DataSet
    
    Private tableslovicka As slovickaDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("slovicka")) Is Nothing) Then
                MyBase.Tables.Add(New slovickaDataTable(ds.Tables("slovicka")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property slovicka() As slovickaDataTable
        Get
            Return Me.tableslovicka
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetSlovicka = CType(MyBase.Clone,DataSetSlovicka)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("slovicka")) Is Nothing) Then
                MyBase.Tables.Add(New slovickaDataTable(ds.Tables("slovicka")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableslovicka = CType(MyBase.Tables("slovicka"),slovickaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableslovicka) Is Nothing) Then
                Me.tableslovicka.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DataSetSlovicka"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/DataSetSlovicka.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("cs-CZ")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableslovicka = New slovickaDataTable()
        MyBase.Tables.Add(Me.tableslovicka)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeslovicka() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DataSetSlovicka = New DataSetSlovicka()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub slovickaRowChangeEventHandler(ByVal sender As Object, ByVal e As slovickaRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class slovickaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnang As Global.System.Data.DataColumn
        
        Private columnangkomentar As Global.System.Data.DataColumn
        
        Private columnces As Global.System.Data.DataColumn
        
        Private columnceskomentar As Global.System.Data.DataColumn
        
        Private columncislekce As Global.System.Data.DataColumn
        
        Private columnfrekvenceopakovani As Global.System.Data.DataColumn
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columnkolikratspatne As Global.System.Data.DataColumn
        
        Private columnnahranoang As Global.System.Data.DataColumn
        
        Private columnnahranoces As Global.System.Data.DataColumn
        
        Private columnporadi As Global.System.Data.DataColumn
        
        Private columnsave As Global.System.Data.DataColumn
        
        Private columnsavestres As Global.System.Data.DataColumn
        
        Private columnsmazat As Global.System.Data.DataColumn
        
        Private columnspatne As Global.System.Data.DataColumn
        
        Private columnzkouset As Global.System.Data.DataColumn
        
        Private columnzvukang As Global.System.Data.DataColumn
        
        Private columnzvukces As Global.System.Data.DataColumn
        
        Private columnsaveneznal As Global.System.Data.DataColumn
        
        Private columnsaveneznalstres As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "slovicka"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property angColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnang
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property angkomentarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnangkomentar
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnces
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ceskomentarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnceskomentar
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cislekceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncislekce
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property frekvenceopakovaniColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfrekvenceopakovani
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kolikratspatneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkolikratspatne
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nahranoangColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnahranoang
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nahranocesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnahranoces
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property poradiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnporadi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property saveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsave
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property savestresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsavestres
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property smazatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsmazat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property spatneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnspatne
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property zkousetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnzkouset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property zvukangColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnzvukang
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property zvukcesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnzvukces
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property saveneznalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsaveneznal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property saveneznalstresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsaveneznalstres
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As slovickaRow
            Get
                Return CType(Me.Rows(index),slovickaRow)
            End Get
        End Property
        
        Public Event slovickaRowChanging As slovickaRowChangeEventHandler
        
        Public Event slovickaRowChanged As slovickaRowChangeEventHandler
        
        Public Event slovickaRowDeleting As slovickaRowChangeEventHandler
        
        Public Event slovickaRowDeleted As slovickaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddslovickaRow(ByVal row As slovickaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddslovickaRow( _
                    ByVal ang As String,  _
                    ByVal angkomentar As String,  _
                    ByVal ces As String,  _
                    ByVal ceskomentar As String,  _
                    ByVal cislekce As String,  _
                    ByVal frekvenceopakovani As String,  _
                    ByVal kolikratspatne As Short,  _
                    ByVal nahranoang As String,  _
                    ByVal nahranoces As String,  _
                    ByVal poradi As String,  _
                    ByVal save As Integer,  _
                    ByVal savestres As Integer,  _
                    ByVal smazat As String,  _
                    ByVal spatne As Short,  _
                    ByVal zkouset As Boolean,  _
                    ByVal zvukang As String,  _
                    ByVal zvukces As String,  _
                    ByVal saveneznal As Integer,  _
                    ByVal saveneznalstres As Integer) As slovickaRow
            Dim rowslovickaRow As slovickaRow = CType(Me.NewRow,slovickaRow)
            Dim columnValuesArray() As Object = New Object() {ang, angkomentar, ces, ceskomentar, cislekce, frekvenceopakovani, Nothing, kolikratspatne, nahranoang, nahranoces, poradi, save, savestres, smazat, spatne, zkouset, zvukang, zvukces, saveneznal, saveneznalstres}
            rowslovickaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowslovickaRow)
            Return rowslovickaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid(ByVal id As Integer) As slovickaRow
            Return CType(Me.Rows.Find(New Object() {id}),slovickaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As slovickaDataTable = CType(MyBase.Clone,slovickaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New slovickaDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnang = MyBase.Columns("ang")
            Me.columnangkomentar = MyBase.Columns("angkomentar")
            Me.columnces = MyBase.Columns("ces")
            Me.columnceskomentar = MyBase.Columns("ceskomentar")
            Me.columncislekce = MyBase.Columns("cislekce")
            Me.columnfrekvenceopakovani = MyBase.Columns("frekvenceopakovani")
            Me.columnid = MyBase.Columns("id")
            Me.columnkolikratspatne = MyBase.Columns("kolikratspatne")
            Me.columnnahranoang = MyBase.Columns("nahranoang")
            Me.columnnahranoces = MyBase.Columns("nahranoces")
            Me.columnporadi = MyBase.Columns("poradi")
            Me.columnsave = MyBase.Columns("save")
            Me.columnsavestres = MyBase.Columns("savestres")
            Me.columnsmazat = MyBase.Columns("smazat")
            Me.columnspatne = MyBase.Columns("spatne")
            Me.columnzkouset = MyBase.Columns("zkouset")
            Me.columnzvukang = MyBase.Columns("zvukang")
            Me.columnzvukces = MyBase.Columns("zvukces")
            Me.columnsaveneznal = MyBase.Columns("saveneznal")
            Me.columnsaveneznalstres = MyBase.Columns("saveneznalstres")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnang = New Global.System.Data.DataColumn("ang", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnang)
            Me.columnangkomentar = New Global.System.Data.DataColumn("angkomentar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnangkomentar)
            Me.columnces = New Global.System.Data.DataColumn("ces", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnces)
            Me.columnceskomentar = New Global.System.Data.DataColumn("ceskomentar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnceskomentar)
            Me.columncislekce = New Global.System.Data.DataColumn("cislekce", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncislekce)
            Me.columnfrekvenceopakovani = New Global.System.Data.DataColumn("frekvenceopakovani", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfrekvenceopakovani)
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            Me.columnkolikratspatne = New Global.System.Data.DataColumn("kolikratspatne", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkolikratspatne)
            Me.columnnahranoang = New Global.System.Data.DataColumn("nahranoang", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnahranoang)
            Me.columnnahranoces = New Global.System.Data.DataColumn("nahranoces", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnahranoces)
            Me.columnporadi = New Global.System.Data.DataColumn("poradi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnporadi)
            Me.columnsave = New Global.System.Data.DataColumn("save", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsave)
            Me.columnsavestres = New Global.System.Data.DataColumn("savestres", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsavestres)
            Me.columnsmazat = New Global.System.Data.DataColumn("smazat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsmazat)
            Me.columnspatne = New Global.System.Data.DataColumn("spatne", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnspatne)
            Me.columnzkouset = New Global.System.Data.DataColumn("zkouset", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnzkouset)
            Me.columnzvukang = New Global.System.Data.DataColumn("zvukang", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnzvukang)
            Me.columnzvukces = New Global.System.Data.DataColumn("zvukces", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnzvukces)
            Me.columnsaveneznal = New Global.System.Data.DataColumn("saveneznal", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsaveneznal)
            Me.columnsaveneznalstres = New Global.System.Data.DataColumn("saveneznalstres", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsaveneznalstres)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid}, true))
            Me.columnid.AutoIncrement = true
            Me.columnid.AllowDBNull = false
            Me.columnid.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewslovickaRow() As slovickaRow
            Return CType(Me.NewRow,slovickaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New slovickaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(slovickaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent slovickaRowChanged(Me, New slovickaRowChangeEvent(CType(e.Row,slovickaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent slovickaRowChanging(Me, New slovickaRowChangeEvent(CType(e.Row,slovickaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent slovickaRowDeleted(Me, New slovickaRowChangeEvent(CType(e.Row,slovickaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent slovickaRowDeleting(Me, New slovickaRowChangeEvent(CType(e.Row,slovickaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveslovickaRow(ByVal row As slovickaRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSetSlovicka = New DataSetSlovicka()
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
            attribute2.FixedValue = "slovickaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class slovickaRow
        Inherits Global.System.Data.DataRow
        
        Private tableslovicka As slovickaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableslovicka = CType(Me.Table,slovickaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ang() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.angColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ang' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.angColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property angkomentar() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.angkomentarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'angkomentar' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.angkomentarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ces() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.cesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ces' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.cesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ceskomentar() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.ceskomentarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ceskomentar' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.ceskomentarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cislekce() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.cislekceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cislekce' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.cislekceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property frekvenceopakovani() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.frekvenceopakovaniColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'frekvenceopakovani' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.frekvenceopakovaniColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id() As Integer
            Get
                Return CType(Me(Me.tableslovicka.idColumn),Integer)
            End Get
            Set
                Me(Me.tableslovicka.idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kolikratspatne() As Short
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.kolikratspatneColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kolikratspatne' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.kolikratspatneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nahranoang() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.nahranoangColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nahranoang' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.nahranoangColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nahranoces() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.nahranocesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nahranoces' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.nahranocesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property poradi() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.poradiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'poradi' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.poradiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property save() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.saveColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'save' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.saveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property savestres() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.savestresColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'savestres' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.savestresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property smazat() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.smazatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'smazat' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.smazatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property spatne() As Short
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.spatneColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'spatne' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.spatneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property zkouset() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.zkousetColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'zkouset' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.zkousetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property zvukang() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.zvukangColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'zvukang' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.zvukangColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property zvukces() As String
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.zvukcesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'zvukces' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.zvukcesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property saveneznal() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.saveneznalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'saveneznal' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.saveneznalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property saveneznalstres() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableslovicka.saveneznalstresColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'saveneznalstres' in table 'slovicka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableslovicka.saveneznalstresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsangNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.angColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetangNull()
            Me(Me.tableslovicka.angColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsangkomentarNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.angkomentarColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetangkomentarNull()
            Me(Me.tableslovicka.angkomentarColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscesNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.cesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcesNull()
            Me(Me.tableslovicka.cesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsceskomentarNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.ceskomentarColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetceskomentarNull()
            Me(Me.tableslovicka.ceskomentarColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscislekceNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.cislekceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcislekceNull()
            Me(Me.tableslovicka.cislekceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfrekvenceopakovaniNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.frekvenceopakovaniColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfrekvenceopakovaniNull()
            Me(Me.tableslovicka.frekvenceopakovaniColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IskolikratspatneNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.kolikratspatneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetkolikratspatneNull()
            Me(Me.tableslovicka.kolikratspatneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnahranoangNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.nahranoangColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnahranoangNull()
            Me(Me.tableslovicka.nahranoangColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnahranocesNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.nahranocesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnahranocesNull()
            Me(Me.tableslovicka.nahranocesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsporadiNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.poradiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetporadiNull()
            Me(Me.tableslovicka.poradiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssaveNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.saveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsaveNull()
            Me(Me.tableslovicka.saveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssavestresNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.savestresColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsavestresNull()
            Me(Me.tableslovicka.savestresColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssmazatNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.smazatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsmazatNull()
            Me(Me.tableslovicka.smazatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsspatneNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.spatneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetspatneNull()
            Me(Me.tableslovicka.spatneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IszkousetNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.zkousetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetzkousetNull()
            Me(Me.tableslovicka.zkousetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IszvukangNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.zvukangColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetzvukangNull()
            Me(Me.tableslovicka.zvukangColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IszvukcesNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.zvukcesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetzvukcesNull()
            Me(Me.tableslovicka.zvukcesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssaveneznalNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.saveneznalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsaveneznalNull()
            Me(Me.tableslovicka.saveneznalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssaveneznalstresNull() As Boolean
            Return Me.IsNull(Me.tableslovicka.saveneznalstresColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsaveneznalstresNull()
            Me(Me.tableslovicka.saveneznalstresColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class slovickaRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As slovickaRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As slovickaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As slovickaRow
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
