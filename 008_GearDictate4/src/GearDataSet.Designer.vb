Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("GearDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class GearDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableGPDI As GPDIDataTable
    
    Private tableGPBT As GPBTDataTable
    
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
            If (Not (ds.Tables("GPDI")) Is Nothing) Then
                MyBase.Tables.Add(New GPDIDataTable(ds.Tables("GPDI")))
            End If
            If (Not (ds.Tables("GPBT")) Is Nothing) Then
                MyBase.Tables.Add(New GPBTDataTable(ds.Tables("GPBT")))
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
    Public ReadOnly Property GPDI() As GPDIDataTable
        Get
            Return Me.tableGPDI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GPBT() As GPBTDataTable
        Get
            Return Me.tableGPBT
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
        Dim cln As GearDataSet = CType(MyBase.Clone,GearDataSet)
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
            If (Not (ds.Tables("GPDI")) Is Nothing) Then
                MyBase.Tables.Add(New GPDIDataTable(ds.Tables("GPDI")))
            End If
            If (Not (ds.Tables("GPBT")) Is Nothing) Then
                MyBase.Tables.Add(New GPBTDataTable(ds.Tables("GPBT")))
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
        Me.tableGPDI = CType(MyBase.Tables("GPDI"),GPDIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGPDI) Is Nothing) Then
                Me.tableGPDI.InitVars
            End If
        End If
        Me.tableGPBT = CType(MyBase.Tables("GPBT"),GPBTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGPBT) Is Nothing) Then
                Me.tableGPBT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "GearDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/GearDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableGPDI = New GPDIDataTable
        MyBase.Tables.Add(Me.tableGPDI)
        Me.tableGPBT = New GPBTDataTable
        MyBase.Tables.Add(Me.tableGPBT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGPDI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGPBT() As Boolean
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
        Dim ds As GearDataSet = New GearDataSet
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
    
    Public Delegate Sub GPDIRowChangeEventHandler(ByVal sender As Object, ByVal e As GPDIRowChangeEvent)
    
    Public Delegate Sub GPBTRowChangeEventHandler(ByVal sender As Object, ByVal e As GPBTRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class GPDIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnszBeginDateTime As Global.System.Data.DataColumn
        
        Private columnszCreateDateTime As Global.System.Data.DataColumn
        
        Private columnszModifiedDateTime As Global.System.Data.DataColumn
        
        Private columnlLengthSeconds As Global.System.Data.DataColumn
        
        Private columnlInAuthorSeconds As Global.System.Data.DataColumn
        
        Private columnszAuthorID As Global.System.Data.DataColumn
        
        Private columnszAuthorName As Global.System.Data.DataColumn
        
        Private columnszWorkType As Global.System.Data.DataColumn
        
        Private columnszWorktypeName As Global.System.Data.DataColumn
        
        Private columnszAccount As Global.System.Data.DataColumn
        
        Private columnszLocation As Global.System.Data.DataColumn
        
        Private columnszDepartment As Global.System.Data.DataColumn
        
        Private columnszIdentifier As Global.System.Data.DataColumn
        
        Private columnszUID1 As Global.System.Data.DataColumn
        
        Private columnszUID2 As Global.System.Data.DataColumn
        
        Private columnszUID3 As Global.System.Data.DataColumn
        
        Private columnszUID4 As Global.System.Data.DataColumn
        
        Private columnszUID5 As Global.System.Data.DataColumn
        
        Private columnbPriority As Global.System.Data.DataColumn
        
        Private columnbCompleted As Global.System.Data.DataColumn
        
        Private columnbArchived As Global.System.Data.DataColumn
        
        Private columnbConverted As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GPDI"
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
        Public ReadOnly Property szBeginDateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszBeginDateTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szCreateDateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszCreateDateTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szModifiedDateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszModifiedDateTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lLengthSecondsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlLengthSeconds
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lInAuthorSecondsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlInAuthorSeconds
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szAuthorIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszAuthorID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szAuthorNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszAuthorName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szWorkTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszWorkType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szWorktypeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszWorktypeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szAccountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszAccount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szLocationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszLocation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szDepartmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszDepartment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szIdentifierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszIdentifier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szUID1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnszUID1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szUID2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnszUID2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szUID3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnszUID3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szUID4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnszUID4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property szUID5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnszUID5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property bPriorityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbPriority
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property bCompletedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbCompleted
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property bArchivedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbArchived
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property bConvertedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbConverted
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GPDIRow
            Get
                Return CType(Me.Rows(index),GPDIRow)
            End Get
        End Property
        
        Public Event GPDIRowChanging As GPDIRowChangeEventHandler
        
        Public Event GPDIRowChanged As GPDIRowChangeEventHandler
        
        Public Event GPDIRowDeleting As GPDIRowChangeEventHandler
        
        Public Event GPDIRowDeleted As GPDIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGPDIRow(ByVal row As GPDIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGPDIRow( _
                    ByVal szBeginDateTime As String,  _
                    ByVal szCreateDateTime As String,  _
                    ByVal szModifiedDateTime As String,  _
                    ByVal lLengthSeconds As Integer,  _
                    ByVal lInAuthorSeconds As Integer,  _
                    ByVal szAuthorID As String,  _
                    ByVal szAuthorName As String,  _
                    ByVal szWorkType As String,  _
                    ByVal szWorktypeName As String,  _
                    ByVal szAccount As String,  _
                    ByVal szLocation As String,  _
                    ByVal szDepartment As String,  _
                    ByVal szIdentifier As String,  _
                    ByVal szUID1 As String,  _
                    ByVal szUID2 As String,  _
                    ByVal szUID3 As String,  _
                    ByVal szUID4 As String,  _
                    ByVal szUID5 As String,  _
                    ByVal bPriority As Boolean,  _
                    ByVal bCompleted As Boolean,  _
                    ByVal bArchived As Boolean,  _
                    ByVal bConverted As Boolean) As GPDIRow
            Dim rowGPDIRow As GPDIRow = CType(Me.NewRow,GPDIRow)
            Dim columnValuesArray() As Object = New Object() {szBeginDateTime, szCreateDateTime, szModifiedDateTime, lLengthSeconds, lInAuthorSeconds, szAuthorID, szAuthorName, szWorkType, szWorktypeName, szAccount, szLocation, szDepartment, szIdentifier, szUID1, szUID2, szUID3, szUID4, szUID5, bPriority, bCompleted, bArchived, bConverted}
            rowGPDIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGPDIRow)
            Return rowGPDIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GPDIDataTable = CType(MyBase.Clone,GPDIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GPDIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnszBeginDateTime = MyBase.Columns("szBeginDateTime")
            Me.columnszCreateDateTime = MyBase.Columns("szCreateDateTime")
            Me.columnszModifiedDateTime = MyBase.Columns("szModifiedDateTime")
            Me.columnlLengthSeconds = MyBase.Columns("lLengthSeconds")
            Me.columnlInAuthorSeconds = MyBase.Columns("lInAuthorSeconds")
            Me.columnszAuthorID = MyBase.Columns("szAuthorID")
            Me.columnszAuthorName = MyBase.Columns("szAuthorName")
            Me.columnszWorkType = MyBase.Columns("szWorktype")
            Me.columnszWorktypeName = MyBase.Columns("szWorktypeName")
            Me.columnszAccount = MyBase.Columns("szAccount")
            Me.columnszLocation = MyBase.Columns("szLocation")
            Me.columnszDepartment = MyBase.Columns("szDepartment")
            Me.columnszIdentifier = MyBase.Columns("szIdentifier")
            Me.columnszUID1 = MyBase.Columns("szUID1")
            Me.columnszUID2 = MyBase.Columns("szUID2")
            Me.columnszUID3 = MyBase.Columns("szUID3")
            Me.columnszUID4 = MyBase.Columns("szUID4")
            Me.columnszUID5 = MyBase.Columns("szUID5")
            Me.columnbPriority = MyBase.Columns("bPriority")
            Me.columnbCompleted = MyBase.Columns("bCompleted")
            Me.columnbArchived = MyBase.Columns("bArchived")
            Me.columnbConverted = MyBase.Columns("bConverted")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnszBeginDateTime = New Global.System.Data.DataColumn("szBeginDateTime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszBeginDateTime)
            Me.columnszCreateDateTime = New Global.System.Data.DataColumn("szCreateDateTime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszCreateDateTime)
            Me.columnszModifiedDateTime = New Global.System.Data.DataColumn("szModifiedDateTime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszModifiedDateTime)
            Me.columnlLengthSeconds = New Global.System.Data.DataColumn("lLengthSeconds", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlLengthSeconds)
            Me.columnlInAuthorSeconds = New Global.System.Data.DataColumn("lInAuthorSeconds", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlInAuthorSeconds)
            Me.columnszAuthorID = New Global.System.Data.DataColumn("szAuthorID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszAuthorID)
            Me.columnszAuthorName = New Global.System.Data.DataColumn("szAuthorName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszAuthorName)
            Me.columnszWorkType = New Global.System.Data.DataColumn("szWorktype", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnszWorkType.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "szWorkType")
            Me.columnszWorkType.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "szWorkTypeColumn")
            Me.columnszWorkType.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnszWorkType")
            Me.columnszWorkType.ExtendedProperties.Add("Generator_UserColumnName", "szWorktype")
            MyBase.Columns.Add(Me.columnszWorkType)
            Me.columnszWorktypeName = New Global.System.Data.DataColumn("szWorktypeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszWorktypeName)
            Me.columnszAccount = New Global.System.Data.DataColumn("szAccount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszAccount)
            Me.columnszLocation = New Global.System.Data.DataColumn("szLocation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszLocation)
            Me.columnszDepartment = New Global.System.Data.DataColumn("szDepartment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszDepartment)
            Me.columnszIdentifier = New Global.System.Data.DataColumn("szIdentifier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszIdentifier)
            Me.columnszUID1 = New Global.System.Data.DataColumn("szUID1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszUID1)
            Me.columnszUID2 = New Global.System.Data.DataColumn("szUID2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszUID2)
            Me.columnszUID3 = New Global.System.Data.DataColumn("szUID3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszUID3)
            Me.columnszUID4 = New Global.System.Data.DataColumn("szUID4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszUID4)
            Me.columnszUID5 = New Global.System.Data.DataColumn("szUID5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszUID5)
            Me.columnbPriority = New Global.System.Data.DataColumn("bPriority", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbPriority)
            Me.columnbCompleted = New Global.System.Data.DataColumn("bCompleted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbCompleted)
            Me.columnbArchived = New Global.System.Data.DataColumn("bArchived", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbArchived)
            Me.columnbConverted = New Global.System.Data.DataColumn("bConverted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbConverted)
            Me.columnszBeginDateTime.AllowDBNull = false
            Me.columnszBeginDateTime.DefaultValue = CType("",String)
            Me.columnszBeginDateTime.MaxLength = 26
            Me.columnszCreateDateTime.AllowDBNull = false
            Me.columnszCreateDateTime.DefaultValue = CType("",String)
            Me.columnszCreateDateTime.MaxLength = 26
            Me.columnszModifiedDateTime.AllowDBNull = false
            Me.columnszModifiedDateTime.DefaultValue = CType("",String)
            Me.columnszModifiedDateTime.MaxLength = 26
            Me.columnlLengthSeconds.AllowDBNull = false
            Me.columnlLengthSeconds.DefaultValue = CType(0,Integer)
            Me.columnlInAuthorSeconds.AllowDBNull = false
            Me.columnlInAuthorSeconds.DefaultValue = CType(0,Integer)
            Me.columnszAuthorID.AllowDBNull = false
            Me.columnszAuthorID.DefaultValue = CType("",String)
            Me.columnszAuthorID.MaxLength = 15
            Me.columnszAuthorName.AllowDBNull = false
            Me.columnszAuthorName.DefaultValue = CType("",String)
            Me.columnszAuthorName.MaxLength = 80
            Me.columnszWorkType.AllowDBNull = false
            Me.columnszWorkType.DefaultValue = CType("",String)
            Me.columnszWorkType.MaxLength = 15
            Me.columnszWorktypeName.AllowDBNull = false
            Me.columnszWorktypeName.DefaultValue = CType("",String)
            Me.columnszWorktypeName.MaxLength = 80
            Me.columnszAccount.AllowDBNull = false
            Me.columnszAccount.DefaultValue = CType("",String)
            Me.columnszAccount.MaxLength = 15
            Me.columnszLocation.AllowDBNull = false
            Me.columnszLocation.DefaultValue = CType("",String)
            Me.columnszLocation.MaxLength = 15
            Me.columnszDepartment.AllowDBNull = false
            Me.columnszDepartment.DefaultValue = CType("",String)
            Me.columnszDepartment.MaxLength = 15
            Me.columnszIdentifier.AllowDBNull = false
            Me.columnszIdentifier.DefaultValue = CType("",String)
            Me.columnszIdentifier.MaxLength = 15
            Me.columnszUID1.AllowDBNull = false
            Me.columnszUID1.DefaultValue = CType("",String)
            Me.columnszUID1.MaxLength = 15
            Me.columnszUID2.AllowDBNull = false
            Me.columnszUID2.DefaultValue = CType("",String)
            Me.columnszUID2.MaxLength = 15
            Me.columnszUID3.AllowDBNull = false
            Me.columnszUID3.DefaultValue = CType("",String)
            Me.columnszUID3.MaxLength = 15
            Me.columnszUID4.AllowDBNull = false
            Me.columnszUID4.DefaultValue = CType("",String)
            Me.columnszUID4.MaxLength = 15
            Me.columnszUID5.AllowDBNull = false
            Me.columnszUID5.DefaultValue = CType("",String)
            Me.columnszUID5.MaxLength = 15
            Me.columnbPriority.AllowDBNull = false
            Me.columnbPriority.DefaultValue = CType(false,Boolean)
            Me.columnbCompleted.AllowDBNull = false
            Me.columnbCompleted.DefaultValue = CType(false,Boolean)
            Me.columnbArchived.AllowDBNull = false
            Me.columnbArchived.DefaultValue = CType(false,Boolean)
            Me.columnbConverted.AllowDBNull = false
            Me.columnbConverted.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGPDIRow() As GPDIRow
            Return CType(Me.NewRow,GPDIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GPDIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GPDIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GPDIRowChangedEvent) Is Nothing) Then
                RaiseEvent GPDIRowChanged(Me, New GPDIRowChangeEvent(CType(e.Row,GPDIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GPDIRowChangingEvent) Is Nothing) Then
                RaiseEvent GPDIRowChanging(Me, New GPDIRowChangeEvent(CType(e.Row,GPDIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GPDIRowDeletedEvent) Is Nothing) Then
                RaiseEvent GPDIRowDeleted(Me, New GPDIRowChangeEvent(CType(e.Row,GPDIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GPDIRowDeletingEvent) Is Nothing) Then
                RaiseEvent GPDIRowDeleting(Me, New GPDIRowChangeEvent(CType(e.Row,GPDIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGPDIRow(ByVal row As GPDIRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As GearDataSet = New GearDataSet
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
            attribute2.FixedValue = "GPDIDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class GPBTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnszNote As Global.System.Data.DataColumn
        
        Private columnlOffset As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GPBT"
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
        Public ReadOnly Property szNoteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnszNote
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lOffsetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlOffset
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GPBTRow
            Get
                Return CType(Me.Rows(index),GPBTRow)
            End Get
        End Property
        
        Public Event GPBTRowChanging As GPBTRowChangeEventHandler
        
        Public Event GPBTRowChanged As GPBTRowChangeEventHandler
        
        Public Event GPBTRowDeleting As GPBTRowChangeEventHandler
        
        Public Event GPBTRowDeleted As GPBTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGPBTRow(ByVal row As GPBTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGPBTRow(ByVal szNote As String, ByVal lOffset As Integer) As GPBTRow
            Dim rowGPBTRow As GPBTRow = CType(Me.NewRow,GPBTRow)
            Dim columnValuesArray() As Object = New Object() {szNote, lOffset}
            rowGPBTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGPBTRow)
            Return rowGPBTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBylOffset(ByVal lOffset As Integer) As GPBTRow
            Return CType(Me.Rows.Find(New Object() {lOffset}),GPBTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GPBTDataTable = CType(MyBase.Clone,GPBTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GPBTDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnszNote = MyBase.Columns("szNote")
            Me.columnlOffset = MyBase.Columns("lOffset")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnszNote = New Global.System.Data.DataColumn("szNote", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszNote)
            Me.columnlOffset = New Global.System.Data.DataColumn("lOffset", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlOffset)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnlOffset}, true))
            Me.columnszNote.AllowDBNull = false
            Me.columnszNote.DefaultValue = CType("",String)
            Me.columnszNote.MaxLength = 512
            Me.columnlOffset.AllowDBNull = false
            Me.columnlOffset.Unique = true
            Me.columnlOffset.DefaultValue = CType(0,Integer)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGPBTRow() As GPBTRow
            Return CType(Me.NewRow,GPBTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GPBTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GPBTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GPBTRowChangedEvent) Is Nothing) Then
                RaiseEvent GPBTRowChanged(Me, New GPBTRowChangeEvent(CType(e.Row,GPBTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GPBTRowChangingEvent) Is Nothing) Then
                RaiseEvent GPBTRowChanging(Me, New GPBTRowChangeEvent(CType(e.Row,GPBTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GPBTRowDeletedEvent) Is Nothing) Then
                RaiseEvent GPBTRowDeleted(Me, New GPBTRowChangeEvent(CType(e.Row,GPBTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GPBTRowDeletingEvent) Is Nothing) Then
                RaiseEvent GPBTRowDeleting(Me, New GPBTRowChangeEvent(CType(e.Row,GPBTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGPBTRow(ByVal row As GPBTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As GearDataSet = New GearDataSet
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
            attribute2.FixedValue = "GPBTDataTable"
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
    Partial Public Class GPDIRow
        Inherits Global.System.Data.DataRow
        
        Private tableGPDI As GPDIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGPDI = CType(Me.Table,GPDIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szBeginDateTime() As String
            Get
                Return CType(Me(Me.tableGPDI.szBeginDateTimeColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szBeginDateTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szCreateDateTime() As String
            Get
                Return CType(Me(Me.tableGPDI.szCreateDateTimeColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szCreateDateTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szModifiedDateTime() As String
            Get
                Return CType(Me(Me.tableGPDI.szModifiedDateTimeColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szModifiedDateTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lLengthSeconds() As Integer
            Get
                Return CType(Me(Me.tableGPDI.lLengthSecondsColumn),Integer)
            End Get
            Set
                Me(Me.tableGPDI.lLengthSecondsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lInAuthorSeconds() As Integer
            Get
                Return CType(Me(Me.tableGPDI.lInAuthorSecondsColumn),Integer)
            End Get
            Set
                Me(Me.tableGPDI.lInAuthorSecondsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szAuthorID() As String
            Get
                Return CType(Me(Me.tableGPDI.szAuthorIDColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szAuthorIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szAuthorName() As String
            Get
                Return CType(Me(Me.tableGPDI.szAuthorNameColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szAuthorNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szWorkType() As String
            Get
                Return CType(Me(Me.tableGPDI.szWorkTypeColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szWorkTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szWorktypeName() As String
            Get
                Return CType(Me(Me.tableGPDI.szWorktypeNameColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szWorktypeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szAccount() As String
            Get
                Return CType(Me(Me.tableGPDI.szAccountColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szAccountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szLocation() As String
            Get
                Return CType(Me(Me.tableGPDI.szLocationColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szLocationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szDepartment() As String
            Get
                Return CType(Me(Me.tableGPDI.szDepartmentColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szDepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szIdentifier() As String
            Get
                Return CType(Me(Me.tableGPDI.szIdentifierColumn),String)
            End Get
            Set
                Me(Me.tableGPDI.szIdentifierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szUID1() As String
            Get
                Return CType(Me(Me.tableGPDI.szUID1Column),String)
            End Get
            Set
                Me(Me.tableGPDI.szUID1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szUID2() As String
            Get
                Return CType(Me(Me.tableGPDI.szUID2Column),String)
            End Get
            Set
                Me(Me.tableGPDI.szUID2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szUID3() As String
            Get
                Return CType(Me(Me.tableGPDI.szUID3Column),String)
            End Get
            Set
                Me(Me.tableGPDI.szUID3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szUID4() As String
            Get
                Return CType(Me(Me.tableGPDI.szUID4Column),String)
            End Get
            Set
                Me(Me.tableGPDI.szUID4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szUID5() As String
            Get
                Return CType(Me(Me.tableGPDI.szUID5Column),String)
            End Get
            Set
                Me(Me.tableGPDI.szUID5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property bPriority() As Boolean
            Get
                Return CType(Me(Me.tableGPDI.bPriorityColumn),Boolean)
            End Get
            Set
                Me(Me.tableGPDI.bPriorityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property bCompleted() As Boolean
            Get
                Return CType(Me(Me.tableGPDI.bCompletedColumn),Boolean)
            End Get
            Set
                Me(Me.tableGPDI.bCompletedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property bArchived() As Boolean
            Get
                Return CType(Me(Me.tableGPDI.bArchivedColumn),Boolean)
            End Get
            Set
                Me(Me.tableGPDI.bArchivedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property bConverted() As Boolean
            Get
                Return CType(Me(Me.tableGPDI.bConvertedColumn),Boolean)
            End Get
            Set
                Me(Me.tableGPDI.bConvertedColumn) = value
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GPBTRow
        Inherits Global.System.Data.DataRow
        
        Private tableGPBT As GPBTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGPBT = CType(Me.Table,GPBTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property szNote() As String
            Get
                Return CType(Me(Me.tableGPBT.szNoteColumn),String)
            End Get
            Set
                Me(Me.tableGPBT.szNoteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lOffset() As Integer
            Get
                Return CType(Me(Me.tableGPBT.lOffsetColumn),Integer)
            End Get
            Set
                Me(Me.tableGPBT.lOffsetColumn) = value
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GPDIRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GPDIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GPDIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GPDIRow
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GPBTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GPBTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GPBTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GPBTRow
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
