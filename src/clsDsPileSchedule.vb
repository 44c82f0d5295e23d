' Defines a typed DataSet holding a table named PileSchedule, plus the event-argument and typed
' row classes for that table. The normal constructor and InitializeDerivedDataSet build the
' structure through InitClass. The serialization constructor, Clone and ReadXmlSerializable
' rebuild it from stored schema or XML and then call InitVars, so the cached dtPileSchedule field
' points at whichever table now carries that name. SchemaChanged refreshes that cache when tables
' or relations are removed. Rows expose typed column accessors that reach their columns through
' the owning table.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml
Friend Class clsDsPileSchedule
    Inherits DataSet
    
    ''' <summary>
    ''' Cached reference to the table named PileSchedule in Tables. Every path that replaces or
    ''' reloads tables must refresh it through InitVars, or the PileSchedule property returns a
    ''' stale reference or Nothing.
    ''' </summary>
    Private dtPileSchedule As clsDBPileSchedule.clsDtPileSchedule
    
    ''' <summary>
    ''' Starts as IncludeSchema. Clone copies this value onto its copy, and InitClass sets it again
    ''' explicitly.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    Public Delegate Sub PileScheduleRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDBPileSchedule.clsDtPileScheduleRowChangeEventArgs)
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass so the table is created and registered as one
        ' initialization step.
        Me.BeginInit
        Me.InitClass
        ' The same handler watches both collections. It is attached only after InitClass has added
        ' the table.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' When the data is in binary format, only the cached field is bound. Passing false to
        ' InitVars skips calling the table's own InitVars.
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema arrives as a string under the key XmlSchema and is parsed in both branches
        ' below.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With an included schema, the code parses it into a scratch DataSet. It then wraps that
        ' set's PileSchedule table in the typed table class, copies the set-level properties, and
        ' merges with MissingSchemaAction.Add so any other tables are also kept. Otherwise the
        ' schema is read straight into this set.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("PileSchedule")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBPileSchedule.clsDtPileSchedule(ds.Tables("PileSchedule")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            ' Rebinds dtPileSchedule to the typed table added above and initializes that table.
            Me.InitVars
        Else
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, so incoming rows have columns to
        ' land in.
        Me.GetSerializationData(info, context)
        ' These handlers are attached last, so table changes made during reconstruction do not
        ' reach SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PileSchedule() As clsDBPileSchedule.clsDtPileSchedule
        Get
            ' Returns Nothing when no table named PileSchedule exists in Tables.
            Return Me.dtPileSchedule
        End Get
    End Property
    
    <System.ComponentModel.BrowsableAttribute(true),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            ' The value is backed by a field, which lets Clone copy it onto the new instance.
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            ' These shadowing properties return the base collections unchanged. They exist only to
            ' mark the collections Hidden for designer serialization.
            Return MyBase.Tables
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Rebuilds the default structure through InitClass inside BeginInit and EndInit.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Overrides Function Clone() As DataSet
        ' The base clone has its own table objects, so the copy's cached field must be rebound
        ' through InitVars before use.
        Dim cln As clsDsPileSchedule = CType(MyBase.Clone,clsDsPileSchedule)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning false keeps Tables, and Relations below, out of designer serialization.
        Return false
    End Function
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        ' Mirrors the IncludeSchema branch of the serialization constructor, but for XML. Reset
        ' first clears the current tables, then ReadXml loads schema and data together into the
        ' scratch set.
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("PileSchedule")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBPileSchedule.clsDtPileSchedule(ds.Tables("PileSchedule")))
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
            ' Without an included schema, the reader is loaded into the existing structure and the
            ' cached field is rebound afterwards.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' Writes this set's schema to an in-memory XSD and reads it back as an XmlSchema.
        ' Rewinding to position 0 is required, or XmlSchema.Read would start at the end of the
        ' stream.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Friend Overloads Sub InitVars()
        ' The default overload also initializes the table's own state.
        Me.InitVars(true)
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looked up by name and cast. This yields Nothing when no table has that name, and the
        ' cast throws if the table there is not the typed class.
        Me.dtPileSchedule = CType(MyBase.Tables("PileSchedule"),clsDBPileSchedule.clsDtPileSchedule)
        If (initTable = true) Then
            If (Not (Me.dtPileSchedule) Is Nothing) Then
                Me.dtPileSchedule.InitVars
            End If
        End If
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Private Sub InitClass()
        ' Fixes the set's name and namespace. GetTypedDataSetSchema reads this namespace back for
        ' its xs:any element.
        Me.DataSetName = "PileSchedule"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/PileSchedule.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        ' Creates the typed table and registers it in the base collection that InitVars later
        ' searches by name.
        Me.dtPileSchedule = New clsDBPileSchedule.clsDtPileSchedule()
        MyBase.Tables.Add(Me.dtPileSchedule)
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Private Function ShouldSerializePileSchedule() As Boolean
        ' Keeps the PileSchedule property out of designer serialization.
        Return false
    End Function
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals rebind the cache. After the PileSchedule table is removed, InitVars resets
        ' dtPileSchedule to Nothing instead of leaving it on a detached table.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' Builds a throwaway instance to obtain the schema. It returns a complex type whose
        ' sequence holds one xs:any limited to this set's namespace.
        Dim ds As clsDsPileSchedule = New clsDsPileSchedule()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Before adding the schema, the code compares its serialized bytes against each schema
        ' already registered under the same target namespace, and a full match returns early so no
        ' duplicate is added. Example: s1 holds 500 bytes and a registered schema also writes 500
        ' bytes. If every byte pair agrees, the loop stops at position 500, which equals the
        ' length, and type is returned.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try 
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                    ' s2 is reused for each candidate, so it is truncated before every write.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Schemas of different lengths cannot match, so the byte loop is skipped for
                    ' them.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Advances both streams while bytes agree. It stops early at the first
                        ' mismatch, leaving s1's position short of its length.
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
        ' Reached when the namespace was absent or no registered schema matched byte for byte.
        xs.Add(dsSchema)
        Return type
    End Function
End Class

Partial Friend NotInheritable Class clsDBPileSchedule
    
    ''' <summary>
    ''' Carries the affected typed row and its DataRowAction to row-change handlers.
    ''' </summary>
    Friend Class clsDtPileScheduleRowChangeEventArgs
        Inherits EventArgs
        
        Private eventRow As clsDrPileSchedule
        
        Private eventAction As DataRowAction
        
        Public Sub New(ByVal row As clsDrPileSchedule, ByVal action As DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As clsDrPileSchedule
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
''''<summary>
''''Represents strongly named DataRow class.
''''</summary>
    Partial Friend Class clsDrPileSchedule
        Inherits DataRow
        
        ''' <summary>
        ''' The owning typed table. Every accessor below reaches its column objects through this
        ''' reference.
        ''' </summary>
        Private m_dtPileSchedule As clsDtPileSchedule
        
        ''''<summary>
        ''''Get/Set the PileLayoutDrawing value.
        ''''</summary>
        ''''<returns>Return String .</returns>
        Public Property PileLayoutDrawing() As String
            Get
                Try 
                    ' A DBNull cell fails the String cast with InvalidCastException, which is
                    ' rethrown as StrongTypingException. Callers should check
                    ' IsPileLayoutDrawingNull first.
                    Return CType(Me(Me.m_dtPileSchedule.PileLayoutDrawingColumn),String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PileLayoutDrawing' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dtPileSchedule.PileLayoutDrawingColumn) = value
            End Set
        End Property
        
        ''''<summary>
        ''''Check the value is null for the filed PileLayoutDrawing.
        ''''</summary>
        ''''<returns>Return boolean .</returns>
        Public Function IsPileLayoutDrawingNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PileLayoutDrawingColumn)
        End Function
        
        ''''<summary>
        ''''Set the value is null for the filed PileLayoutDrawing.
        ''''</summary>
        Public Sub SetPileLayoutDrawingNull()
            ' After DBNull is stored, the getter throws until a value is assigned again.
            Me(Me.m_dtPileSchedule.PileLayoutDrawingColumn) = System.Convert.DBNull
        End Sub
        
        ''''<summary>
        ''''Get/Set the ModifiedDate value.
        ''''</summary>
        ''''<returns>Return Date .</returns>
        Public Property ModifiedDate() As Date
            Get
                Try 
                    ' A DBNull cell fails the Date cast and is rethrown as StrongTypingException.
                    ' Test IsModifiedDateNull before reading.
                    Return CType(Me(Me.m_dtPileSchedule.ModifiedDateColumn),Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dtPileSchedule.ModifiedDateColumn) = value
            End Set
        End Property
        
        ''''<summary>
        ''''Check the value is null for the filed ModifiedDate.
        ''''</summary>
        ''''<returns>Return boolean .</returns>
        Public Function IsModifiedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.ModifiedDateColumn)
        End Function
        
        ''''<summary>
        ''''Set the value is null for the filed ModifiedDate.
        ''''</summary>
        Public Sub SetModifiedDateNull()
            Me(Me.m_dtPileSchedule.ModifiedDateColumn) = System.Convert.DBNull
        End Sub
        
        ''''<summary>
        ''''Get/Set the IsActive value.
        ''''</summary>
        ''''<returns>Return Boolean .</returns>
        Public Property IsActive() As Boolean
            Get
                ' This getter has no catch of its own, so a DBNull stored here surfaces as the
                ' InvalidCastException from the cast.
                Return CType(Me(Me.m_dtPileSchedule.IsActiveColumn),Boolean)
            End Get
            Set
                Me(Me.m_dtPileSchedule.IsActiveColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
