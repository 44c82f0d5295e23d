' Loads pile testing records from SQL Server into DataTables, and defines a strongly typed table
' and row with the same PileTesting columns. GetPileTesting builds its SELECT from the configured
' DPS version and from whichever optional filters are set, adds a parameter for each clause it
' appends, and hands the adapter back to the caller. GetPipeTestingReport joins tests to the pile
' schedule over a date range. The typed table declares eight columns in a fixed order that
' AddPileTestingRow relies on. Its rows reach those columns through the table reference each row
' caches when it is built.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileTesting

#Region "Read Routines"

    ''' <summary>
    ''' This function gets all pile testing records
    ''' </summary>
    ''' <param name="daAdapter">SqlDataAdapter to fill</param>
    Friend Shared Function GetPileTesting(ByRef daAdapter As SqlDataAdapter, _
                                     ByVal strPileNumber As String, _
                                     ByVal strPileDiameter As String, _
                                     ByVal startDate As Date, _
                                     ByVal endDate As Date, _
                                     ByVal pileTestingType As frmTabletPileTesting.PileTestingType) As DataTable
        ' Each filter clause appended below is paired with a parameter added further down under
        ' the same condition, so a change to one condition must be mirrored in the other or the
        ' query will reference an undeclared parameter.
        Try
            Dim strSQL As String
            ' The version chooses both the column list and the column that @PileNumber matches:
            ' PileNumber for single piles, Zone for cross piles. Both versions return only rows
            ' with IsActive = 1.
            Select Case g_DPSConfiguration.DPSVersionID
                Case DPSVersions.ValtatiaPilingSystem_SinglePiles
                    ' strPileNumber is used as a LIKE pattern, so wildcards pass through: "%"
                    ' returns every active record, while "P1" matches only that exact value.
                    strSQL = "SELECT p.[PileTestingID], p.[PileNumber] as [Pile Number], p.[PileTestingTypeName] as [Pile Testing Type] , p.[CreatedDate] as [Created Date], p.[ModifiedDate], p.[IsActive] FROM PileTesting as p WHERE p.[IsActive] =1 AND p.[PileNumber] LIKE @PileNumber "
                Case DPSVersions.CrossPilesOnly
                    strSQL = "SELECT p.[PileTestingID], p.[Zone], p.[PileNumber] as [Pile Number], p.[PileTestingTypeName] as [Pile Testing Type] , p.[CreatedDate] as [Created Date], p.[ModifiedDate], p.[IsActive] FROM PileTesting as p WHERE p.[IsActive] =1 AND p.[Zone] LIKE @PileNumber "
            End Select

            ' The All member turns the type filter off, and any other member is compared with the
            ' stored PileTestingType.
            If Not pileTestingType = frmTabletPileTesting.PileTestingType.All Then
                strSQL &= " AND p.[PileTestingType] = @PileTestingType"
            End If

            ' An empty diameter skips this filter. Otherwise only piles whose schedule entry has
            ' that diameter are kept. Inside the subquery, PileNumber resolves to the PileSchedule
            ' column.
            If strPileDiameter <> "" Then
                strSQL &= " AND PileNumber IN (Select PileNumber from PileSchedule WHERE PileDiameter = @PileDiameter)"
            End If

            ' A date literal with no date part equals the default Date value, so a caller that
            ' leaves startDate unset gets no date filter, and endDate is then ignored as well.
            ' BETWEEN includes both ends, so an endDate at midnight leaves out records created
            ' later that day.
            If startDate <> #12:00:00 AM# Then
                strSQL &= " AND p.[CreatedDate] BETWEEN @StartDate AND @EndDate"
            End If

            ' Results are always ordered by pile number, even in the cross piles version, where
            ' the filter is on zone.
            strSQL &= " ORDER BY p.[PileNumber]"

            'Create command and adapter
            daAdapter = New SqlDataAdapter(strSQL, g_strConnectionString)
            ' The adapter is stored in the ByRef argument, so the caller gets it back with this
            ' command and connection string. @PileNumber is added unconditionally because both
            ' SELECT texts reference it.
            daAdapter.SelectCommand.Parameters.Add(New SqlParameter("@PileNumber", strPileNumber))

            If Not pileTestingType = frmTabletPileTesting.PileTestingType.All Then
                daAdapter.SelectCommand.Parameters.Add(New SqlParameter("@PileTestingType", pileTestingType))
            End If

            If strPileDiameter <> "" Then
                daAdapter.SelectCommand.Parameters.Add(New SqlParameter("@PileDiameter", strPileDiameter))
            End If

            If startDate <> #12:00:00 AM# Then
                daAdapter.SelectCommand.Parameters.Add(New SqlParameter("@StartDate", startDate))
                daAdapter.SelectCommand.Parameters.Add(New SqlParameter("@EndDate", endDate))
            End If

            'Fill table
            Dim dt As New DataTable("PileTesting")

            ' The adapter was given a connection string, so Fill opens and closes its own
            ' connection. Result columns take the aliases, such as "Pile Number" and "Created
            ' Date", not the names the typed table below uses.
            daAdapter.Fill(dt)

            Return dt

        Catch ex As Exception
            ' Any failure, including a SQL error, is rethrown as ApplicationException with the
            ' original as its inner exception, so callers handle a single exception type.
            Throw New ApplicationException("clsDBSurveys.GetPileList: Error retrieving data from table ""PileSchedule"": " & _
                                           ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns tests created between startDate and endDate inclusive, each with its pile's
    ''' diameter. The inner join drops tests whose pile number has no schedule row and repeats a
    ''' test once for each matching schedule row. IsActive is not checked here.
    ''' </summary>
    Friend Shared Function GetPipeTestingReport(ByVal startDate As Date, _
                                                ByVal endDate As Date) As DataTable
        Try
            Dim strSql As String = "SELECT pt.PileNumber,pt.PileTestingType, pt.CreatedDate, ps.[PileDiameter] " & _
                                       "FROM PileTesting " & _
                                       "as pt  INNER JOIN PileSchedule as ps ON pt.[PileNumber] = ps.[PileNumber] " & _
                                       "WHERE pt.[CreatedDate] BETWEEN @StartDate AND @EndDate"

            ' The Using blocks dispose the command, the adapter and the connection even when
            ' Return leaves from inside them or Fill throws.
            Using cnSurveys As New SqlConnection(g_strConnectionString)
                cnSurveys.Open()

                Using cmdSurveys As New SqlCommand(strSql, cnSurveys)
                    With cmdSurveys
                        .Parameters.Add(New SqlParameter("@StartDate", startDate))
                        .Parameters.Add(New SqlParameter("@EndDate", endDate))
                    End With

                    Using da As New SqlDataAdapter(cmdSurveys)
                        Dim dt As New DataTable("PileTesting")
                        da.Fill(dt)
                        Return dt
                    End Using

                End Using

                cnSurveys.Close()
            End Using
        Catch ex As Exception
            ' Failures are wrapped the same way as in GetPileTesting, keeping the original
            ' exception as the inner one.
            Throw New ApplicationException("clsDBPileTesting.GetPipeTestingReport: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function


#End Region

#Region "clsDtPileTesting"

    ''' <summary>
    ''' Strongly typed DataTable for PileTesting. It defines its columns itself, creates
    ''' clsDrPileTesting objects for every new row, and re-raises the base row events with typed
    ''' arguments.
    ''' </summary>
    Friend Class clsDtPileTesting
        Inherits TypedTableBase(Of clsDrPileTesting)

        ''' <summary>
        ''' These column fields are set either by InitClass, which creates the columns, or by
        ''' InitVars, which finds existing columns by name. Every typed accessor on the table and
        ''' its rows reads them.
        ''' </summary>
        Private m_dcPileTestingID As DataColumn
        Private m_dcPileNumber As DataColumn
        Private m_dcPileTestingType As DataColumn
        Private m_dcPileTestingTypeName As DataColumn
        Private m_dcCreatedDate As DataColumn
        Private m_dcModifiedDate As DataColumn
        Private m_dcZone As DataColumn
        Private m_dcIsActive As DataColumn

        ''' <summary>
        ''' Only this constructor builds the full schema. BeginInit and EndInit bracket the column
        ''' setup.
        ''' </summary>
        Public Sub New()
            MyBase.New()

            Me.TableName = "PileTesting"
            BeginInit()
            InitClass()
            EndInit()
        End Sub

        ''' <summary>
        ''' Copies the name and settings of another table but adds no columns, so the fields stay
        ''' Nothing until InitVars runs. The source table must belong to a DataSet, because its case
        ''' sensitivity, locale and namespace are compared with the DataSet's and are copied only
        ''' when they differ.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New()

            Me.TableName = table.TableName
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If

            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns during deserialization, so InitVars only has
        ''' to bind the fields to them by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)

            InitVars()
        End Sub

        Public ReadOnly Property PileTestingIDColumn() As DataColumn
            Get
                Return m_dcPileTestingID
            End Get
        End Property

        Public ReadOnly Property PileNumberColumn() As DataColumn
            Get
                Return m_dcPileNumber
            End Get
        End Property

        Public ReadOnly Property PileTestingTypeColumn() As DataColumn
            Get
                Return m_dcPileTestingType
            End Get
        End Property

        Public ReadOnly Property PileTestingTypeNameColumn() As DataColumn
            Get
                Return m_dcPileTestingTypeName
            End Get
        End Property

        Public ReadOnly Property CreatedDateColumn() As DataColumn
            Get
                Return m_dcCreatedDate
            End Get
        End Property

        Public ReadOnly Property ModifiedDateColumn() As DataColumn
            Get
                Return m_dcModifiedDate
            End Get
        End Property

        Public ReadOnly Property ZoneColumn() As DataColumn
            Get
                Return m_dcZone
            End Get
        End Property

        Public ReadOnly Property IsActiveColumn() As DataColumn
            Get
                Return m_dcIsActive
            End Get
        End Property

        ''' <summary>
        ''' Rows.Count includes rows marked deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast is unchecked. It holds because NewRowFromBuilder creates only clsDrPileTesting
        ''' rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrPileTesting
            Get
                Return CType(Rows(index), clsDrPileTesting)
            End Get
        End Property

        ''' <summary>
        ''' These events fire after the matching base DataTable events, and only when a handler is
        ''' attached.
        ''' </summary>
        Public Event PileTestingRowChanging As PileTestingRowChangeEventHandler
        Public Event PileTestingRowChanged As PileTestingRowChangeEventHandler
        Public Event PileTestingRowDeleting As PileTestingRowChangeEventHandler
        Public Event PileTestingRowDeleted As PileTestingRowChangeEventHandler

        Public Overloads Sub AddPileTestingRow(ByVal row As clsDrPileTesting)
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values are assigned through ItemArray by position, so their order must match the column
        ''' order in InitClass: ID, number, type, type name, created, modified, zone, active.
        ''' </summary>
        Public Overloads Function AddPileTestingRow(ByVal PileTestingID As Guid, ByVal PileNumber As String, ByVal PileTestingType As Short, ByVal PileTestingTypeName As String, ByVal CreatedDate As Date, ByVal ModifiedDate As Date, ByVal Zone As String, ByVal IsActive As Boolean) As clsDrPileTesting

            Dim rowclsDrPileTesting As clsDrPileTesting = CType(NewRow, clsDrPileTesting)
            Dim columnValuesArray() As Object = New Object() {PileTestingID, PileNumber, PileTestingType, PileTestingTypeName, CreatedDate, ModifiedDate, Zone, IsActive}
            rowclsDrPileTesting.ItemArray = columnValuesArray
            Rows.Add(rowclsDrPileTesting)
            Return rowclsDrPileTesting
        End Function

        ''' <summary>
        ''' The base Clone returns a new instance made through CreateInstance. InitVars then rebinds
        ''' the fields to the clone's own columns, so the clone's accessors do not point at this
        ''' table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDtPileTesting = CType(MyBase.Clone, clsDtPileTesting)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets base operations such as Clone create this typed class rather than a plain
        ''' DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtPileTesting()
        End Function

        ''' <summary>
        ''' A lookup by name returns Nothing for a missing column, so a table that lacks one of
        ''' these names leaves the matching accessor Nothing.
        ''' </summary>
        Friend Sub InitVars()
            m_dcPileTestingID = MyBase.Columns("PileTestingID")
            m_dcPileNumber = MyBase.Columns("PileNumber")
            m_dcPileTestingType = MyBase.Columns("PileTestingType")
            m_dcPileTestingTypeName = MyBase.Columns("PileTestingTypeName")
            m_dcCreatedDate = MyBase.Columns("CreatedDate")
            m_dcModifiedDate = MyBase.Columns("ModifiedDate")
            m_dcZone = MyBase.Columns("Zone")
            m_dcIsActive = MyBase.Columns("IsActive")
        End Sub

        ''' <summary>
        ''' Only PileTestingID, Zone and IsActive reject DBNull. The other columns are nullable,
        ''' which is why rows pair their getters with Is...Null and Set...Null helpers. The order of
        ''' Columns.Add here is the order that AddPileTestingRow's array follows.
        ''' </summary>
        Private Sub InitClass()
            m_dcPileTestingID = New DataColumn("PileTestingID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            m_dcPileTestingID.AllowDBNull = False
            MyBase.Columns.Add(m_dcPileTestingID)
            m_dcPileNumber = New DataColumn("PileNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
            m_dcPileNumber.AllowDBNull = True
            MyBase.Columns.Add(m_dcPileNumber)
            m_dcPileTestingType = New DataColumn("PileTestingType", GetType(System.Int16), Nothing, System.Data.MappingType.Element)
            m_dcPileTestingType.AllowDBNull = True
            MyBase.Columns.Add(m_dcPileTestingType)
            m_dcPileTestingTypeName = New DataColumn("PileTestingTypeName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            m_dcPileTestingTypeName.AllowDBNull = True
            MyBase.Columns.Add(m_dcPileTestingTypeName)
            m_dcCreatedDate = New DataColumn("CreatedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            m_dcCreatedDate.AllowDBNull = True
            MyBase.Columns.Add(m_dcCreatedDate)
            m_dcModifiedDate = New DataColumn("ModifiedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            m_dcModifiedDate.AllowDBNull = True
            MyBase.Columns.Add(m_dcModifiedDate)
            m_dcZone = New DataColumn("Zone", GetType(System.String), Nothing, System.Data.MappingType.Element)
            m_dcZone.AllowDBNull = False
            MyBase.Columns.Add(m_dcZone)
            m_dcIsActive = New DataColumn("IsActive", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            m_dcIsActive.AllowDBNull = False
            MyBase.Columns.Add(m_dcIsActive)
        End Sub

        Public Function NewPileTestingRow() As clsDrPileTesting
            Return CType(NewRow, clsDrPileTesting)
        End Function

        ''' <summary>
        ''' The framework calls this for every new row, which is why each row in the table can be
        ''' cast to clsDrPileTesting.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrPileTesting(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrPileTesting)
        End Function

        ''' <summary>
        ''' The base handler runs first. PileTestingRowChangedEvent is the hidden field Visual Basic
        ''' generates for the event, and it is Nothing while no handler is attached. The three
        ''' overrides below follow the same pattern.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If Not PileTestingRowChangedEvent Is Nothing Then
                RaiseEvent PileTestingRowChanged(Me, New clsDtPileTestingRowChangeEventArgs(CType(e.Row, clsDrPileTesting), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If Not PileTestingRowChangingEvent Is Nothing Then
                RaiseEvent PileTestingRowChanging(Me, New clsDtPileTestingRowChangeEventArgs(CType(e.Row, clsDrPileTesting), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If Not PileTestingRowDeletedEvent Is Nothing Then
                RaiseEvent PileTestingRowDeleted(Me, New clsDtPileTestingRowChangeEventArgs(CType(e.Row, clsDrPileTesting), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If Not PileTestingRowDeletingEvent Is Nothing Then
                RaiseEvent PileTestingRowDeleting(Me, New clsDtPileTestingRowChangeEventArgs(CType(e.Row, clsDrPileTesting), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove detaches the row instead of marking it deleted, so an adapter update will
        ''' not issue a DELETE for it.
        ''' </summary>
        Public Sub RemovePileTestingRow(ByVal row As clsDrPileTesting)
            Rows.Remove(row)
        End Sub

        Public Delegate Sub PileTestingRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtPileTestingRowChangeEventArgs)

    End Class

#End Region

#Region "clsDrPileTesting"

    ''' <summary>
    ''' Typed row with one property per table column. The nullable columns also get an Is...Null
    ''' test and a Set...Null helper.
    ''' </summary>
    Friend Class clsDrPileTesting
        Inherits DataRow

        Private m_dtPileTesting As clsDtPileTesting

        ''' <summary>
        ''' Rows are built only by the table through NewRowFromBuilder, so Me.Table is a
        ''' clsDtPileTesting here and the cast holds. The cached reference supplies the column
        ''' objects that every property uses.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)

            Me.m_dtPileTesting = CType(Me.Table, clsDtPileTesting)
        End Sub

        ''' <summary>
        ''' There is no DBNull handling here because the column rejects DBNull.
        ''' </summary>
        Public Property PileTestingID() As Guid
            Get
                Return CType(Me(Me.m_dtPileTesting.PileTestingIDColumn), System.Guid)
            End Get
            Set(ByVal Value As Guid)
                Me(Me.m_dtPileTesting.PileTestingIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' A DBNull value makes CType throw InvalidCastException, which is turned into
        ''' StrongTypingException. Call IsPileNumberNull first when the value may be missing.
        ''' </summary>
        Public Property PileNumber() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileTesting.PileNumberColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileNumber' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtPileTesting.PileNumberColumn) = Value
            End Set
        End Property

        Public Function IsPileNumberNull() As Boolean
            Return Me.IsNull(Me.m_dtPileTesting.PileNumberColumn)
        End Function

        Public Sub SetPileNumberNull()
            Me(Me.m_dtPileTesting.PileNumberColumn) = DBNull.Value
        End Sub

        ''' <summary>
        ''' Same pattern as PileNumber. A DBNull type raises StrongTypingException, so check
        ''' IsPileTestingTypeNull before reading.
        ''' </summary>
        Public Property PileTestingType() As Short
            Get
                Try
                    Return CType(Me(Me.m_dtPileTesting.PileTestingTypeColumn), Short)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileTestingType' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Short)
                Me(Me.m_dtPileTesting.PileTestingTypeColumn) = Value
            End Set
        End Property

        Public Function IsPileTestingTypeNull() As Boolean
            Return Me.IsNull(Me.m_dtPileTesting.PileTestingTypeColumn)
        End Function

        Public Sub SetPileTestingTypeNull()
            Me(Me.m_dtPileTesting.PileTestingTypeColumn) = DBNull.Value
        End Sub

        Public Property PileTestingTypeName() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileTesting.PileTestingTypeNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileTestingTypeName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtPileTesting.PileTestingTypeNameColumn) = Value
            End Set
        End Property

        Public Function IsPileTestingTypeNameNull() As Boolean
            Return Me.IsNull(Me.m_dtPileTesting.PileTestingTypeNameColumn)
        End Function

        Public Sub SetPileTestingTypeNameNull()
            Me(Me.m_dtPileTesting.PileTestingTypeNameColumn) = DBNull.Value
        End Sub

        ''' <summary>
        ''' Both date properties follow the nullable pattern. Use IsCreatedDateNull or
        ''' IsModifiedDateNull before reading a value that may be missing.
        ''' </summary>
        Public Property CreatedDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtPileTesting.CreatedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_dtPileTesting.CreatedDateColumn) = Value
            End Set
        End Property

        Public Function IsCreatedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtPileTesting.CreatedDateColumn)
        End Function

        Public Sub SetCreatedDateNull()
            Me(Me.m_dtPileTesting.CreatedDateColumn) = DBNull.Value
        End Sub

        Public Property ModifiedDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtPileTesting.ModifiedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_dtPileTesting.ModifiedDateColumn) = Value
            End Set
        End Property

        Public Function IsModifiedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtPileTesting.ModifiedDateColumn)
        End Function

        Public Sub SetModifiedDateNull()
            Me(Me.m_dtPileTesting.ModifiedDateColumn) = DBNull.Value
        End Sub

        ''' <summary>
        ''' Zone and IsActive read their values without DBNull handling, since their columns reject
        ''' DBNull.
        ''' </summary>
        Public Property Zone() As String
            Get
                Return CType(Me(Me.m_dtPileTesting.ZoneColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtPileTesting.ZoneColumn) = Value
            End Set
        End Property

        Public Property IsActive() As Boolean
            Get
                Return CType(Me(Me.m_dtPileTesting.IsActiveColumn), Boolean)
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_dtPileTesting.IsActiveColumn) = Value
            End Set
        End Property

    End Class

#End Region

#Region "clsDtPileTestingRowChangeEventArgs"

    ''' <summary>
    ''' Carries the row and the action passed to the typed row events. Both are fixed when the
    ''' object is constructed.
    ''' </summary>
    Friend Class clsDtPileTestingRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrPileTesting
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrPileTesting, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrPileTesting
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
