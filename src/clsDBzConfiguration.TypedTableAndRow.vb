' Defines the typed table, typed row and event-argument types for the zConfiguration data, nested
' inside the partial dataset class. A fresh table builds its twelve columns in InitClass. After
' deserialization or cloning, InitVars instead finds the existing columns by name and stores them
' in the cached column fields. Every typed row property reads and writes through those cached
' DataColumn references, so the fields must be bound before any row is touched. The DataTable base
' creates rows through NewRowFromBuilder, and each row finds its owning table once when it is
' built. Row change and delete notifications from the base are raised again as typed events that
' carry the row cast to clsDrzConfiguration.
Partial Friend NotInheritable Class clsDBzConfiguration
    Partial Friend Class clsDtzConfiguration
        Inherits TypedTableBase(Of clsDrzConfiguration)

        ''' <summary>
        ''' Creates an empty table named zConfiguration. BeginInit and EndInit wrap InitClass so
        ''' that adding all the columns counts as one initialization step.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "zConfiguration"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies the name from another table, and copies case sensitivity, locale and namespace
        ''' only where they differ from that table's DataSet, so matching settings stay inherited.
        ''' No columns are built here. table.DataSet must be set, because each comparison reads a
        ''' member from it.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name instead of by object, so two separate
            ' CultureInfo objects for the same culture count as equal and are not copied.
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
        ''' The base restores the columns from the serialized data, and InitClass is not run on this
        ''' path. InitVars is required so the cached fields point at the restored columns; without
        ''' it, every typed row accessor would have no column to read.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Each ...Column property returns the field set by InitClass or InitVars.
        ''' clsDrzConfiguration uses these properties for every get, set and null check.
        ''' </summary>
        Public ReadOnly Property ConfigIDColumn() As DataColumn
            Get
                Return Me.m_dcConfigID
            End Get
        End Property

        Public ReadOnly Property DPSVersionIDColumn() As DataColumn
            Get
                Return Me.m_dcDPSVersionID
            End Get
        End Property

        Public ReadOnly Property MenuConfigIDColumn() As DataColumn
            Get
                Return Me.m_dcMenuConfigID
            End Get
        End Property

        Public ReadOnly Property LocalSQLConnectionColumn() As DataColumn
            Get
                Return Me.m_dcLocalSQLConnection
            End Get
        End Property

        Public ReadOnly Property HQSQLConnectionColumn() As DataColumn
            Get
                Return Me.m_dcHQSQLConnection
            End Get
        End Property

        Public ReadOnly Property WebServiceURIColumn() As DataColumn
            Get
                Return Me.m_dcWebServiceURI
            End Get
        End Property

        Public ReadOnly Property WebServiceUserColumn() As DataColumn
            Get
                Return Me.m_dcWebServiceUser
            End Get
        End Property

        Public ReadOnly Property WebServicePassColumn() As DataColumn
            Get
                Return Me.m_dcWebServicePass
            End Get
        End Property

        Public ReadOnly Property SyncScopeNameColumn() As DataColumn
            Get
                Return Me.m_dcSyncScopeName
            End Get
        End Property

        Public ReadOnly Property SyncScopeTableNamesColumn() As DataColumn
            Get
                Return Me.m_dcSyncScopeTableNames
            End Get
        End Property

        Public ReadOnly Property SyncReScopeTableNamesColumn() As DataColumn
            Get
                Return Me.m_dcSyncReScopeTableNames
            End Get
        End Property

        Public ReadOnly Property LogoPathColumn() As DataColumn
            Get
                Return Me.m_dcLogoPath
            End Get
        End Property

        ''' <summary>
        ''' Rows.Count also counts rows marked Deleted that have not yet been accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the untyped row to the typed row. The cast holds because rows are created by
        ''' NewRowFromBuilder. An index outside 0 to Count-1 throws from the Rows collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrzConfiguration
            Get
                Return CType(Me.Rows(index), clsDrzConfiguration)
            End Get
        End Property

        ''' <summary>
        ''' The row must come from this table, through NewzConfigurationRow, and must not already
        ''' belong to a table; otherwise Rows.Add throws.
        ''' </summary>
        Public Overloads Sub AddzConfigurationRow(ByVal row As clsDrzConfiguration)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Builds a row in one call by filling ItemArray, which assigns values by column position.
        ''' </summary>
        Public Overloads Function AddzConfigurationRow(ByVal ConfigID As Guid, _
                    ByVal DPSVersionID As Integer, _
                    ByVal MenuConfigID As Integer, _
                    ByVal LocalSQLConnection As String, _
                    ByVal HQSQLConnection As String, _
                    ByVal WebServiceURI As String, _
                    ByVal WebServiceUser As String, _
                    ByVal WebServicePass As String, _
                    ByVal SyncScopeName As String, _
                    ByVal SyncScopeTableNames As String, _
                    ByVal SyncReScopeTableNames As String, _
                    ByVal LogoPath As String) As clsDrzConfiguration
            Dim rowzConfigurationRow As clsDrzConfiguration = CType(Me.NewRow, clsDrzConfiguration)
            ' The order of this array must match the order in which InitClass adds columns. For
            ' example, element 1 (DPSVersionID) lands in column 1, and element 11 (LogoPath) in
            ' column 11. Swapping two entries would silently store values in the wrong columns, or
            ' fail the type check for ConfigID or the Integer columns.
            Dim columnValuesArray() As Object = New Object() {ConfigID, DPSVersionID, MenuConfigID, LocalSQLConnection, HQSQLConnection, WebServiceURI, WebServiceUser, WebServicePass, SyncScopeName, SyncScopeTableNames, SyncReScopeTableNames, LogoPath}
            rowzConfigurationRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowzConfigurationRow)
            Return rowzConfigurationRow
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into the instance returned by CreateInstance. InitVars
        ''' then looks the columns up by name again, so the clone's cached fields refer to its own
        ''' column objects.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDtzConfiguration = CType(MyBase.Clone, clsDtzConfiguration)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Base operations that need a new empty table, such as Clone, call this method so they
        ''' produce the typed class. The CType in Clone relies on it.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtzConfiguration
        End Function

        ''' <summary>
        ''' Finds each column by name. A name that is missing from Columns leaves its field Nothing,
        ''' and any typed accessor that uses that field then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcConfigID = Me.Columns("ConfigID")
            Me.m_dcDPSVersionID = Me.Columns("DPSVersionID")
            Me.m_dcMenuConfigID = Me.Columns("MenuConfigID")
            Me.m_dcLocalSQLConnection = Me.Columns("LocalSQLConnection")
            Me.m_dcHQSQLConnection = Me.Columns("HQSQLConnection")
            Me.m_dcWebServiceURI = Me.Columns("WebServiceURI")
            Me.m_dcWebServiceUser = Me.Columns("WebServiceUser")
            Me.m_dcWebServicePass = Me.Columns("WebServicePass")
            Me.m_dcSyncScopeName = Me.Columns("SyncScopeName")
            Me.m_dcSyncScopeTableNames = Me.Columns("SyncScopeTableNames")
            Me.m_dcSyncReScopeTableNames = Me.Columns("SyncReScopeTableNames")
            Me.m_dcLogoPath = Me.Columns("LogoPath")
        End Sub

        ''' <summary>
        ''' The order of these Add calls sets each column's position, which AddzConfigurationRow
        ''' relies on. Each column has no expression and maps to an XML element. Only ConfigID
        ''' rejects DBNull; the other eleven columns accept it, which is why only they have
        ''' Is...Null and Set...Null pairs.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcConfigID = New DataColumn("ConfigID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            ' Because ConfigID rejects DBNull, adding or editing a row in a way that leaves
            ' ConfigID as DBNull raises NoNullAllowedException.
            Me.m_dcConfigID.AllowDBNull = False
            Me.Columns.Add(Me.m_dcConfigID)
            Me.m_dcDPSVersionID = New DataColumn("DPSVersionID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.m_dcDPSVersionID.AllowDBNull = True
            Me.Columns.Add(Me.m_dcDPSVersionID)
            Me.m_dcMenuConfigID = New DataColumn("MenuConfigID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.m_dcMenuConfigID.AllowDBNull = True
            Me.Columns.Add(Me.m_dcMenuConfigID)
            Me.m_dcLocalSQLConnection = New DataColumn("LocalSQLConnection", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcLocalSQLConnection.AllowDBNull = True
            Me.Columns.Add(Me.m_dcLocalSQLConnection)
            Me.m_dcHQSQLConnection = New DataColumn("HQSQLConnection", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcHQSQLConnection.AllowDBNull = True
            Me.Columns.Add(Me.m_dcHQSQLConnection)
            Me.m_dcWebServiceURI = New DataColumn("WebServiceURI", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcWebServiceURI.AllowDBNull = True
            Me.Columns.Add(Me.m_dcWebServiceURI)
            Me.m_dcWebServiceUser = New DataColumn("WebServiceUser", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcWebServiceUser.AllowDBNull = True
            Me.Columns.Add(Me.m_dcWebServiceUser)
            Me.m_dcWebServicePass = New DataColumn("WebServicePass", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcWebServicePass.AllowDBNull = True
            Me.Columns.Add(Me.m_dcWebServicePass)
            Me.m_dcSyncScopeName = New DataColumn("SyncScopeName", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcSyncScopeName.AllowDBNull = True
            Me.Columns.Add(Me.m_dcSyncScopeName)
            Me.m_dcSyncScopeTableNames = New DataColumn("SyncScopeTableNames", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcSyncScopeTableNames.AllowDBNull = True
            Me.Columns.Add(Me.m_dcSyncScopeTableNames)
            Me.m_dcSyncReScopeTableNames = New DataColumn("SyncReScopeTableNames", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcSyncReScopeTableNames.AllowDBNull = True
            Me.Columns.Add(Me.m_dcSyncReScopeTableNames)
            Me.m_dcLogoPath = New DataColumn("LogoPath", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcLogoPath.AllowDBNull = True
            Me.Columns.Add(Me.m_dcLogoPath)
        End Sub

        ''' <summary>
        ''' Returns a detached row holding the column defaults, which are DBNull for every column
        ''' here. The row joins the table only when passed to AddzConfigurationRow.
        ''' </summary>
        Public Function NewzConfigurationRow() As clsDrzConfiguration
            Return CType(Me.NewRow, clsDrzConfiguration)
        End Function

        ''' <summary>
        ''' NewRow calls this to build each row. That makes every row in this table a
        ''' clsDrzConfiguration, which the casts in Item and the event overrides rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrzConfiguration(builder)
        End Function

        ''' <summary>
        ''' Tells the base which row type to use when it builds typed row arrays, for example for
        ''' Select results.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrzConfiguration)
        End Function

        ''' <summary>
        ''' The base runs first, so untyped RowChanged handlers see the change before typed ones.
        ''' The typed event is raised only when at least one handler is attached, which avoids
        ''' creating event arguments for nothing.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.zConfigurationRowChangedEvent) Is Nothing) Then
                RaiseEvent zConfigurationRowChanged(Me, New clsDtzConfigurationRowChangeEventArgs(CType(e.Row, clsDrzConfiguration), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Runs before the change is committed, so typed handlers see the row while the change is
        ''' still in progress, after the untyped RowChanging handlers.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.zConfigurationRowChangingEvent) Is Nothing) Then
                RaiseEvent zConfigurationRowChanging(Me, New clsDtzConfigurationRowChangeEventArgs(CType(e.Row, clsDrzConfiguration), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' By this point the row is deleted, so typed handlers reading its current values get
        ''' DeletedRowInaccessibleException. Only the row reference and the Action value are
        ''' dependable here.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.zConfigurationRowDeletedEvent) Is Nothing) Then
                RaiseEvent zConfigurationRowDeleted(Me, New clsDtzConfigurationRowChangeEventArgs(CType(e.Row, clsDrzConfiguration), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Runs before deletion, while the row's current values can still be read, so handlers can
        ''' inspect them here rather than in the Deleted event.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.zConfigurationRowDeletingEvent) Is Nothing) Then
                RaiseEvent zConfigurationRowDeleting(Me, New clsDtzConfigurationRowChangeEventArgs(CType(e.Row, clsDrzConfiguration), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out at once, without leaving a Deleted-state row for a later
        ''' update to act on. Calling Delete on the row keeps that state instead.
        ''' </summary>
        Public Sub RemovezConfigurationRow(ByVal row As clsDrzConfiguration)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' This is the handler signature for the four typed row events raised above.
        ''' </summary>
        Public Delegate Sub zConfigurationRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtzConfigurationRowChangeEventArgs)

    End Class

    ''' <summary>
    ''' The typed row exposes each column as a property and reaches the column objects through its
    ''' owning table.
    ''' </summary>
    Friend Class clsDrzConfiguration
        Inherits DataRow

        ''' <summary>
        ''' Holds the owning table, set once in the constructor, so each accessor avoids casting
        ''' Me.Table again.
        ''' </summary>
        Private m_dtzConfiguration As clsDtzConfiguration

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table comes from the builder. The cast succeeds because
            ' clsDtzConfiguration.NewRowFromBuilder is what constructs these rows.
            Me.m_dtzConfiguration = CType(Me.Table, clsDtzConfiguration)
        End Sub

        ''' <summary>
        ''' There is no DBNull handling because the column rejects DBNull once the row is in the
        ''' table. On a new row, where the default is DBNull, reading before assigning throws a
        ''' plain InvalidCastException.
        ''' </summary>
        Public Property ConfigID() As Guid
            Get
                Return CType(Me(Me.m_dtzConfiguration.ConfigIDColumn), Guid)
            End Get
            Set(ByVal value As Guid)
                Me(Me.m_dtzConfiguration.ConfigIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A DBNull value fails the Integer cast with InvalidCastException, and the getter raises
        ''' that again as StrongTypingException. Call IsDPSVersionIDNull first; for example, after
        ''' SetDPSVersionIDNull, IsDPSVersionIDNull returns True and this getter throws.
        ''' </summary>
        Public Property DPSVersionID() As Integer
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.DPSVersionIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'DPSVersionID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dtzConfiguration.DPSVersionIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Checks for DBNull through the cached column, without running the getter's cast.
        ''' </summary>
        Public Function IsDPSVersionIDNull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.DPSVersionIDColumn)
        End Function

        ''' <summary>
        ''' Stores Convert.DBNull, which is DBNull.Value; the column allows it.
        ''' </summary>
        Public Sub SetDPSVersionIDNull()
            Me(Me.m_dtzConfiguration.DPSVersionIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same null rule as DPSVersionID: test IsMenuConfigIDNull before reading, or
        ''' catch StrongTypingException.
        ''' </summary>
        Public Property MenuConfigID() As Integer
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.MenuConfigIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'MenuConfigID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dtzConfiguration.MenuConfigIDColumn) = value
            End Set
        End Property

        Public Function IsMenuConfigIDNull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.MenuConfigIDColumn)
        End Function

        Public Sub SetMenuConfigIDNull()
            Me(Me.m_dtzConfiguration.MenuConfigIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Converting DBNull to String throws InvalidCastException, so a null column surfaces here
        ''' as StrongTypingException, not as Nothing.
        ''' </summary>
        Public Property LocalSQLConnection() As String
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.LocalSQLConnectionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'LocalSQLConnection' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtzConfiguration.LocalSQLConnectionColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' An empty string is a stored value, not DBNull, so after setting the property to "" this
        ''' returns False.
        ''' </summary>
        Public Function IsLocalSQLConnectionNull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.LocalSQLConnectionColumn)
        End Function

        Public Sub SetLocalSQLConnectionNull()
            Me(Me.m_dtzConfiguration.LocalSQLConnectionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same read rule as LocalSQLConnection: the getter throws when the value is
        ''' DBNull, so check IsHQSQLConnectionNull first.
        ''' </summary>
        Public Property HQSQLConnection() As String
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.HQSQLConnectionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'HQSQLConnection' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtzConfiguration.HQSQLConnectionColumn) = value
            End Set
        End Property

        Public Function IsHQSQLConnectionNull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.HQSQLConnectionColumn)
        End Function

        Public Sub SetHQSQLConnectionNull()
            Me(Me.m_dtzConfiguration.HQSQLConnectionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The column holds the value as a String, and nothing here checks its format.
        ''' </summary>
        Public Property WebServiceURI() As String
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.WebServiceURIColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WebServiceURI' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtzConfiguration.WebServiceURIColumn) = value
            End Set
        End Property

        Public Function IsWebServiceURINull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.WebServiceURIColumn)
        End Function

        Public Sub SetWebServiceURINull()
            Me(Me.m_dtzConfiguration.WebServiceURIColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reading this property on a row where SetWebServiceUserNull was called throws
        ''' StrongTypingException.
        ''' </summary>
        Public Property WebServiceUser() As String
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.WebServiceUserColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WebServiceUser' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtzConfiguration.WebServiceUserColumn) = value
            End Set
        End Property

        Public Function IsWebServiceUserNull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.WebServiceUserColumn)
        End Function

        Public Sub SetWebServiceUserNull()
            Me(Me.m_dtzConfiguration.WebServiceUserColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same read rule as the other string columns; IsWebServicePassNull separates
        ''' an unset value from an empty one.
        ''' </summary>
        Public Property WebServicePass() As String
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.WebServicePassColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WebServicePass' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtzConfiguration.WebServicePassColumn) = value
            End Set
        End Property

        Public Function IsWebServicePassNull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.WebServicePassColumn)
        End Function

        Public Sub SetWebServicePassNull()
            Me(Me.m_dtzConfiguration.WebServicePassColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This getter and setter follow the same rule: reading DBNull throws, and writing a String
        ''' stores it as given.
        ''' </summary>
        Public Property SyncScopeName() As String
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.SyncScopeNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SyncScopeName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtzConfiguration.SyncScopeNameColumn) = value
            End Set
        End Property

        Public Function IsSyncScopeNameNull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.SyncScopeNameColumn)
        End Function

        Public Sub SetSyncScopeNameNull()
            Me(Me.m_dtzConfiguration.SyncScopeNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The whole text is stored as one String. Any splitting into separate table names happens
        ''' outside this row.
        ''' </summary>
        Public Property SyncScopeTableNames() As String
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.SyncScopeTableNamesColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SyncScopeTableNames' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtzConfiguration.SyncScopeTableNamesColumn) = value
            End Set
        End Property

        Public Function IsSyncScopeTableNamesNull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.SyncScopeTableNamesColumn)
        End Function

        Public Sub SetSyncScopeTableNamesNull()
            Me(Me.m_dtzConfiguration.SyncScopeTableNamesColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reading after SetSyncReScopeTableNamesNull throws StrongTypingException. Writing ""
        ''' stores an empty value that IsSyncReScopeTableNamesNull treats as not null.
        ''' </summary>
        Public Property SyncReScopeTableNames() As String
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.SyncReScopeTableNamesColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SyncReScopeTableNames' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtzConfiguration.SyncReScopeTableNamesColumn) = value
            End Set
        End Property

        Public Function IsSyncReScopeTableNamesNull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.SyncReScopeTableNamesColumn)
        End Function

        Public Sub SetSyncReScopeTableNamesNull()
            Me(Me.m_dtzConfiguration.SyncReScopeTableNamesColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This is the last column, at position 11 in AddzConfigurationRow's array, and it follows
        ''' the same DBNull read rule.
        ''' </summary>
        Public Property LogoPath() As String
            Get
                Try
                    Return CType(Me(Me.m_dtzConfiguration.LogoPathColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'LogoPath' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtzConfiguration.LogoPathColumn) = value
            End Set
        End Property

        Public Function IsLogoPathNull() As Boolean
            Return Me.IsNull(Me.m_dtzConfiguration.LogoPathColumn)
        End Function

        ''' <summary>
        ''' Once this sets the value to DBNull, the LogoPath getter throws until a new value is
        ''' assigned.
        ''' </summary>
        Public Sub SetLogoPathNull()
            Me(Me.m_dtzConfiguration.LogoPathColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Carries the typed row and the action captured when the table raises one of its four typed
    ''' events. Both values are fixed at construction.
    ''' </summary>
    Friend Class clsDtzConfigurationRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrzConfiguration
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrzConfiguration, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrzConfiguration
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Gives the base DataRowAction passed in by the table, for example Add for a newly added
        ''' row or Delete during the delete events.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
