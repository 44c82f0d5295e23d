' Defines a strongly typed ADO.NET table, row and dataset for user privilege records. Each record
' has a required Guid key, optional user and role Guids, and optional creation and modification
' dates. The table builds its five columns, creates typed rows through NewRowFromBuilder, and
' re-raises the base row events with typed arguments. Each row keeps a reference to its owning
' table so it can reach the column objects. The dataset registers one table named "UserPrivilages"
' and keeps a field pointing at it; InitVars rebinds that field, and the table's column fields, by
' name after cloning, deserialization, XML reading or removal of a table.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Schema


Partial Friend NotInheritable Class clsDBUserPrivilages

#Region "Partial Class clsDtUserPrivilages"
    Partial Friend Class clsDtUserPrivilages
        Inherits TypedTableBase(Of clsDrUserPrivilages)

#Region "Member Variables"
        '-- Table Columns -- 
#End Region

#Region "Events"
        '-- Events -- 
        Public Event UserPrivilagesRowDeleting As UserPrivilagesRowChangeEventHandler
        Public Event UserPrivilagesRowDeleted As UserPrivilagesRowChangeEventHandler
#End Region

#Region "TableAddRemoveRows"
        '-- Table Add Remove -- 
        Public Overloads Sub AddUserPrivilagesRow(ByVal row As clsDrUserPrivilages)
            ' DataRowCollection.Add throws if the row already belongs to this or another table, so
            ' pass a detached row from NewUserPrivilagesRow.
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The arguments are positional and follow the column order built in InitClass: key, user,
        ''' role, created, modified.
        ''' </summary>
        Public Overloads Function AddUserPrivilagesRow(ByVal UserPrivilagesID As Guid, _
                        ByVal UserID As Guid, _
                        ByVal RoleID As Guid, _
                        ByVal CreateDate As Date, _
                        ByVal ModifiedDate As Date) As clsDrUserPrivilages

            Dim rowclsDrUserPrivilages As clsDrUserPrivilages = NewUserPrivilagesRow()
            ' ItemArray fills cells by column index, so this array must match InitClass order;
            ' swapping, say, RoleID and CreateDate would put a Guid into a DateTime column and
            ' fail conversion.
            Dim columnValuesArray() As Object = New Object() {UserPrivilagesID, UserID, RoleID, CreateDate, ModifiedDate}
            rowclsDrUserPrivilages.ItemArray = columnValuesArray
            ' Adding the row raises RowChanging and RowChanged with action Add, which reach the
            ' typed handlers below.
            Rows.Add(rowclsDrUserPrivilages)
            Return rowclsDrUserPrivilages

        End Function
#End Region

#Region "Clone, New, Initialize, Get, Remove and Set Functions"
        '-- Functions...clone, new , initialize -- 
        Public Overrides Function Clone() As DataTable
            ' The base Clone copies only the schema and builds the copy through CreateInstance, so
            ' the copy's column fields stay empty until InitVars rebinds them.
            Dim cln As clsDtUserPrivilages = CType(MyBase.Clone(), clsDtUserPrivilages)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' The base class calls this when it needs a fresh instance, so clones and copies are
            ' of this typed class and not plain DataTables.
            Return New clsDtUserPrivilages()
        End Function

        ''' <summary>
        ''' Looks columns up by name; a name not present yields Nothing, and row accessors using
        ''' that field would then fail.
        ''' </summary>
        Friend Sub InitVars()
            m_dcUserPrivilagesID = MyBase.Columns("UserPrivilagesID")
            m_dcUserID = MyBase.Columns("UserID")
            m_dcRoleID = MyBase.Columns("RoleID")
            m_dcCreateDate = MyBase.Columns("CreateDate")
            m_dcModifiedDate = MyBase.Columns("ModifiedDate")
        End Sub

        ''' <summary>
        ''' Only the key column rejects DBNull; the other four allow it, which is why the row class
        ''' pairs each of them with Is…Null and Set…Null members.
        ''' </summary>
        Private Sub InitClass()
            m_dcUserPrivilagesID = New DataColumn("UserPrivilagesID", GetType(System.Guid), Nothing, MappingType.Element)
            m_dcUserPrivilagesID.AllowDBNull = False
            Columns.Add(m_dcUserPrivilagesID)
            m_dcUserID = New DataColumn("UserID", GetType(System.Guid), Nothing, MappingType.Element)
            m_dcUserID.AllowDBNull = True
            Columns.Add(m_dcUserID)
            m_dcRoleID = New DataColumn("RoleID", GetType(System.Guid), Nothing, MappingType.Element)
            m_dcRoleID.AllowDBNull = True
            Columns.Add(m_dcRoleID)
            m_dcCreateDate = New DataColumn("CreateDate", GetType(System.DateTime), Nothing, MappingType.Element)
            m_dcCreateDate.AllowDBNull = True
            Columns.Add(m_dcCreateDate)
            m_dcModifiedDate = New DataColumn("ModifiedDate", GetType(System.DateTime), Nothing, MappingType.Element)
            m_dcModifiedDate.AllowDBNull = True
            Columns.Add(m_dcModifiedDate)

        End Sub

        Public Function NewUserPrivilagesRow() As clsDrUserPrivilages
            ' NewRow goes through NewRowFromBuilder, so the cast holds; the row stays detached
            ' until added.
            Return CType(NewRow(), clsDrUserPrivilages)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row this table creates passes through here, which is what lets the event
            ' handlers and callers cast rows to the typed class.
            Return New clsDrUserPrivilages(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base table which row type to use when it builds row arrays.
            Return GetType(clsDrUserPrivilages)
        End Function

        ' --------- Remove Functions ---
        Public Sub RemoveUserPrivilagesRow(ByVal row As clsDrUserPrivilages)
            ' Rows.Remove deletes and accepts in one step, so the row is gone outright and no
            ' pending deletion is left for a later update.
            Rows.Remove(row)
        End Sub
#End Region

#Region "TableRowEvents"
        '-- Table Row Events -- 
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, so untyped RowChanged subscribers see the change before
            ' the typed event fires.
            MyBase.OnRowChanged(e)
            RaiseEvent UserPrivilagesRowChanged(Me, New clsDtUserPrivilagesRowChangeEventArgs(CType(e.Row, clsDrUserPrivilages), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Fires before the change is committed; an exception thrown by a handler here stops
            ' the change.
            MyBase.OnRowChanging(e)
            RaiseEvent UserPrivilagesRowChanging(Me, New clsDtUserPrivilagesRowChangeEventArgs(CType(e.Row, clsDrUserPrivilages), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' By this point the row is in the Deleted state, so reading its current values through
            ' the typed properties throws.
            RaiseEvent UserPrivilagesRowDeleted(Me, New clsDtUserPrivilagesRowChangeEventArgs(CType(e.Row, clsDrUserPrivilages), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' Raised before the row is marked deleted, so handlers can still read its current
            ' values.
            RaiseEvent UserPrivilagesRowDeleting(Me, New clsDtUserPrivilagesRowChangeEventArgs(CType(e.Row, clsDrUserPrivilages), e.Action))
        End Sub

        Public Delegate Sub UserPrivilagesRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtUserPrivilagesRowChangeEventArgs)
#End Region

    End Class
#End Region

#Region "Class clsDrUserPrivilages"
    Friend Class clsDrUserPrivilages
        Inherits DataRow

#Region "Member Variables"
        ''' <summary>
        ''' The owning table, cached so that every accessor can reach the typed column objects
        ''' without a cast.
        ''' </summary>
        Private m_dtUserPrivilages As clsDtUserPrivilages
#End Region

#Region "Constructor"
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The base constructor sets Table from the builder; the cast throws if the builder
            ' belongs to a table of another type.
            m_dtUserPrivilages = CType(Table, clsDtUserPrivilages)

        End Sub
#End Region

#Region "Properties"
        Public Property UserPrivilagesID() As Guid
            Get
                ' No DBNull handling is needed here because the key column disallows DBNull.
                Return CType(Me(m_dtUserPrivilages.UserPrivilagesIDColumn), Guid)
            End Get
            Set(ByVal value As Guid)
                Me(m_dtUserPrivilages.UserPrivilagesIDColumn) = value
            End Set
        End Property

        Public Property UserID() As Global.System.Guid
            Get
                Try
                    ' A DBNull cell makes the cast to Guid throw InvalidCastException, which is
                    ' rethrown as StrongTypingException; call IsUserIDNull first to avoid it.
                    Return CType(Me(m_dtUserPrivilages.UserIDColumn), System.Guid)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("The value for column 'UserID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(m_dtUserPrivilages.UserIDColumn) = value
            End Set
        End Property


        Public Function IsUserIDNull() As Boolean
            Return Me.IsNull(m_dtUserPrivilages.UserIDColumn)
        End Function

        Public Sub SetUserIDNull()
            ' Assigning Nothing through the UserID property would store Guid.Empty, because
            ' Nothing converts to a Guid's default value; this method is the only way to store a
            ' real null.
            Me(m_dtUserPrivilages.UserIDColumn) = System.Convert.DBNull
        End Sub

        Public Property RoleID() As Global.System.Guid
            Get
                Try
                    ' Same DBNull rule as UserID: check IsRoleIDNull before reading.
                    Return CType(Me(m_dtUserPrivilages.RoleIDColumn), System.Guid)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("The value for column 'RoleID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(m_dtUserPrivilages.RoleIDColumn) = value
            End Set
        End Property

        Public Function IsRoleIDNull() As Boolean
            Return Me.IsNull(m_dtUserPrivilages.RoleIDColumn)
        End Function

        Public Sub SetRoleIDNull()
            ' Stores DBNull.Value; as with UserID, assigning Nothing through the property would
            ' store Guid.Empty instead.
            Me(m_dtUserPrivilages.RoleIDColumn) = System.Convert.DBNull
        End Sub

        Public Property CreateDate() As Date
            Get
                Try
                    ' A cleared cell holds DBNull and fails the cast to Date; assigning Nothing
                    ' through the setter stores Date's default value rather than a null.
                    Return CType(Me(m_dtUserPrivilages.CreateDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CreateDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(m_dtUserPrivilages.CreateDateColumn) = value
            End Set
        End Property

        Public Function IsCreateDateNull() As Boolean
            Return Me.IsNull(m_dtUserPrivilages.CreateDateColumn)
        End Function

        Public Sub SetCreateDateNull()
            ' Clearing is done only through this method, since a Date value can never be null.
            Me(m_dtUserPrivilages.CreateDateColumn) = System.Convert.DBNull
        End Sub

        Public Property ModifiedDate() As Date
            Get
                Try
                    ' Same pattern as CreateDate: check IsModifiedDateNull before reading.
                    Return CType(Me(m_dtUserPrivilages.ModifiedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get

            Set(ByVal value As Date)
                Me(m_dtUserPrivilages.ModifiedDateColumn) = value
            End Set
        End Property

        Public Function IsModifiedDateNull() As Boolean
            Return Me.IsNull(m_dtUserPrivilages.ModifiedDateColumn)
        End Function

        Public Sub SetModifiedDateNull()
            ' Leaves ModifiedDate as DBNull, so IsModifiedDateNull then returns True.
            Me(m_dtUserPrivilages.ModifiedDateColumn) = System.Convert.DBNull
        End Sub
#End Region

    End Class
#End Region

#Region "Class clsDtUserPrivilagesRowChangeEventArgs"
    ''' <summary>
    ''' Carries the typed row and the action from the base DataRowChangeEventArgs; both values are
    ''' fixed at construction.
    ''' </summary>
    Friend Class clsDtUserPrivilagesRowChangeEventArgs
        Inherits EventArgs

#Region "Member Variables"
        Private eventRow As clsDrUserPrivilages
        Private eventAction As DataRowAction
#End Region

#Region "Constructor"
        Public Sub New(ByVal row As clsDrUserPrivilages, ByVal action As DataRowAction)
            MyBase.New()
            eventRow = row
            eventAction = action
        End Sub
#End Region

#Region "Properties"
        Public ReadOnly Property Row() As clsDrUserPrivilages
            Get
                Return eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return eventAction
            End Get
        End Property
#End Region
    End Class
#End Region

End Class

#Region "Class clsDsUserPrivilages "
    ''' <summary>
    ''' Typed dataset that owns one clsDtUserPrivilages table and keeps its own copy of the schema
    ''' serialization mode.
    ''' </summary>
    Friend Class clsDsUserPrivilages
        Inherits DataSet

#Region "Member Variables"
        '-- Tables -- 
        Private dtUserPrivilages As clsDBUserPrivilages.clsDtUserPrivilages
#End Region

#Region "Constructors"
        '-- Constructors -- 
        <System.Diagnostics.DebuggerStepThrough()> _
        Public Sub New()
            MyBase.New()
            ' InitClass runs between BeginInit and EndInit, so the table is added while the
            ' dataset is still initializing.
            BeginInit()
            InitClass()

            ' The handlers are attached only after InitClass, so adding the default table does not
            ' call SchemaChanged.
            Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf SchemaChanged

            AddHandler Tables.CollectionChanged, schemaChangedHandler
            AddHandler Relations.CollectionChanged, schemaChangedHandler
            EndInit()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' Passing False makes the base constructor skip reading the schema; this constructor
            ' reads the schema and data itself below.
            MyBase.New(info, context, False)

            ' In binary form the base class has already restored the tables, so only the dataset's
            ' table field is rebound (InitVars(False)) and the handlers are attached.
            If (IsBinarySerialized(info, context) = True) Then
                InitVars(False)

                Dim schemaChangedHandler1 As CollectionChangeEventHandler = AddressOf SchemaChanged
                AddHandler Tables.CollectionChanged, schemaChangedHandler1
                AddHandler Relations.CollectionChanged, schemaChangedHandler1

                Exit Sub

            End If
            ' The schema text stored under the "XmlSchema" entry is read on both XML paths below.
            Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(System.String)))


            If DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema Then
                ' A scratch DataSet parses the schema first, so the table can be re-added as the
                ' typed class before it is merged into this instance.
                Dim ds As New DataSet()

                Dim schemaReader As New XmlTextReader(New System.IO.StringReader(strSchema))
                ' With no resolver, the reader does not fetch external resources that the schema
                ' text refers to.
                schemaReader.XmlResolver = Nothing
                ds.ReadXmlSchema(schemaReader)

                If Not (ds.Tables("UserPrivilages") Is Nothing) Then
                    ' The table is added only if the schema contains "UserPrivilages"; otherwise
                    ' dtUserPrivilages stays Nothing after InitVars.
                    Tables.Add(New clsDBUserPrivilages.clsDtUserPrivilages(ds.Tables("UserPrivilages")))
                End If

                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' preserveChanges False with MissingSchemaAction.Add copies in any tables or
                ' columns from the schema that this instance lacks.
                Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
                ' The typed table here is new, so its column fields must be rebound before any row
                ' accessor is used.
                InitVars()
            Else
                Dim schemaReader As New XmlTextReader(New System.IO.StringReader(strSchema))
                schemaReader.XmlResolver = Nothing
                ' With ExcludeSchema the schema text is read straight into this instance.
                ReadXmlSchema(schemaReader)
            End If

            ' The row data can be loaded only after the schema is in place, so this call must stay
            ' after both schema branches.
            GetSerializationData(info, context)

            Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf SchemaChanged
            AddHandler Tables.CollectionChanged, schemaChangedHandler
            AddHandler Relations.CollectionChanged, schemaChangedHandler

        End Sub
#End Region

#Region "Properties"
        '-- Tables -- 
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content), _
        System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property UserPrivilages() As clsDBUserPrivilages.clsDtUserPrivilages
            Get
                ' Nothing when the table was removed or was absent from a deserialized schema.
                Return dtUserPrivilages
            End Get
        End Property

        ''' <summary>
        ''' Starts as IncludeSchema; Clone copies this value across explicitly.
        ''' </summary>
        Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

        <System.ComponentModel.BrowsableAttribute(True), _
        System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
        Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
            Get
                Return _schemaSerializationMode
            End Get
            Set(value As SchemaSerializationMode)
                _schemaSerializationMode = value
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

#End Region

        
#Region "Initialize Functions"
        '-- Initialise Functions -- 
        <System.Diagnostics.DebuggerStepThrough()> _
        Protected Overrides Sub InitializeDerivedDataSet()
            ' Base-class hook that rebuilds the default table and settings inside a
            ' BeginInit/EndInit pair, as the public constructor does.
            BeginInit()
            InitClass()
            EndInit()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Public Overrides Function Clone() As DataSet
            ' The base Clone builds a new instance whose own mode field starts at IncludeSchema,
            ' so the mode is copied below or an ExcludeSchema setting would be lost.
            Dim cln As clsDsUserPrivilages = CType(MyBase.Clone, clsDsUserPrivilages)

            cln.InitVars()
            cln.SchemaSerializationMode = Me.SchemaSerializationMode
            Return cln
        End Function

        <System.Diagnostics.DebuggerStepThrough()> _
        Protected Overrides Function ShouldSerializeTables() As Boolean
            ' Returning False keeps the designer from serializing the tables, which InitClass
            ' recreates anyway.
            Return False
        End Function

        <System.Diagnostics.DebuggerStepThrough()> _
        Protected Overrides Function ShouldSerializeRelations() As Boolean
            Return False
        End Function

        <System.Diagnostics.DebuggerStepThrough()> _
        Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
            ' Mirrors the deserialization constructor; Reset clears the default table first, and
            ' that removal runs SchemaChanged, which sets dtUserPrivilages to Nothing until
            ' InitVars runs.
            If DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema Then
                Me.Reset()
                Dim ds As New DataSet()
                ds.ReadXml(reader)
                If Not (ds.Tables("UserPrivilages") Is Nothing) Then
                    Tables.Add(New clsDBUserPrivilages.clsDtUserPrivilages(ds.Tables("UserPrivilages")))
                End If
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
                InitVars()
            Else
                ' Without an embedded schema, the XML is read into the existing typed table, and
                ' InitVars then refreshes the field and column bindings.
                ReadXml(reader)
                InitVars()
            End If
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
            Dim stream As New System.IO.MemoryStream()
            ' Writes this dataset's schema into memory so it can be parsed back as an XmlSchema
            ' object.
            WriteXmlSchema(New XmlTextWriter(stream, Nothing))
            ' Rewinding is required; otherwise the reader would start at the end of the stream and
            ' read nothing.
            stream.Position = 0
            Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
        End Function

        <System.Diagnostics.DebuggerStepThrough()> _
        Friend Sub InitVars()
            ' Rebinds the dataset field and also the table's column fields.
            InitVars(True)
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Friend Sub InitVars(ByVal initTable As Boolean)
            ' A missing table casts to Nothing, so the field is cleared, not left pointing at a
            ' removed table.
            dtUserPrivilages = CType(Tables("UserPrivilages"), clsDBUserPrivilages.clsDtUserPrivilages)
            If initTable = True Then
                If Not (dtUserPrivilages Is Nothing) Then
                    dtUserPrivilages.InitVars()
                End If
            End If
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitClass()

            DataSetName = "UserPrivilages"
            Prefix = ""
            Me.Namespace = "http://tempuri.org/UserPrivilages.xsd"
            EnforceConstraints = True
            ' Matches the field's initial value, so a new dataset embeds its schema when
            ' serialized.
            SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

            ' The only place the table is created directly; every other path rebinds
            ' dtUserPrivilages by name.
            dtUserPrivilages = New clsDBUserPrivilages.clsDtUserPrivilages()
            Tables.Add(dtUserPrivilages)

        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Function ShouldSerializeUserPrivilages() As Boolean
            ' Returning False keeps the designer from serializing this property separately.
            Return False
        End Function

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
            ' Only removals rebind the field; a table added later under the same name is picked up
            ' only by an explicit InitVars call.
            If e.Action = System.ComponentModel.CollectionChangeAction.Remove Then
                InitVars()

            End If
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Public Shared Function GetTypedDataSetSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
            ' A throwaway instance supplies the namespace and the schema bytes to compare.
            Dim ds As New clsDsUserPrivilages()
            Dim type As New XmlSchemaComplexType()
            Dim sequence As New XmlSchemaSequence()
            ' The returned type is a sequence holding one xs:any element in the dataset's
            ' namespace; the full schema goes into xs.
            Dim any As New XmlSchemaAny()
            any.Namespace = ds.Namespace
            sequence.Items.Add(any)
            type.Particle = sequence
            Dim dsSchema As XmlSchema = ds.GetSchemaSerializable

            ' When xs already has schemas for this namespace, each one is compared byte for byte
            ' with this dataset's schema, so the same schema is not added twice.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As New System.IO.MemoryStream()
                Dim s2 As New System.IO.MemoryStream()
                Try
                    Dim schema As XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator()
                    Do While schemas.MoveNext()
                        schema = CType(schemas.Current, XmlSchema)
                        ' Clears bytes left over from the previous schema before this one is
                        ' written.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Only schemas of equal length are compared; for two 100-byte schemas
                        ' whose bytes all match, the loop stops with s1.Position at 100, and the
                        ' existing schema is reused.
                        If s1.Length = s2.Length Then
                            s1.Position = 0
                            s2.Position = 0
                            Do While ((s1.Position <> s1.Length) AndAlso (s1.ReadByte = s2.ReadByte))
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
            ' No identical schema was found, so this dataset's schema is added to the set.
            xs.Add(dsSchema)
            Return type
        End Function
#End Region

        Public Delegate Sub UserPrivilagesRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDBUserPrivilages.clsDtUserPrivilagesRowChangeEventArgs)


    End Class
#End Region
