' Defines a strongly typed ADO.NET dataset that holds one table of rig models with three required
' columns: a Guid id, a rig number string and an active flag. The table class builds its columns
' in InitClass and caches them in fields. The row class reads those fields through the column
' properties, so the typed row properties work only while the fields point at live columns. The
' dataset creates and registers the table when it is built. After cloning, deserialization, XML
' reading or a removal from its collections, it calls InitVars to re-point its cached table, and
' the table's cached columns, at the current objects. Row change and delete notifications from the
' base DataTable are raised again as typed events that carry the typed row.
Imports System.ComponentModel

Partial Friend NotInheritable Class clsDBRigModel

#Region " Model Data Table "
    Partial Friend Class clsDtRigModel
        Inherits System.Data.TypedTableBase(Of clsDrRigModel)

        ''' <summary>
        ''' BeginInit and EndInit bracket column creation, so the table is in initialization mode
        ''' while InitClass adds its columns.
        ''' </summary>
        Sub New()
            MyBase.New()
            Me.TableName = "RigModel"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from an untyped table that was read from a schema; the
        ''' dataset uses this when it rebuilds the typed table. CaseSensitive, Locale and Namespace
        ''' are copied only when they differ from the owning dataset, so matching values keep
        ''' following the dataset. No columns are created here; they arrive later through Merge and
        ''' are bound by InitVars. The table must belong to a DataSet, because table.DataSet is
        ''' dereferenced.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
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
        ''' The base constructor restores the columns from the serialized data, so InitVars only
        ''' needs to bind the cached column fields to them by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property RigModelIDColumn() As DataColumn
            Get
                Return Me.m_dcRigModelID
            End Get
        End Property

        Public ReadOnly Property RigNoColumn() As DataColumn
            Get
                Return Me.m_dcRigNo
            End Get
        End Property

        Public ReadOnly Property IsActiveColumn() As DataColumn
            Get
                Return Me.m_dcIsActive
            End Get
        End Property

        ''' <summary>
        ''' Rows.Count also counts rows that are marked deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast always succeeds because NewRowFromBuilder makes every row of this table a
        ''' clsDrRigModel; an index out of range throws from the underlying collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrRigModel
            Get
                Return CType(Me.Rows(index), clsDrRigModel)
            End Get
        End Property

        Public Overloads Sub AddRigModelRow(ByVal row As clsDrRigModel)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The row comes from NewRow, so it is already typed. The array order must match the column
        ''' order set in InitClass: RigModelID, then RigNo, then IsActive.
        ''' </summary>
        Public Overloads Function AddRigModelRow(ByVal RigModelID As System.Guid, ByVal RigNo As String, ByVal IsActive As Boolean) As clsDrRigModel
            Dim rowclsDrRigModel As clsDrRigModel = CType(Me.NewRow, clsDrRigModel)
            Dim columnValuesArray() As Object = New Object() {RigModelID, RigNo, IsActive}
            rowclsDrRigModel.ItemArray = columnValuesArray
            Me.Rows.Add(rowclsDrRigModel)
            Return rowclsDrRigModel
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base clone copies the schema into an instance made by CreateInstance. InitVars
            ' then re-points the cached column fields at the clone's own columns; without it, the
            ' typed properties of the clone's rows would read the source table's columns.
            Dim cln As clsDtRigModel = CType(MyBase.Clone, clsDtRigModel)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtRigModel()
        End Function

        ''' <summary>
        ''' Looks columns up by name. If a column is missing, its field becomes Nothing and the
        ''' matching typed row property fails when used.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcRigModelID = MyBase.Columns("RigModelID")
            Me.m_dcRigNo = MyBase.Columns("RigNo")
            Me.m_dcIsActive = MyBase.Columns("IsActive")
        End Sub

        ''' <summary>
        ''' Every column is required. The order of the Add calls fixes the column order, and so the
        ''' ItemArray layout that AddRigModelRow relies on.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcRigModelID = New DataColumn("RigModelID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcRigModelID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcRigModelID)
            Me.m_dcRigNo = New DataColumn("RigNo", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcRigNo.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcRigNo)
            Me.m_dcIsActive = New DataColumn("IsActive", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcIsActive.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcIsActive)
        End Sub

        Public Function NewRigModelRow() As clsDrRigModel
            Return CType(Me.NewRow, clsDrRigModel)
        End Function

        ''' <summary>
        ''' NewRow calls this, which is why every row this table creates is a clsDrRigModel.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrRigModel(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrRigModel)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, so ordinary RowChanged subscribers are notified before
            ' the typed event. The check skips building the typed args when nobody listens.
            MyBase.OnRowChanged(e)
            If (Not (Me.RigModelRowChangedEvent) Is Nothing) Then
                RaiseEvent RigModelRowChanged(Me, New clsDtRigModelRowChangeEventArgs(CType(e.Row, clsDrRigModel), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RigModelRowChangingEvent) Is Nothing) Then
                RaiseEvent RigModelRowChanging(Me, New clsDtRigModelRowChangeEventArgs(CType(e.Row, clsDrRigModel), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RigModelRowDeletedEvent) Is Nothing) Then
                RaiseEvent RigModelRowDeleted(Me, New clsDtRigModelRowChangeEventArgs(CType(e.Row, clsDrRigModel), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RigModelRowDeletingEvent) Is Nothing) Then
                RaiseEvent RigModelRowDeleting(Me, New clsDtRigModelRowChangeEventArgs(CType(e.Row, clsDrRigModel), e.Action))
            End If
        End Sub

        Public Sub RemoveRigModelRow(ByVal row As clsDrRigModel)
            ' Rows.Remove takes the row out of the collection instead of marking it Deleted, so no
            ' deleted row is left behind for a later update to act on.
            Me.Rows.Remove(row)
        End Sub

        Public Delegate Sub RigModelRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtRigModelRowChangeEventArgs)

    End Class

    ''' <summary>
    ''' Row clsDrRigModel. To access the properties of a clsDrRigModel object.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class clsDrRigModel
        Inherits DataRow

        ''' <summary>
        ''' Set once when the row is built and used by every typed property to find its column.
        ''' </summary>
        Private m_dtRigModel As clsDtRigModel

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is the table that owns the builder; the cast holds because only
            ' clsDtRigModel builds these rows.
            Me.m_dtRigModel = CType(Me.Table, clsDtRigModel)
        End Sub

        Public Property RigModelID() As System.Guid
            Get
                ' A row fresh from NewRigModelRow holds DBNull until a value is set, and reading
                ' it here then throws InvalidCastException; the same holds for RigNo and IsActive.
                Return CType(Me(Me.m_dtRigModel.RigModelIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.m_dtRigModel.RigModelIDColumn) = value
            End Set
        End Property

        Public Property RigNo() As String
            Get
                Return CType(Me(Me.m_dtRigModel.RigNoColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtRigModel.RigNoColumn) = value
            End Set
        End Property

        Public Property IsActive() As Boolean
            Get
                Return CType(Me(Me.m_dtRigModel.IsActiveColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtRigModel.IsActiveColumn) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Event data for the typed row events: the affected row and the DataRowAction reported by the
    ''' base table.
    ''' </summary>
    Friend Class clsDtRigModelRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrRigModel
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrRigModel, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrRigModel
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
#End Region
End Class

''' <summary>
''' Model Data Set.  To access the all model elements.
''' </summary>
''' <remarks></remarks>
Friend Class clsDsRigModel
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to Tables("RigModel"), kept in step by InitVars; it is Nothing when that
    ''' table is absent.
    ''' </summary>
    Private dtRigModel As clsDBRigModel.clsDtRigModel

    ''' <summary>
    ''' Schemas are written with the data unless the mode is changed; Clone copies the current mode
    ''' to the copy.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
    <DebuggerStepThrough()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One handler serves both collections; it acts only on removals, by rebinding the cached
        ' table.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <DebuggerStepThrough()> _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' False stops the base from building the schema itself; this constructor restores the
        ' schema.
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            ' In the binary branch the tables are already restored, so only the dataset's table
            ' reference is rebound and the table's column fields are left as they are.
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With an included schema, the XML schema is first read into a plain DataSet. Its RigModel
        ' table is wrapped in a typed table, the dataset-level settings are copied, and Merge with
        ' MissingSchemaAction.Add brings in any other schema items. InitVars then binds the typed
        ' fields.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New Xml.XmlTextReader(New IO.StringReader(strSchema)))
            If (Not (ds.Tables("RigModel")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBRigModel.clsDtRigModel(ds.Tables("RigModel")))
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
            Me.ReadXmlSchema(New Xml.XmlTextReader(New IO.StringReader(strSchema)))
        End If
        ' Data is loaded only after the schema exists, so rows land in the typed table.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' May return Nothing if the restored data carried no RigModel table.
    ''' </summary>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Content), Browsable(False)> _
    Public ReadOnly Property RigModel() As clsDBRigModel.clsDtRigModel
        Get
            Return Me.dtRigModel
        End Get
    End Property

    <BrowsableAttribute(True), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Visible)> _
       Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadowed only to add the designer attribute; it returns the base collection unchanged.
    ''' </summary>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <DebuggerStepThrough()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Rebuilds the fixed schema with the same steps as the public constructor.
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <DebuggerStepThrough()> _
    Public Overrides Function Clone() As DataSet
        Dim cln As clsDsRigModel = CType(MyBase.Clone(), clsDsRigModel)
        cln.InitVars()
        ' The base clone does not carry over this class's own schema mode field, so it is copied
        ' here.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Designer code is not written for the tables; InitClass recreates them when the dataset
        ' is built.
        Return False
    End Function

    <DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <DebuggerStepThrough()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the existing tables first. Adding a second table named RigModel would
            ' otherwise throw DuplicateNameException.
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("RigModel")) Is Nothing) Then
                MyBase.Tables.Add(New clsDBRigModel.clsDtRigModel(ds.Tables("RigModel")))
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
            ' Without an included schema, the data is read into the typed schema this instance
            ' already has.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <DebuggerStepThrough()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' The schema is written to memory and rewound before it is parsed; without Position = 0
        ' the reader would start at the end and find nothing.
        Dim stream As IO.MemoryStream = New IO.MemoryStream()
        Me.WriteXmlSchema(New Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New Xml.XmlTextReader(stream), Nothing)
    End Function

    <DebuggerStepThrough()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <DebuggerStepThrough()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.dtRigModel = CType(MyBase.Tables("RigModel"), clsDBRigModel.clsDtRigModel)
        If (initTable = True) Then
            If (Not (Me.dtRigModel) Is Nothing) Then
                Me.dtRigModel.InitVars()
            End If
        End If
    End Sub

    <DebuggerStepThrough()> _
    Private Sub InitClass()
        ' DataSetName and Namespace set the XML root name and the target namespace that
        ' GetTypedDataSetSchema publishes.
        Me.DataSetName = "RigModel"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/RigModel.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        Me.dtRigModel = New clsDBRigModel.clsDtRigModel()
        MyBase.Tables.Add(Me.dtRigModel)
    End Sub

    <DebuggerStepThrough()> _
    Private Function ShouldSerializeRigModel() As Boolean
        Return False
    End Function

    <DebuggerStepThrough()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind; if the RigModel table itself was removed, dtRigModel
        ' becomes Nothing.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <DebuggerStepThrough()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As clsDsRigModel = New clsDsRigModel()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As IO.MemoryStream = New IO.MemoryStream()
            Dim s2 As IO.MemoryStream = New IO.MemoryStream()
            Try
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                    ' s2 is emptied so that it can be reused for each candidate schema.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Comparing lengths first skips the byte loop; for example, a 2048-byte schema
                    ' is never compared byte by byte with a 2050-byte one.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Reads both streams in step while the bytes match; the loop stops at the
                        ' first pair that differs or when s1 reaches its end.
                        Do While s1.Position <> s1.Length _
                                    AndAlso s1.ReadByte = s2.ReadByte

                        Loop
                        ' Reaching the end of s1 counts as a match, so the schema is not added
                        ' again.
                        If s1.Position = s1.Length Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' The Finally block closes both streams on every exit, including the early Return.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Runs when the namespace is absent from xs or no existing schema was taken as a match.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' Handler signature for the typed row events, taking the typed event data defined above.
    ''' </summary>
    Public Delegate Sub RigModelRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDBRigModel.clsDtRigModelRowChangeEventArgs)

End Class
