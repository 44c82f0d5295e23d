' A typed DataSet whose schema is one table, named "PileCheckList", of the typed class
' clsDBPileCheckList.clsDtPileCheckList, exposed through the PileCheckList property. It can be
' built fresh, rebuilt from binary or XML serialization, read from XML, or cloned. Each of those
' paths ends in InitVars, which looks the table up again by name in Tables and stores it in
' dtPileCheckList. SchemaChanged repeats that lookup whenever a table or relation is removed. When
' an incoming stream carries its own schema, the schema is first loaded into a plain DataSet. Its
' PileCheckList table is then wrapped in the typed class and the remainder is merged in.
Option Strict Off
Option Explicit On

Friend Class clsDsPileCheckList
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the table found in Tables under the name "PileCheckList". It is
    ''' refreshed only by InitVars and is Nothing when no table of that name exists.
    ''' </summary>
    Private dtPileCheckList As clsDBPileCheckList.clsDtPileCheckList

    ''' <summary>
    ''' Starts as IncludeSchema. It is stored here because the overridden SchemaSerializationMode
    ''' property reads and writes this field, and Clone copies it across explicitly.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
    <System.Diagnostics.DebuggerStepThrough()> _
  Public Sub New()
        MyBase.New()
        ' InitClass runs between BeginInit and EndInit, and the handlers are attached only after
        ' it has added the table, so only later changes to Tables or Relations reach
        ' SchemaChanged.
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
  Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Passing False leaves schema construction to this constructor rather than to the base
        ' class.
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            ' In the binary format the tables are already present. InitVars(False) therefore only
            ' rebinds the field and skips the table's own InitVars.
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema arrives as XML text stored under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            ' The schema is read into a plain DataSet so its PileCheckList table can be wrapped in
            ' the typed class before anything else is merged. MissingSchemaAction.Add then brings
            ' in any remaining tables or columns.
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("PileCheckList")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBPileCheckList.clsDtPileCheckList(ds.Tables("PileCheckList")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' When the schema is excluded, it is read directly into this instance with no typed
            ' wrapping.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema has been set up by one of the branches above.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
  Public ReadOnly Property PileCheckList() As clsDBPileCheckList.clsDtPileCheckList
        Get
            ' Returns the cached field, which is Nothing after the table has been removed.
            Return Me.dtPileCheckList
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(True), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
  Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <System.Diagnostics.DebuggerStepThrough()> _
  Protected Overrides Sub InitializeDerivedDataSet()
        ' Rebuilds the default schema through InitClass, bracketed by BeginInit and EndInit.
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
  Public Overrides Function Clone() As DataSet
        Dim cln As clsDsPileCheckList = CType(MyBase.Clone, clsDsPileCheckList)
        ' InitVars rebinds the clone's field to the table in the clone's own collection.
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
  Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps Tables and Relations out of designer serialization; InitClass
        ' recreates the schema in code instead.
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
  Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
  Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the current tables before the incoming schema and data replace them.
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ' ReadXml on the plain DataSet reads the inline schema together with the data.
            ds.ReadXml(reader)
            If (Not (ds.Tables("PileCheckList")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBPileCheckList.clsDtPileCheckList(ds.Tables("PileCheckList")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
  Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' The schema is written to memory, and the stream is rewound to position 0 so
        ' XmlSchema.Read starts at the first byte instead of at the end.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
  Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
  Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' CType gives Nothing when no table has that name. A table of that name that is not the
        ' typed class makes the cast throw.
        Me.dtPileCheckList = CType(MyBase.Tables("PileCheckList"), clsDBPileCheckList.clsDtPileCheckList)
        If (initTable = True) Then
            ' The null check lets InitVars run safely after the table has been removed.
            If (Not (Me.dtPileCheckList) Is Nothing) Then
                Me.dtPileCheckList.InitVars()
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitClass()
        ' This namespace also becomes the namespace of the xs:any element in
        ' GetTypedDataSetSchema.
        Me.DataSetName = "PileCheckList"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/PileCheckList.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        Me.dtPileCheckList = New clsDBPileCheckList.clsDtPileCheckList()
        MyBase.Tables.Add(Me.dtPileCheckList)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
      Private Function ShouldSerializePileCheckList() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind; Add and Refresh actions are ignored.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
  Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As clsDsPileCheckList = New clsDsPileCheckList()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                    ' s2 is emptied so it can be reused for each candidate schema.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Equal length is only a cheap first filter, and the byte loop decides the
                    ' match. For example, two 500-byte schemas that differ at byte 10 leave
                    ' s1.Position at 10, which is not 500, so the search moves on to the next
                    ' candidate.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                  AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' The Finally block closes both streams even when a match returns early.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when the namespace is absent or no candidate matched byte for byte, so a
        ' different schema sharing the namespace is still added.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' Handler signature for row-change events that carry the typed table's event arguments.
    ''' </summary>
    Public Delegate Sub PileCheckListRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDBPileCheckList.clsDtPileCheckListRowChangeEventArgs)


End Class
