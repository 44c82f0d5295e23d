' Typed ADO.NET DataSet for a single menu-tab configuration table, plus a helper that runs one SQL
' command. The dataset builds or restores its one table in InitClass, in the serialization
' constructor or in ReadXmlSerializable, and then calls InitVars so its cached table field points
' at the table currently named zMenuTabConfig in Tables. The nested row class reads and writes the
' IsActive column through the column object held by its owning table. The event-args class pairs a
' row with its DataRowAction for row-change handlers. Schema-change handlers on Tables and
' Relations re-run InitVars when a member is removed, so the cached reference is re-read after
' removals.
Imports System.Xml
Imports System.Xml.Schema
Partial Friend NotInheritable Class clsDBzMenuTabConfig

    Partial Friend Class clsDrzMenuTabConfig
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Owning table; every member below reaches the IsActive cell through this table's
        ''' IsActiveColumn.
        ''' </summary>
        Private m_dtzMenuTabConfig As clsDtzMenuTabConfig

        Public Property IsActive() As Boolean
            Get
                ' A DBNull cell cannot be cast to Boolean, so the InvalidCastException is rethrown
                ' as a StrongTypingException with the original as inner exception; check
                ' IsIsActiveNull before reading to avoid it.
                Try
                    Return CType(Me(Me.m_dtzMenuTabConfig.IsActiveColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'IsActive' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtzMenuTabConfig.IsActiveColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Lets callers test for DBNull before reading IsActive, whose getter throws in that case.
        ''' </summary>
        Public Function IsIsActiveNull() As Boolean
            Return Me.IsNull(Me.m_dtzMenuTabConfig.IsActiveColumn)
        End Function

        Public Sub SetIsActiveNull()
            ' A Boolean property cannot hold DBNull, so clearing the cell needs this separate
            ' method.
            Me(Me.m_dtzMenuTabConfig.IsActiveColumn) = Convert.DBNull
        End Sub
    End Class 'clsDrzMenuTabConfig

    ''' <summary>
    ''' Carries a row and the DataRowAction applied to it; both are set once in the constructor and
    ''' exposed read-only.
    ''' </summary>
    Friend Class clsDtzMenuTabConfigRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrzMenuTabConfig

        Private eventAction As System.Data.DataRowAction

        Public Sub New(ByVal row As clsDrzMenuTabConfig, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrzMenuTabConfig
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

End Class 'clsDBzMenuTabConfig

Friend Class clsDszMenuTabConfig
    Inherits DataSet

    Private dtzMenuTabConfig As clsDBzMenuTabConfig.clsDtzMenuTabConfig
    ''' <summary>
    ''' Defaults to IncludeSchema so serialized copies carry the full schema; InitClass assigns the
    ''' same value again.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Sub New()
        MyBase.New()
        ' BeginInit/EndInit bracket the table setup, and the handlers are attached only
        ' afterwards, so the table added in InitClass never reaches SchemaChanged.
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' False tells the base constructor not to build the schema, because the branches below do
        ' it themselves.
        MyBase.New(info, context, False)
        ' For binary data the base constructor has already restored the tables, so only the cached
        ' field is refreshed; passing False skips re-initializing the table's own fields.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With an embedded schema, it is loaded into a scratch DataSet, its table is wrapped in
        ' the typed table class, dataset-level settings are copied, and Merge with
        ' MissingSchemaAction.Add brings in anything else the schema defines; otherwise the schema
        ' is read straight into this instance.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            ' The typed table is added only when the schema has a table of exactly this name;
            ' otherwise the cached field ends up Nothing after InitVars.
            If (Not (ds.Tables("zMenuTabConfig")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBzMenuTabConfig.clsDtzMenuTabConfig(ds.Tables("zMenuTabConfig")))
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
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema exists, since rows need their columns.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.ComponentModel.Browsable(False), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property zMenuTabConfig() As clsDBzMenuTabConfig.clsDtzMenuTabConfig
        Get
            Return Me.dtzMenuTabConfig
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(True), _
    System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
        Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
        Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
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
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As clsDszMenuTabConfig = CType(MyBase.Clone, clsDszMenuTabConfig)
        ' Re-reads the table by name so the clone's cached field refers to a table in the clone's
        ' own Tables collection.
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps Tables out of designer serialization, since InitClass rebuilds it.
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the existing tables first, so the table taken from the incoming XML
            ' does not clash with the one InitClass created.
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("zMenuTabConfig")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBzMenuTabConfig.clsDtzMenuTabConfig(ds.Tables("zMenuTabConfig")))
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
            ' Without an embedded schema, the XML is read into the existing table and the cached
            ' references are refreshed.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        ' A Nothing encoding makes XmlTextWriter write UTF-8; the stream is rewound to 0 so
        ' XmlSchema.Read parses from the start.
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Lookup is by name; the CType cast fails if a plain DataTable of that name is present,
        ' and the field becomes Nothing if no such table exists.
        Me.dtzMenuTabConfig = CType(MyBase.Tables("zMenuTabConfig"), clsDBzMenuTabConfig.clsDtzMenuTabConfig)
        If (initTable = True) Then
            If (Not (Me.dtzMenuTabConfig) Is Nothing) Then
                Me.dtzMenuTabConfig.InitVars()
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitClass()
        Me.DataSetName = "zMenuTabConfig"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/zMenuTabConfig.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.dtzMenuTabConfig = New clsDBzMenuTabConfig.clsDtzMenuTabConfig
        MyBase.Tables.Add(Me.dtzMenuTabConfig)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Function ShouldSerializezMenuTabConfig() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter: a removed table would leave the cached field pointing outside this
        ' DataSet, so it is re-read by name.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
        Dim ds As clsDszMenuTabConfig = New clsDszMenuTabConfig
        Dim type As XmlSchemaComplexType = New XmlSchemaComplexType
        Dim sequence As XmlSchemaSequence = New XmlSchemaSequence
        Dim any As XmlSchemaAny = New XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
            Try
                Dim schema As XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, XmlSchema)
                    ' s2 is reused for each candidate schema, so it is truncated before each
                    ' write.
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Empty body: evaluating the condition reads one byte from each stream per
                        ' pass, so the loop stops at the end of s1 or at the first differing byte.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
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
        ' Reached when no registered schema matched byte for byte, or when the namespace had none.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' Handler signature for row-change notifications that carry the event-args class above.
    ''' </summary>
    Public Delegate Sub zMenuTabConfigRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDBzMenuTabConfig.clsDtzMenuTabConfigRowChangeEventArgs)

End Class 'clsDszMenuTabConfig

Public Class clsSQLHelper


    ''' <summary>
    ''' Opens a new connection for each call, runs cmdText as cmdType, and returns the count from
    ''' SqlCommand.ExecuteNonQuery, which is -1 for statements that report no affected rows.
    ''' </summary>
    Public Shared Function ExecuteNonQuery(ByVal connString As String, ByVal cmdType As CommandType, ByVal cmdText As String) As Integer

        Dim SqlConn As SqlClient.SqlConnection = Nothing
        Dim SqlCmd As SqlClient.SqlCommand

        Try
            SqlConn = New SqlClient.SqlConnection(connString)
            SqlCmd = New SqlClient.SqlCommand(cmdText, SqlConn)
            SqlCmd.CommandType = cmdType
            ' A CommandTimeout of 0 means no time limit, so a long statement blocks the caller
            ' until it finishes.
            SqlCmd.CommandTimeout = 0

            SqlConn.Open()
            Return SqlCmd.ExecuteNonQuery()

        Catch Ex As SqlClient.SqlException
            ' Callers receive a plain Exception whose message prefixes the SQL error text; the
            ' SqlException itself is not attached.
            Throw New Exception("SQL Exception " & Ex.Message)
        Catch Ex As Exception
            Throw New Exception("ExecuteNonQuery Function", Ex)
        Finally
            ' Runs on success and on failure; on success the return value is already computed
            ' before the connection is closed.
            If SqlConn IsNot Nothing Then
                SqlConn.Close()
            End If
            SqlCmd = Nothing
        End Try


    End Function

End Class
