'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ReportDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class ReportDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableobracun As obracunDataTable
    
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("obracun")) Is Nothing) Then
                MyBase.Tables.Add(New obracunDataTable(ds.Tables("obracun")))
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
    Public ReadOnly Property obracun() As obracunDataTable
        Get
            Return Me.tableobracun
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
        Dim cln As ReportDataSet = CType(MyBase.Clone,ReportDataSet)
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("obracun")) Is Nothing) Then
                MyBase.Tables.Add(New obracunDataTable(ds.Tables("obracun")))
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
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
        Me.tableobracun = CType(MyBase.Tables("obracun"),obracunDataTable)
        If (initTable = true) Then
            If (Not (Me.tableobracun) Is Nothing) Then
                Me.tableobracun.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "ReportDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ReportDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableobracun = New obracunDataTable
        MyBase.Tables.Add(Me.tableobracun)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeobracun() As Boolean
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
        Dim ds As ReportDataSet = New ReportDataSet
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    
    Public Delegate Sub obracunRowChangeEventHandler(ByVal sender As Object, ByVal e As obracunRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class obracunDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnobracun_id As Global.System.Data.DataColumn
        
        Private columnobracun_naziv As Global.System.Data.DataColumn
        
        Private columnobracun_datum As Global.System.Data.DataColumn
        
        Private columnobracun_glavnica As Global.System.Data.DataColumn
        
        Private columnobracun_kamata As Global.System.Data.DataColumn
        
        Private columnobracun_dug As Global.System.Data.DataColumn
        
        Private columnobracun_duznik_naziv As Global.System.Data.DataColumn
        
        Private columnobracun_duznik_adresa As Global.System.Data.DataColumn
        
        Private columnobracun_duznik_mjesto As Global.System.Data.DataColumn
        
        Private columnobracun_duznik_oib As Global.System.Data.DataColumn
        
        Private columnstavka_id As Global.System.Data.DataColumn
        
        Private columnstavka_datum_od As Global.System.Data.DataColumn
        
        Private columnstavka_datum_do As Global.System.Data.DataColumn
        
        Private columnstavka_opis As Global.System.Data.DataColumn
        
        Private columnstavka_glavnica As Global.System.Data.DataColumn
        
        Private columnstavka_glavnica_preostalo As Global.System.Data.DataColumn
        
        Private columnstavka_kamata As Global.System.Data.DataColumn
        
        Private columnstavka_vrsta As Global.System.Data.DataColumn
        
        Private columnstavka_dug As Global.System.Data.DataColumn
        
        Private columnkamata_opis As Global.System.Data.DataColumn
        
        Private columnkamata_datum_od As Global.System.Data.DataColumn
        
        Private columnkamata_datum_do As Global.System.Data.DataColumn
        
        Private columnkamata_dana As Global.System.Data.DataColumn
        
        Private columnkamata_glavnica As Global.System.Data.DataColumn
        
        Private columnkamata_kamata As Global.System.Data.DataColumn
        
        Private columnkamata_oznaka As Global.System.Data.DataColumn
        
        Private columnkamata_oznaka1 As Global.System.Data.DataColumn
        
        Private columnkamata_stopa As Global.System.Data.DataColumn
        
        Private columnkamata_tip As Global.System.Data.DataColumn
        
        Private columnkamata_tip1 As Global.System.Data.DataColumn
        
        Private columnkamata_poz As Global.System.Data.DataColumn
        
        Private columnkamata_dug As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "obracun"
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
        Public ReadOnly Property obracun_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobracun_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obracun_nazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobracun_naziv
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obracun_datumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobracun_datum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obracun_glavnicaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobracun_glavnica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obracun_kamataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobracun_kamata
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obracun_dugColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobracun_dug
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obracun_duznik_nazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobracun_duznik_naziv
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obracun_duznik_adresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobracun_duznik_adresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obracun_duznik_mjestoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobracun_duznik_mjesto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obracun_duznik_oibColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobracun_duznik_oib
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stavka_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstavka_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stavka_datum_odColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstavka_datum_od
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stavka_datum_doColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstavka_datum_do
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stavka_opisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstavka_opis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stavka_glavnicaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstavka_glavnica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stavka_glavnica_preostaloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstavka_glavnica_preostalo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stavka_kamataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstavka_kamata
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stavka_vrstaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstavka_vrsta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stavka_dugColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstavka_dug
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_opisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_opis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_datum_odColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_datum_od
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_datum_doColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_datum_do
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_danaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_dana
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_glavnicaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_glavnica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_kamataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_kamata
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_oznakaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_oznaka
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_oznaka1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_oznaka1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_stopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_stopa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_tipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_tip
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_tip1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_tip1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_pozColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_poz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property kamata_dugColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkamata_dug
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As obracunRow
            Get
                Return CType(Me.Rows(index),obracunRow)
            End Get
        End Property
        
        Public Event obracunRowChanging As obracunRowChangeEventHandler
        
        Public Event obracunRowChanged As obracunRowChangeEventHandler
        
        Public Event obracunRowDeleting As obracunRowChangeEventHandler
        
        Public Event obracunRowDeleted As obracunRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddobracunRow(ByVal row As obracunRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddobracunRow( _
                    ByVal obracun_id As Integer,  _
                    ByVal obracun_naziv As String,  _
                    ByVal obracun_datum As Date,  _
                    ByVal obracun_glavnica As Decimal,  _
                    ByVal obracun_kamata As Decimal,  _
                    ByVal obracun_dug As Decimal,  _
                    ByVal obracun_duznik_naziv As String,  _
                    ByVal obracun_duznik_adresa As String,  _
                    ByVal obracun_duznik_mjesto As String,  _
                    ByVal obracun_duznik_oib As String,  _
                    ByVal stavka_id As Integer,  _
                    ByVal stavka_datum_od As Date,  _
                    ByVal stavka_datum_do As Date,  _
                    ByVal stavka_opis As String,  _
                    ByVal stavka_glavnica As Decimal,  _
                    ByVal stavka_glavnica_preostalo As Decimal,  _
                    ByVal stavka_kamata As Decimal,  _
                    ByVal stavka_vrsta As String,  _
                    ByVal stavka_dug As Decimal,  _
                    ByVal kamata_opis As String,  _
                    ByVal kamata_datum_od As Date,  _
                    ByVal kamata_datum_do As Date,  _
                    ByVal kamata_dana As Integer,  _
                    ByVal kamata_glavnica As Decimal,  _
                    ByVal kamata_kamata As Decimal,  _
                    ByVal kamata_oznaka As String,  _
                    ByVal kamata_oznaka1 As String,  _
                    ByVal kamata_stopa As Decimal,  _
                    ByVal kamata_tip As String,  _
                    ByVal kamata_tip1 As String,  _
                    ByVal kamata_poz As Integer,  _
                    ByVal kamata_dug As Decimal) As obracunRow
            Dim rowobracunRow As obracunRow = CType(Me.NewRow,obracunRow)
            Dim columnValuesArray() As Object = New Object() {obracun_id, obracun_naziv, obracun_datum, obracun_glavnica, obracun_kamata, obracun_dug, obracun_duznik_naziv, obracun_duznik_adresa, obracun_duznik_mjesto, obracun_duznik_oib, stavka_id, stavka_datum_od, stavka_datum_do, stavka_opis, stavka_glavnica, stavka_glavnica_preostalo, stavka_kamata, stavka_vrsta, stavka_dug, kamata_opis, kamata_datum_od, kamata_datum_do, kamata_dana, kamata_glavnica, kamata_kamata, kamata_oznaka, kamata_oznaka1, kamata_stopa, kamata_tip, kamata_tip1, kamata_poz, kamata_dug}
            rowobracunRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowobracunRow)
            Return rowobracunRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As obracunDataTable = CType(MyBase.Clone,obracunDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New obracunDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnobracun_id = MyBase.Columns("obracun_id")
            Me.columnobracun_naziv = MyBase.Columns("obracun_naziv")
            Me.columnobracun_datum = MyBase.Columns("obracun_datum")
            Me.columnobracun_glavnica = MyBase.Columns("obracun_glavnica")
            Me.columnobracun_kamata = MyBase.Columns("obracun_kamata")
            Me.columnobracun_dug = MyBase.Columns("obracun_dug")
            Me.columnobracun_duznik_naziv = MyBase.Columns("obracun_duznik_naziv")
            Me.columnobracun_duznik_adresa = MyBase.Columns("obracun_duznik_adresa")
            Me.columnobracun_duznik_mjesto = MyBase.Columns("obracun_duznik_mjesto")
            Me.columnobracun_duznik_oib = MyBase.Columns("obracun_duznik_oib")
            Me.columnstavka_id = MyBase.Columns("stavka_id")
            Me.columnstavka_datum_od = MyBase.Columns("stavka_datum_od")
            Me.columnstavka_datum_do = MyBase.Columns("stavka_datum_do")
            Me.columnstavka_opis = MyBase.Columns("stavka_opis")
            Me.columnstavka_glavnica = MyBase.Columns("stavka_glavnica")
            Me.columnstavka_glavnica_preostalo = MyBase.Columns("stavka_glavnica_preostalo")
            Me.columnstavka_kamata = MyBase.Columns("stavka_kamata")
            Me.columnstavka_vrsta = MyBase.Columns("stavka_vrsta")
            Me.columnstavka_dug = MyBase.Columns("stavka_dug")
            Me.columnkamata_opis = MyBase.Columns("kamata_opis")
            Me.columnkamata_datum_od = MyBase.Columns("kamata_datum_od")
            Me.columnkamata_datum_do = MyBase.Columns("kamata_datum_do")
            Me.columnkamata_dana = MyBase.Columns("kamata_dana")
            Me.columnkamata_glavnica = MyBase.Columns("kamata_glavnica")
            Me.columnkamata_kamata = MyBase.Columns("kamata_kamata")
            Me.columnkamata_oznaka = MyBase.Columns("kamata_oznaka")
            Me.columnkamata_oznaka1 = MyBase.Columns("kamata_oznaka1")
            Me.columnkamata_stopa = MyBase.Columns("kamata_stopa")
            Me.columnkamata_tip = MyBase.Columns("kamata_tip")
            Me.columnkamata_tip1 = MyBase.Columns("kamata_tip1")
            Me.columnkamata_poz = MyBase.Columns("kamata_poz")
            Me.columnkamata_dug = MyBase.Columns("kamata_dug")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnobracun_id = New Global.System.Data.DataColumn("obracun_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobracun_id)
            Me.columnobracun_naziv = New Global.System.Data.DataColumn("obracun_naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobracun_naziv)
            Me.columnobracun_datum = New Global.System.Data.DataColumn("obracun_datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobracun_datum)
            Me.columnobracun_glavnica = New Global.System.Data.DataColumn("obracun_glavnica", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobracun_glavnica)
            Me.columnobracun_kamata = New Global.System.Data.DataColumn("obracun_kamata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobracun_kamata)
            Me.columnobracun_dug = New Global.System.Data.DataColumn("obracun_dug", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobracun_dug)
            Me.columnobracun_duznik_naziv = New Global.System.Data.DataColumn("obracun_duznik_naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobracun_duznik_naziv)
            Me.columnobracun_duznik_adresa = New Global.System.Data.DataColumn("obracun_duznik_adresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobracun_duznik_adresa)
            Me.columnobracun_duznik_mjesto = New Global.System.Data.DataColumn("obracun_duznik_mjesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobracun_duznik_mjesto)
            Me.columnobracun_duznik_oib = New Global.System.Data.DataColumn("obracun_duznik_oib", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobracun_duznik_oib)
            Me.columnstavka_id = New Global.System.Data.DataColumn("stavka_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstavka_id)
            Me.columnstavka_datum_od = New Global.System.Data.DataColumn("stavka_datum_od", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstavka_datum_od)
            Me.columnstavka_datum_do = New Global.System.Data.DataColumn("stavka_datum_do", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstavka_datum_do)
            Me.columnstavka_opis = New Global.System.Data.DataColumn("stavka_opis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstavka_opis)
            Me.columnstavka_glavnica = New Global.System.Data.DataColumn("stavka_glavnica", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstavka_glavnica)
            Me.columnstavka_glavnica_preostalo = New Global.System.Data.DataColumn("stavka_glavnica_preostalo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstavka_glavnica_preostalo)
            Me.columnstavka_kamata = New Global.System.Data.DataColumn("stavka_kamata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstavka_kamata)
            Me.columnstavka_vrsta = New Global.System.Data.DataColumn("stavka_vrsta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstavka_vrsta)
            Me.columnstavka_dug = New Global.System.Data.DataColumn("stavka_dug", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstavka_dug)
            Me.columnkamata_opis = New Global.System.Data.DataColumn("kamata_opis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_opis)
            Me.columnkamata_datum_od = New Global.System.Data.DataColumn("kamata_datum_od", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_datum_od)
            Me.columnkamata_datum_do = New Global.System.Data.DataColumn("kamata_datum_do", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_datum_do)
            Me.columnkamata_dana = New Global.System.Data.DataColumn("kamata_dana", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_dana)
            Me.columnkamata_glavnica = New Global.System.Data.DataColumn("kamata_glavnica", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_glavnica)
            Me.columnkamata_kamata = New Global.System.Data.DataColumn("kamata_kamata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_kamata)
            Me.columnkamata_oznaka = New Global.System.Data.DataColumn("kamata_oznaka", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_oznaka)
            Me.columnkamata_oznaka1 = New Global.System.Data.DataColumn("kamata_oznaka1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_oznaka1)
            Me.columnkamata_stopa = New Global.System.Data.DataColumn("kamata_stopa", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_stopa)
            Me.columnkamata_tip = New Global.System.Data.DataColumn("kamata_tip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_tip)
            Me.columnkamata_tip1 = New Global.System.Data.DataColumn("kamata_tip1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_tip1)
            Me.columnkamata_poz = New Global.System.Data.DataColumn("kamata_poz", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_poz)
            Me.columnkamata_dug = New Global.System.Data.DataColumn("kamata_dug", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkamata_dug)
            Me.columnobracun_naziv.Caption = "Column1"
            Me.columnobracun_datum.Caption = "Column1"
            Me.columnstavka_id.Caption = "Column1"
            Me.columnstavka_datum_od.Caption = "Column1"
            Me.columnstavka_datum_do.Caption = "Column1"
            Me.columnstavka_opis.Caption = "Column1"
            Me.columnstavka_glavnica.Caption = "Column1"
            Me.columnstavka_kamata.Caption = "Column1"
            Me.columnkamata_opis.Caption = "Column1"
            Me.columnkamata_datum_od.Caption = "Column1"
            Me.columnkamata_datum_do.Caption = "Column1"
            Me.columnkamata_dana.Caption = "Column1"
            Me.columnkamata_glavnica.Caption = "Column1"
            Me.columnkamata_kamata.Caption = "Column1"
            Me.columnkamata_oznaka.Caption = "Column1"
            Me.columnkamata_oznaka1.Caption = "Column1"
            Me.columnkamata_stopa.Caption = "Column1"
            Me.columnkamata_tip.Caption = "Column1"
            Me.columnkamata_tip1.Caption = "Column1"
            Me.columnkamata_poz.Caption = "Column1"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewobracunRow() As obracunRow
            Return CType(Me.NewRow,obracunRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New obracunRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(obracunRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.obracunRowChangedEvent) Is Nothing) Then
                RaiseEvent obracunRowChanged(Me, New obracunRowChangeEvent(CType(e.Row,obracunRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.obracunRowChangingEvent) Is Nothing) Then
                RaiseEvent obracunRowChanging(Me, New obracunRowChangeEvent(CType(e.Row,obracunRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.obracunRowDeletedEvent) Is Nothing) Then
                RaiseEvent obracunRowDeleted(Me, New obracunRowChangeEvent(CType(e.Row,obracunRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.obracunRowDeletingEvent) Is Nothing) Then
                RaiseEvent obracunRowDeleting(Me, New obracunRowChangeEvent(CType(e.Row,obracunRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveobracunRow(ByVal row As obracunRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As ReportDataSet = New ReportDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "obracunDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class obracunRow
        Inherits Global.System.Data.DataRow
        
        Private tableobracun As obracunDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableobracun = CType(Me.Table,obracunDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obracun_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableobracun.obracun_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obracun_id' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.obracun_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obracun_naziv() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.obracun_nazivColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obracun_naziv' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.obracun_nazivColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obracun_datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tableobracun.obracun_datumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obracun_datum' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.obracun_datumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obracun_glavnica() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.obracun_glavnicaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obracun_glavnica' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.obracun_glavnicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obracun_kamata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.obracun_kamataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obracun_kamata' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.obracun_kamataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obracun_dug() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.obracun_dugColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obracun_dug' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.obracun_dugColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obracun_duznik_naziv() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.obracun_duznik_nazivColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obracun_duznik_naziv' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.obracun_duznik_nazivColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obracun_duznik_adresa() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.obracun_duznik_adresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obracun_duznik_adresa' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.obracun_duznik_adresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obracun_duznik_mjesto() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.obracun_duznik_mjestoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obracun_duznik_mjesto' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.obracun_duznik_mjestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obracun_duznik_oib() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.obracun_duznik_oibColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obracun_duznik_oib' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.obracun_duznik_oibColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stavka_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableobracun.stavka_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stavka_id' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.stavka_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stavka_datum_od() As Date
            Get
                Try 
                    Return CType(Me(Me.tableobracun.stavka_datum_odColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stavka_datum_od' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.stavka_datum_odColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stavka_datum_do() As Date
            Get
                Try 
                    Return CType(Me(Me.tableobracun.stavka_datum_doColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stavka_datum_do' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.stavka_datum_doColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stavka_opis() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.stavka_opisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stavka_opis' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.stavka_opisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stavka_glavnica() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.stavka_glavnicaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stavka_glavnica' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.stavka_glavnicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stavka_glavnica_preostalo() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.stavka_glavnica_preostaloColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stavka_glavnica_preostalo' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.stavka_glavnica_preostaloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stavka_kamata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.stavka_kamataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stavka_kamata' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.stavka_kamataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stavka_vrsta() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.stavka_vrstaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stavka_vrsta' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.stavka_vrstaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stavka_dug() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.stavka_dugColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stavka_dug' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.stavka_dugColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_opis() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_opisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_opis' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_opisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_datum_od() As Date
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_datum_odColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_datum_od' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_datum_odColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_datum_do() As Date
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_datum_doColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_datum_do' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_datum_doColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_dana() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_danaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_dana' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_danaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_glavnica() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_glavnicaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_glavnica' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_glavnicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_kamata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_kamataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_kamata' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_kamataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_oznaka() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_oznakaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_oznaka' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_oznakaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_oznaka1() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_oznaka1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_oznaka1' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_oznaka1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_stopa() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_stopaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_stopa' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_stopaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_tip() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_tipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_tip' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_tipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_tip1() As String
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_tip1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_tip1' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_tip1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_poz() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_pozColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_poz' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_pozColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property kamata_dug() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableobracun.kamata_dugColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'kamata_dug' in table 'obracun' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableobracun.kamata_dugColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobracun_idNull() As Boolean
            Return Me.IsNull(Me.tableobracun.obracun_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobracun_idNull()
            Me(Me.tableobracun.obracun_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobracun_nazivNull() As Boolean
            Return Me.IsNull(Me.tableobracun.obracun_nazivColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobracun_nazivNull()
            Me(Me.tableobracun.obracun_nazivColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobracun_datumNull() As Boolean
            Return Me.IsNull(Me.tableobracun.obracun_datumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobracun_datumNull()
            Me(Me.tableobracun.obracun_datumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobracun_glavnicaNull() As Boolean
            Return Me.IsNull(Me.tableobracun.obracun_glavnicaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobracun_glavnicaNull()
            Me(Me.tableobracun.obracun_glavnicaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobracun_kamataNull() As Boolean
            Return Me.IsNull(Me.tableobracun.obracun_kamataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobracun_kamataNull()
            Me(Me.tableobracun.obracun_kamataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobracun_dugNull() As Boolean
            Return Me.IsNull(Me.tableobracun.obracun_dugColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobracun_dugNull()
            Me(Me.tableobracun.obracun_dugColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobracun_duznik_nazivNull() As Boolean
            Return Me.IsNull(Me.tableobracun.obracun_duznik_nazivColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobracun_duznik_nazivNull()
            Me(Me.tableobracun.obracun_duznik_nazivColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobracun_duznik_adresaNull() As Boolean
            Return Me.IsNull(Me.tableobracun.obracun_duznik_adresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobracun_duznik_adresaNull()
            Me(Me.tableobracun.obracun_duznik_adresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobracun_duznik_mjestoNull() As Boolean
            Return Me.IsNull(Me.tableobracun.obracun_duznik_mjestoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobracun_duznik_mjestoNull()
            Me(Me.tableobracun.obracun_duznik_mjestoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobracun_duznik_oibNull() As Boolean
            Return Me.IsNull(Me.tableobracun.obracun_duznik_oibColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobracun_duznik_oibNull()
            Me(Me.tableobracun.obracun_duznik_oibColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstavka_idNull() As Boolean
            Return Me.IsNull(Me.tableobracun.stavka_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstavka_idNull()
            Me(Me.tableobracun.stavka_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstavka_datum_odNull() As Boolean
            Return Me.IsNull(Me.tableobracun.stavka_datum_odColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstavka_datum_odNull()
            Me(Me.tableobracun.stavka_datum_odColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstavka_datum_doNull() As Boolean
            Return Me.IsNull(Me.tableobracun.stavka_datum_doColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstavka_datum_doNull()
            Me(Me.tableobracun.stavka_datum_doColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstavka_opisNull() As Boolean
            Return Me.IsNull(Me.tableobracun.stavka_opisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstavka_opisNull()
            Me(Me.tableobracun.stavka_opisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstavka_glavnicaNull() As Boolean
            Return Me.IsNull(Me.tableobracun.stavka_glavnicaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstavka_glavnicaNull()
            Me(Me.tableobracun.stavka_glavnicaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstavka_glavnica_preostaloNull() As Boolean
            Return Me.IsNull(Me.tableobracun.stavka_glavnica_preostaloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstavka_glavnica_preostaloNull()
            Me(Me.tableobracun.stavka_glavnica_preostaloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstavka_kamataNull() As Boolean
            Return Me.IsNull(Me.tableobracun.stavka_kamataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstavka_kamataNull()
            Me(Me.tableobracun.stavka_kamataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstavka_vrstaNull() As Boolean
            Return Me.IsNull(Me.tableobracun.stavka_vrstaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstavka_vrstaNull()
            Me(Me.tableobracun.stavka_vrstaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstavka_dugNull() As Boolean
            Return Me.IsNull(Me.tableobracun.stavka_dugColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstavka_dugNull()
            Me(Me.tableobracun.stavka_dugColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_opisNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_opisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_opisNull()
            Me(Me.tableobracun.kamata_opisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_datum_odNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_datum_odColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_datum_odNull()
            Me(Me.tableobracun.kamata_datum_odColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_datum_doNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_datum_doColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_datum_doNull()
            Me(Me.tableobracun.kamata_datum_doColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_danaNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_danaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_danaNull()
            Me(Me.tableobracun.kamata_danaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_glavnicaNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_glavnicaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_glavnicaNull()
            Me(Me.tableobracun.kamata_glavnicaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_kamataNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_kamataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_kamataNull()
            Me(Me.tableobracun.kamata_kamataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_oznakaNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_oznakaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_oznakaNull()
            Me(Me.tableobracun.kamata_oznakaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_oznaka1Null() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_oznaka1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_oznaka1Null()
            Me(Me.tableobracun.kamata_oznaka1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_stopaNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_stopaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_stopaNull()
            Me(Me.tableobracun.kamata_stopaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_tipNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_tipColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_tipNull()
            Me(Me.tableobracun.kamata_tipColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_tip1Null() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_tip1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_tip1Null()
            Me(Me.tableobracun.kamata_tip1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_pozNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_pozColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_pozNull()
            Me(Me.tableobracun.kamata_pozColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iskamata_dugNull() As Boolean
            Return Me.IsNull(Me.tableobracun.kamata_dugColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setkamata_dugNull()
            Me(Me.tableobracun.kamata_dugColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class obracunRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As obracunRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As obracunRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As obracunRow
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
