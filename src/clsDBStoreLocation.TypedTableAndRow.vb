' Defines a strongly typed ADO.NET table and row for store locations, plus the argument type for
' the table's row events. clsDtStoreLocation either builds its eleven columns itself in InitClass
' or, when it starts as an empty table built from a read-back schema, binds its column fields by
' name in InitVars. clsDrStoreLocation reads and writes every value through those column fields,
' so the fields must be set before any row accessor runs. The table makes all its rows through
' NewRowFromBuilder, which is what lets each base row event be re-raised as a typed event carrying
' a clsDrStoreLocation and its DataRowAction.
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServer
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBStoreLocation

#Region "Partial Class StoreLocation "
    Partial Friend Class clsDtStoreLocation
        Inherits TypedTableBase(Of clsDrStoreLocation)

        ''' <summary>
        ''' These column objects are shared by every row of the table, because each row accessor
        ''' indexes itself with them, so each must be the column that actually sits in this table's
        ''' Columns collection.
        ''' </summary>
        Private m_dcLocationID As DataColumn
        Private m_dcStoreName As DataColumn
        Private m_dcStoreCode As DataColumn
        Private m_dcAddress As DataColumn
        Private m_dcState As DataColumn
        Private m_dcPostCode As DataColumn
        Private m_dcCountry As DataColumn
        Private m_dcPhone As DataColumn
        Private m_dcIsManufactory As DataColumn
        Private m_dcCreatedDate As DataColumn
        Private m_dcModifiedDate As DataColumn

        ''' <summary>
        ''' One signature serves all four typed row events; its argument carries the row already
        ''' cast to clsDrStoreLocation.
        ''' </summary>
        Public Delegate Sub StoreLocationRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtStoreLocationRowChangeEventArgs)

        Public Event StoreLocationRowChanging As StoreLocationRowChangeEventHandler
        Public Event StoreLocationRowChanged As StoreLocationRowChangeEventHandler
        Public Event StoreLocationRowDeleting As StoreLocationRowChangeEventHandler
        Public Event StoreLocationRowDeleted As StoreLocationRowChangeEventHandler

        ''' <summary>
        ''' Builds the full schema from scratch; BeginInit and EndInit wrap InitClass so the columns
        ''' are added inside a single initialization phase.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "StoreLocation"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Takes the settings of a table that clsDsStoreLocation reads back; InitVars binds the
        ''' columns afterwards.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' The source table must belong to a DataSet, because that DataSet's settings are read
            ' here. A setting is copied only when the source table overrides its DataSet's value;
            ' otherwise it is left unset, so this table follows whichever DataSet it is later
            ' added to.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            ' No columns are created here; the containing DataSet adds them by merging the
            ' read-back schema into this table.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Each column property returns Nothing until InitClass or InitVars has run on this
        ''' instance.
        ''' </summary>
        Friend ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return Me.m_dcLocationID
            End Get
        End Property

        Friend ReadOnly Property StoreNameColumn() As DataColumn
            Get
                Return Me.m_dcStoreName
            End Get
        End Property

        Friend ReadOnly Property StoreCodeColumn() As DataColumn
            Get
                Return Me.m_dcStoreCode
            End Get
        End Property

        Friend ReadOnly Property AddressColumn() As DataColumn
            Get
                Return Me.m_dcAddress
            End Get
        End Property

        Friend ReadOnly Property StateColumn() As DataColumn
            Get
                Return Me.m_dcState
            End Get
        End Property

        Friend ReadOnly Property PostCodeColumn() As DataColumn
            Get
                Return Me.m_dcPostCode
            End Get
        End Property

        Friend ReadOnly Property CountryColumn() As DataColumn
            Get
                Return Me.m_dcCountry
            End Get
        End Property

        Friend ReadOnly Property PhoneColumn() As DataColumn
            Get
                Return Me.m_dcPhone
            End Get
        End Property

        Friend ReadOnly Property IsManufactoryColumn() As DataColumn
            Get
                Return Me.m_dcIsManufactory
            End Get
        End Property

        Friend ReadOnly Property CreatedDateColumn() As DataColumn
            Get
                Return Me.m_dcCreatedDate
            End Get
        End Property

        Friend ReadOnly Property ModifiedDateColumn() As DataColumn
            Get
                Return Me.m_dcModifiedDate
            End Get
        End Property

        ''' <summary>
        ''' Looks each column up by name in the current Columns collection. A name missing from the
        ''' schema leaves that field Nothing, and the matching row accessors then cannot be used.
        ''' Call this after the columns exist, for example after a Merge has filled them in.
        ''' </summary>
        Friend Sub InitVars()

            m_dcLocationID = Me.Columns("LocationID")
            m_dcStoreName = Me.Columns("StoreName")
            m_dcStoreCode = Me.Columns("StoreCode")
            m_dcAddress = Me.Columns("Address")
            m_dcState = Me.Columns("State")
            m_dcPostCode = Me.Columns("PostCode")
            m_dcCountry = Me.Columns("Country")
            m_dcPhone = Me.Columns("Phone")
            m_dcIsManufactory = Me.Columns("IsManufactory")
            m_dcCreatedDate = Me.Columns("CreatedDate")
            m_dcModifiedDate = Me.Columns("ModifiedDate")

        End Sub

        ''' <summary>
        ''' Adds the columns in a fixed order, and that order sets the ItemArray positions:
        ''' LocationID is at index 0, StoreName at 1 and ModifiedDate at 10. Only LocationID and
        ''' StoreName refuse DBNull; every other column accepts it.
        ''' </summary>
        Private Sub InitClass()


            ' No default value is given, so a new row holds DBNull here, and adding it to the
            ' table before LocationID and StoreName are set raises a NoNullAllowedException.
            ' MappingType.Element writes the value as a child element in XML.
            Me.m_dcLocationID = New DataColumn("LocationID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcLocationID.AllowDBNull = False
            Me.Columns.Add(Me.m_dcLocationID)

            Me.m_dcStoreName = New DataColumn("StoreName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcStoreName.AllowDBNull = False
            Me.Columns.Add(Me.m_dcStoreName)

            Me.m_dcStoreCode = New DataColumn("StoreCode", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcStoreCode.AllowDBNull = True
            Me.Columns.Add(Me.m_dcStoreCode)

            Me.m_dcAddress = New DataColumn("Address", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcAddress.AllowDBNull = True
            Me.Columns.Add(Me.m_dcAddress)

            Me.m_dcState = New DataColumn("State", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcState.AllowDBNull = True
            Me.Columns.Add(Me.m_dcState)

            Me.m_dcPostCode = New DataColumn("PostCode", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPostCode.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPostCode)



            Me.m_dcCountry = New DataColumn("Country", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcCountry.AllowDBNull = True
            Me.Columns.Add(Me.m_dcCountry)

            Me.m_dcPhone = New DataColumn("Phone", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPhone.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPhone)

            ' Nullable Boolean, so the column has three states: True, False and DBNull. Read
            ' IsIsManufactoryNull before using the Boolean getter.
            Me.m_dcIsManufactory = New DataColumn("IsManufactory", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcIsManufactory.AllowDBNull = True
            Me.Columns.Add(Me.m_dcIsManufactory)

            ' Both date columns accept DBNull and get no automatic value; callers must fill them
            ' in themselves.
            Me.m_dcCreatedDate = New DataColumn("CreatedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcCreatedDate.AllowDBNull = True
            Me.Columns.Add(Me.m_dcCreatedDate)


            Me.m_dcModifiedDate = New DataColumn("ModifiedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcModifiedDate.AllowDBNull = True
            Me.Columns.Add(Me.m_dcModifiedDate)

        End Sub


        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, which is why this cast succeeds. The row comes
        ''' back detached, with every column set to DBNull, until it is passed to Rows.Add.
        ''' </summary>
        Public Function NewStoreLocationRow() As clsDrStoreLocation
            Return CType(Me.NewRow, clsDrStoreLocation)
        End Function

        ''' <summary>
        ''' This is the one place rows of this table are constructed, so every row the table holds
        ''' is a clsDrStoreLocation, and the casts in the event overrides rely on that.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrStoreLocation(builder)
        End Function

        ''' <summary>
        ''' Tells the base class which row type to use when it creates arrays of rows, so those
        ''' arrays are typed clsDrStoreLocation arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrStoreLocation)
        End Function

        ''' <summary>
        ''' The base handler runs first, so handlers of the general RowChanged event see the change
        ''' before StoreLocationRowChanged listeners do.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent StoreLocationRowChanged(Me, New clsDtStoreLocationRowChangeEventArgs(CType(e.Row, clsDrStoreLocation), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is committed, so a handler that throws here cancels the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent StoreLocationRowChanging(Me, New clsDtStoreLocationRowChangeEventArgs(CType(e.Row, clsDrStoreLocation), e.Action))
        End Sub

        ''' <summary>
        ''' By this point the row is in the Deleted state, so reading its typed properties in a
        ''' handler throws DeletedRowInaccessibleException.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent StoreLocationRowDeleted(Me, New clsDtStoreLocationRowChangeEventArgs(CType(e.Row, clsDrStoreLocation), e.Action))
        End Sub

        ''' <summary>
        ''' Raised while the row's current values can still be read, which makes this the event to
        ''' use for inspecting a row that is about to be deleted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent StoreLocationRowDeleting(Me, New clsDtStoreLocationRowChangeEventArgs(CType(e.Row, clsDrStoreLocation), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove detaches the row at once. Unlike Delete, it leaves no Deleted row behind, so
        ''' the removal does not appear in GetChanges.
        ''' </summary>
        Public Sub RemoveStoreLocationRow(ByVal row As clsDrStoreLocation)
            Me.Rows.Remove(row)
        End Sub

    End Class
#End Region

#Region "Orginal Data Setter "
    ''' <summary>
    ''' Typed row. Each property reads or writes through the owning table's column fields.
    ''' </summary>
    Friend Class clsDrStoreLocation
        Inherits DataRow

        Private m_dtStoreLocation As clsDtStoreLocation

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The base constructor has already tied the row to its table through the builder; the
            ' typed reference is kept so that each accessor can reach the column fields without
            ' casting again.
            Me.m_dtStoreLocation = CType(Me.Table, clsDtStoreLocation)
        End Sub

        ''' <summary>
        ''' There is no DBNull handling here. On a new row where LocationID has not been set, the
        ''' getter's cast of DBNull raises InvalidCastException.
        ''' </summary>
        Public Property LocationID() As System.Guid
            Get
                Return CType(Me(Me.m_dtStoreLocation.LocationIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.m_dtStoreLocation.LocationIDColumn) = value
            End Set
        End Property

        Public Property StoreName() As String
            Get
                Return CType(Me(Me.m_dtStoreLocation.StoreNameColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtStoreLocation.StoreNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Casting DBNull to String raises InvalidCastException. The getter turns it into a
        ''' StrongTypingException that keeps the original exception as its inner exception. Callers
        ''' should test IsStoreCodeNull first.
        ''' </summary>
        Public Property StoreCode() As String
            Get
                Try
                    Return CType(Me(Me.m_dtStoreLocation.StoreCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'StoreCode' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtStoreLocation.StoreCodeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns True when the stored value is DBNull; an empty string counts as a value, not as
        ''' null.
        ''' </summary>
        Public Function IsStoreCodeNull() As Boolean
            Return Me.IsNull(Me.m_dtStoreLocation.StoreCodeColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, the only way through these members to put a nullable column back to its
        ''' null state.
        ''' </summary>
        Public Sub SetStoreCodeNull()
            Me(Me.m_dtStoreLocation.StoreCodeColumn) = System.Convert.DBNull
        End Sub

        Public Property Address() As String
            Get
                Try
                    Return CType(Me(Me.m_dtStoreLocation.AddressColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Address' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtStoreLocation.AddressColumn) = value
            End Set
        End Property

        Public Function IsAddressNull() As Boolean
            Return Me.IsNull(Me.m_dtStoreLocation.AddressColumn)
        End Function

        Public Sub SetAddressNull()
            Me(Me.m_dtStoreLocation.AddressColumn) = System.Convert.DBNull
        End Sub

        Public Property State() As String
            Get
                Try
                    Return CType(Me(Me.m_dtStoreLocation.StateColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'State' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtStoreLocation.StateColumn) = value
            End Set
        End Property

        Public Function IsStateNull() As Boolean
            Return Me.IsNull(Me.m_dtStoreLocation.StateColumn)
        End Function

        Public Sub SetStateNull()
            Me(Me.m_dtStoreLocation.StateColumn) = System.Convert.DBNull
        End Sub

        Public Property PostCode() As String
            Get
                Try
                    Return CType(Me(Me.m_dtStoreLocation.PostCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PostCode' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtStoreLocation.PostCodeColumn) = value
            End Set
        End Property

        Public Function IsPostCodeNull() As Boolean
            Return Me.IsNull(Me.m_dtStoreLocation.PostCodeColumn)
        End Function

        Public Sub SetPostCodeNull()
            Me(Me.m_dtStoreLocation.PostCodeColumn) = System.Convert.DBNull
        End Sub

        Public Property Country() As String
            Get
                Try
                    Return CType(Me(Me.m_dtStoreLocation.CountryColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Country' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtStoreLocation.CountryColumn) = value
            End Set
        End Property

        Public Function IsCountryNull() As Boolean
            Return Me.IsNull(Me.m_dtStoreLocation.CountryColumn)
        End Function

        Public Sub SetCountryNull()
            Me(Me.m_dtStoreLocation.CountryColumn) = System.Convert.DBNull
        End Sub

        Public Property Phone() As String
            Get
                Try
                    Return CType(Me(Me.m_dtStoreLocation.PhoneColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Phone' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtStoreLocation.PhoneColumn) = value
            End Set
        End Property

        Public Function IsPhoneNull() As Boolean
            Return Me.IsNull(Me.m_dtStoreLocation.PhoneColumn)
        End Function

        Public Sub SetPhoneNull()
            Me(Me.m_dtStoreLocation.PhoneColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A Boolean cannot hold DBNull, so this getter throws for the third state; for example, on
        ''' a fresh row it throws until True or False is assigned.
        ''' </summary>
        Public Property IsManufactory() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtStoreLocation.IsManufactoryColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'IsManufactory' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtStoreLocation.IsManufactoryColumn) = value
            End Set
        End Property

        Public Function IsIsManufactoryNull() As Boolean
            Return Me.IsNull(Me.m_dtStoreLocation.IsManufactoryColumn)
        End Function

        Public Sub SetIsManufactoryNull()
            Me(Me.m_dtStoreLocation.IsManufactoryColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Date getters follow the same rule: DBNull raises a StrongTypingException, so check
        ''' IsCreatedDateNull or IsModifiedDateNull first.
        ''' </summary>
        Public Property CreatedDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtStoreLocation.CreatedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtStoreLocation.CreatedDateColumn) = value
            End Set
        End Property

        Public Function IsCreatedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtStoreLocation.CreatedDateColumn)
        End Function

        Public Sub SetCreatedDateNull()
            Me(Me.m_dtStoreLocation.CreatedDateColumn) = System.Convert.DBNull
        End Sub

        Public Property ModifiedDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtStoreLocation.ModifiedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtStoreLocation.ModifiedDateColumn) = value
            End Set
        End Property

        Public Function IsModifiedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtStoreLocation.ModifiedDateColumn)
        End Function

        Public Sub SetModifiedDateNull()
            Me(Me.m_dtStoreLocation.ModifiedDateColumn) = System.Convert.DBNull
        End Sub

    End Class
   
#End Region

#Region "Row Event Class" 


    ''' <summary>
    ''' Carries the row and the DataRowAction taken from the base event, such as Add, Change or
    ''' Delete. Both values are fixed at construction and exposed read-only.
    ''' </summary>
    Friend Class clsDtStoreLocationRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrStoreLocation
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrStoreLocation, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrStoreLocation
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
