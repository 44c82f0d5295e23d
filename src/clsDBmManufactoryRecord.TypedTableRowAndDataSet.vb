' Provides a strongly typed ADO.NET DataSet for manufactory records. It has a row class with a
' Guid key and two nullable string columns, an event-args class pairing a row with its
' DataRowAction, and a DataSet subclass that owns one table named "mManufactoryRecord". The
' dataset creates that table in InitClass and keeps a cached reference to it. InitVars resets that
' reference after construction, cloning, deserialization, XML loading and any table or relation
' removal. Row accessors look up columns through the owning typed table captured when each row is
' built, so rows only work inside a clsDtmManufactoryRecord table.
Partial Friend NotInheritable Class clsDBmManufactoryRecord

    Partial Friend Class clsDtmManufactoryRecord
        Inherits System.Data.TypedTableBase(Of clsDrmManufactoryRecord)

        ''' <summary>
        ''' Handlers of this signature receive the changed row and its action bundled in
        ''' clsDtmManufactoryRecordRowChangeEventArgs; the dataset declares a delegate with the same
        ''' name and signature.
        ''' </summary>
        Public Delegate Sub mManufactoryRecordRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtmManufactoryRecordRowChangeEventArgs)

    End Class

    Friend Class clsDrmManufactoryRecord
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Cached owning table, so each accessor reaches its DataColumn object directly through the
        ''' table's column properties instead of looking the column up by name.
        ''' </summary>
        Private m_dtmManufactoryRecord As clsDtmManufactoryRecord

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' This cast throws InvalidCastException if the builder's table is not a
            ' clsDtmManufactoryRecord, so these rows can only be created by that typed table.
            Me.m_dtmManufactoryRecord = CType(Me.Table, clsDtmManufactoryRecord)
        End Sub

        Public Property ManufactureRecordID() As System.Guid
            Get
                ' Unlike the string columns, there is no Try here, so a DBNull key surfaces as a
                ' plain InvalidCastException from the cast.
                Return CType(Me(Me.m_dtmManufactoryRecord.ManufactureRecordIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.m_dtmManufactoryRecord.ManufactureRecordIDColumn) = value
            End Set
        End Property

        Public Property ConnoteNo() As String
            Get
                ' A DBNull cell cannot be cast to String, so the cast failure is rethrown as a
                ' StrongTypingException; callers should test IsConnoteNoNull before reading.
                Try
                    Return CType(Me(Me.m_dtmManufactoryRecord.ConnoteNoColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ConnoteNo' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtmManufactoryRecord.ConnoteNoColumn) = value
            End Set
        End Property

        Public Function IsConnoteNoNull() As Boolean
            ' Pairs with the getter above: a True result means reading ConnoteNo would throw.
            Return Me.IsNull(Me.m_dtmManufactoryRecord.ConnoteNoColumn)
        End Function

        Public Sub SetConnoteNoNull()
            ' Stores DBNull rather than an empty string, after which IsConnoteNoNull returns True
            ' and the getter throws.
            Me(Me.m_dtmManufactoryRecord.ConnoteNoColumn) = System.Convert.DBNull
        End Sub

        Public Property MDRReference() As String
            Get
                ' Same DBNull handling as ConnoteNo: a null cell fails the cast and is reported as
                ' a StrongTypingException.
                Try
                    Return CType(Me(Me.m_dtmManufactoryRecord.MDRReferenceColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'MDRReference' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtmManufactoryRecord.MDRReferenceColumn) = value
            End Set
        End Property

        Public Function IsMDRReferenceNull() As Boolean
            ' Test this before reading MDRReference to avoid the exception thrown for DBNull.
            Return Me.IsNull(Me.m_dtmManufactoryRecord.MDRReferenceColumn)
        End Function

        Public Sub SetMDRReferenceNull()
            ' Writes DBNull, so the column reads as null for IsMDRReferenceNull until a string is
            ' assigned again.
            Me(Me.m_dtmManufactoryRecord.MDRReferenceColumn) = System.Convert.DBNull
        End Sub

    End Class

    Friend Class clsDtmManufactoryRecordRowChangeEventArgs
        Inherits System.EventArgs

        ''' <summary>
        ''' Both fields are set only in the constructor and exposed read-only, so an instance never
        ''' changes after creation.
        ''' </summary>
        Private eventRow As clsDrmManufactoryRecord

        Private eventAction As System.Data.DataRowAction

        Public Sub New(ByVal row As clsDrmManufactoryRecord, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrmManufactoryRecord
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

Friend Class clsDsmManufactoryRecord
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Typed view of the "mManufactoryRecord" entry in Tables; it is Nothing whenever no table of
    ''' that name is present.
    ''' </summary>
    Private dtmManufactoryRecord As clsDBmManufactoryRecord.clsDtmManufactoryRecord
    ''' <summary>
    ''' Reported by the SchemaSerializationMode override; InitClass sets it to IncludeSchema as
    ''' well.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Sub New()
        MyBase.New()
        ' BeginInit/EndInit bracket the schema setup so the table is added as one initialization
        ' step.
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached only after InitClass, so adding the table does not raise
        ' SchemaChanged; it reacts only to later removals.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Passing False stops the base constructor from building the schema itself, because the
        ' branches below rebuild it.
        MyBase.New(info, context, False)
        ' For binary serialization the base has already restored the tables, so only the cached
        ' field is rebound, without calling the table's own InitVars.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as a string under the "XmlSchema" key and is needed by both branches
        ' below.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reads the schema into a scratch DataSet first, so its table can be wrapped in the
            ' typed table class before merging.
            Dim ds As New System.Data.DataSet
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("mManufactoryRecord")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBmManufactoryRecord.clsDtmManufactoryRecord(ds.Tables("mManufactoryRecord")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' With MissingSchemaAction.Add, any remaining schema in the scratch set is merged in;
            ' the typed table already added keeps its type.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' In ExcludeSchema mode the schema is read straight into this instance.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after a schema exists to receive it.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property mManufactoryRecord() As clsDBmManufactoryRecord.clsDtmManufactoryRecord
        Get
            Return Me.dtmManufactoryRecord
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(True), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property


    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base clone copies the schema, and InitVars then points the clone's field at its own
        ' table rather than this instance's.
        Dim cln As clsDsmManufactoryRecord = CType(MyBase.Clone, clsDsmManufactoryRecord)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps designers from serializing the fixed table and relation
        ' collections.
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears existing tables first, so the wrapped table below does not collide with
            ' an existing table of the same name.
            Me.Reset()
            Dim ds As New Global.System.Data.DataSet
            ' The scratch DataSet infers or reads both schema and data from the reader before the
            ' typed table is wrapped around it.
            ds.ReadXml(reader)
            If (Not (ds.Tables("mManufactoryRecord")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBmManufactoryRecord.clsDtmManufactoryRecord(ds.Tables("mManufactoryRecord")))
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
            ' Without an embedded schema, data is read into the existing typed table, and the
            ' cached field is then rebound.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As New System.IO.MemoryStream
        ' The stream position must be reset to 0 after writing, or XmlSchema.Read would start at
        ' the end and find nothing.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name on every call, so the field follows removals and
        ' replacements; a missing table yields Nothing.
        Me.dtmManufactoryRecord = CType(MyBase.Tables("mManufactoryRecord"), clsDBmManufactoryRecord.clsDtmManufactoryRecord)
        If (initTable = True) Then
            If (Not (Me.dtmManufactoryRecord) Is Nothing) Then
                ' Table-level initialization is skipped when no typed table was found.
                Me.dtmManufactoryRecord.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitClass()
        ' InitClass fixes the dataset name, namespace and mode that serialization and
        ' GetTypedDataSetSchema later rely on.
        Me.DataSetName = "mManufactoryRecord"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/mManufactoryRecord.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.dtmManufactoryRecord = New clsDBmManufactoryRecord.clsDtmManufactoryRecord
        ' Added to MyBase.Tables before the SchemaChanged handlers are attached, so this Add
        ' triggers no InitVars call.
        MyBase.Tables.Add(Me.dtmManufactoryRecord)
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Function ShouldSerializemManufactoryRecord() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter: after a table or relation is removed, InitVars rebinds the cached
        ' field so a removed table yields Nothing.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance supplies the namespace and the serialized schema for the wildcard
        ' type.
        Dim ds As New clsDsmManufactoryRecord
        Dim type As New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Avoids adding a duplicate schema: each schema already registered under the same target
        ' namespace is serialized and compared byte by byte with this one.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As New Global.System.IO.MemoryStream
            Dim s2 As New Global.System.IO.MemoryStream
            Try
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    ' s2 is truncated and reused for each candidate schema.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Schemas of different lengths are skipped at once; for example, 1200 bytes
                    ' against 1180 bytes never reaches the byte loop.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Both streams advance together, and the loop stops at the first unequal
                        ' pair of bytes or at the end of s1.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        ' Reaching the end of s1 is treated as an identical schema, so the type is
                        ' returned without calling xs.Add.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' The Finally block closes both streams even when the match above returns early.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when the namespace is new or no byte-identical schema was found.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' Same signature as the delegate inside clsDBmManufactoryRecord, taking the nested row-change
    ''' event args.
    ''' </summary>
    Public Delegate Sub mManufactoryRecordRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDBmManufactoryRecord.clsDtmManufactoryRecordRowChangeEventArgs)

End Class
