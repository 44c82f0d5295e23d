' Typed DataSet code for a single table named "RakeCorrection". clsDsRakeCorrection owns that
' table as a clsDBRakeCorrection.clsDtRakeCorrection and caches it in a field. InitVars refreshes
' that field after construction, deserialization, cloning, XML reading and table removal.
' clsDrRakeCorrection gives typed access to one string column, with helpers to test for DBNull and
' set it. The event-args class and the delegate carry a row and its DataRowAction for row-change
' handlers.
Partial Friend NotInheritable Class clsDBRakeCorrection
    ''' <summary>
    ''' Holds its row and action only through read-only properties, so both are fixed once the
    ''' object is constructed.
    ''' </summary>
    Friend Class clsDtRakeCorrectionRowChangeEventArgs
        Inherits System.EventArgs

        Private eventRow As clsDrRakeCorrection
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrRakeCorrection, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrRakeCorrection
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

    Partial Friend Class clsDrRakeCorrection
        Inherits DataRow

        ''' <summary>
        ''' Reading a DBNull cell makes the String cast throw, and that error is rethrown as
        ''' StrongTypingException with the cast error as inner exception. Callers should check
        ''' IsRakeCorrectionNull before reading.
        ''' </summary>
        Public Property RakeCorrection() As String
            Get
                Try
                    Return CType(Me(Me.m_dtRakeCorrection.RakeCorrectionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'RakeCorrection' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtRakeCorrection.RakeCorrectionColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Lets callers test for DBNull before using the RakeCorrection getter, which throws on
        ''' DBNull.
        ''' </summary>
        Public Function IsRakeCorrectionNull() As Boolean
            Return Me.IsNull(Me.m_dtRakeCorrection.RakeCorrectionColumn)
        End Function

        ''' <summary>
        ''' Convert.DBNull is DBNull.Value, so after this call IsRakeCorrectionNull returns True and
        ''' the getter throws.
        ''' </summary>
        Public Sub SetRakeCorrectionNull()
            Me(Me.m_dtRakeCorrection.RakeCorrectionColumn) = System.Convert.DBNull
        End Sub
    End Class

End Class

''' <summary>
''' A DataSet whose schema is the one RakeCorrection table, with typed access through the
''' RakeCorrection property.
''' </summary>
Friend Class clsDsRakeCorrection
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the typed table in Tables. It is Nothing when no table named
    ''' "RakeCorrection" is present, which InitVars checks before using it.
    ''' </summary>
    Private dtRakeCorrection As clsDBRakeCorrection.clsDtRakeCorrection
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode, so Clone can copy the mode
    ''' explicitly.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Sub New()
        MyBase.New()
        ' Builds the schema inside BeginInit/EndInit. The collection handlers are attached only
        ' after InitClass has added the table.
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' In the binary route the base has already restored the tables, so InitVars(False) only
        ' rebinds the cached field without asking the table to refresh itself.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In the XML route the schema arrives as a string under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' With IncludeSchema, the schema is loaded into a plain DataSet first. Its RakeCorrection
        ' table is wrapped in the typed table class, the DataSet-level settings are copied, and
        ' Merge with MissingSchemaAction.Add brings in any other tables before the field is
        ' rebound.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("RakeCorrection")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBRakeCorrection.clsDtRakeCorrection(ds.Tables("RakeCorrection")))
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
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data only after the schema is in place, so the rows land in the typed
        ' table.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content), _
     Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property RakeCorrection() As clsDBRakeCorrection.clsDtRakeCorrection
        Get
            Return Me.dtRakeCorrection
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible), _
     Global.System.ComponentModel.BrowsableAttribute(True)> _
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Overrides Function Clone() As DataSet
        ' The base clone holds its own copy of the table. InitVars makes the cached field point at
        ' the table now in the clone's collection, and the mode is copied because it lives in a
        ' private field.
        Dim cln As clsDsRakeCorrection = CType(MyBase.Clone, clsDsRakeCorrection)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As DataSet = New DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("RakeCorrection")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBRakeCorrection.clsDtRakeCorrection(ds.Tables("RakeCorrection")))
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
        ' Writes the schema into memory and rewinds to position 0 so the reader starts at the
        ' beginning instead of at the end of the stream. It then parses the bytes back into an
        ' XmlSchema object.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Sub InitVars(ByVal initTable As Boolean)
        ' Returns Nothing when no table has that name. A plain DataTable with that name would make
        ' the CType throw.
        Me.dtRakeCorrection = CType(MyBase.Tables("RakeCorrection"), clsDBRakeCorrection.clsDtRakeCorrection)
        ' initTable = True also asks the table to run its own InitVars. The binary deserialization
        ' route skips this step.
        If initTable Then
            If (Not (Me.dtRakeCorrection) Is Nothing) Then
                Me.dtRakeCorrection.InitVars()
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitClass()
        ' Fixed names used both for lookups in InitVars and for the namespace compared in
        ' GetTypedDataSetSchema.
        Me.DataSetName = "RakeCorrection"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/RakeCorrection.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        Me.dtRakeCorrection = New clsDBRakeCorrection.clsDtRakeCorrection()
        MyBase.Tables.Add(Me.dtRakeCorrection)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Function ShouldSerializeRakeCorrection() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As clsDsRakeCorrection = New clsDsRakeCorrection()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
            Try
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Schemas whose serialized lengths differ are skipped without a byte
                    ' comparison. For example, 812 bytes against 790 bytes goes straight to the
                    ' next schema.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Each ReadByte advances both streams. The loop stops at the first unequal
                        ' pair or at the end of s1, and reaching the end of s1 is treated as a
                        ' match.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            ' A matching schema is already in the set, so the type is returned
                            ' without adding a duplicate.
                            Return type
                        End If
                    End If

                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when the namespace is absent from xs or when no schema for it compared equal.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' Handler signature for row-change events, whose arguments carry the typed row and the
    ''' DataRowAction.
    ''' </summary>
    Public Delegate Sub RakeCorrectionRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDBRakeCorrection.clsDtRakeCorrectionRowChangeEventArgs)
End Class
