' Defines the strongly typed pile cut-off table and row classes nested in the clsDBPileCutOff
' dataset. The table builds its eighteen columns, keeps a field reference to each, and makes every
' row through NewRowFromBuilder, so each row in it is a clsDrPileCutOff. Each row keeps a
' reference to its owning table and reads and writes cells through that table's column references.
' Nullable columns get an IsXNull / SetXNull pair, and their getters turn a failed cast on DBNull
' into a StrongTypingException. The table's four row events are raised again as typed events whose
' arguments carry the typed row and its DataRowAction.
Option Strict Off
Option Explicit On


Imports System
Imports System.Data

Partial Friend NotInheritable Class clsDBPileCutOff
    Inherits DataSet

    Partial Friend Class clsDtPileCutOff
        Inherits Global.System.Data.TypedTableBase(Of clsDrPileCutOff)


        ''' <summary>
        ''' The base Clone copies the schema into a new instance made by CreateInstance, so the
        ''' copy's columns exist but its cached column fields still need setting.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDtPileCutOff = CType(MyBase.Clone, clsDtPileCutOff)
            ' Points the clone's cached column fields at the clone's own columns, because the row
            ' accessors reach cells only through these fields; without this step, rows of the
            ' clone would not be bound to the clone's columns.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' DataTable calls this whenever it needs a fresh table of the same type, for example
        ''' inside Clone, so the copy stays a clsDtPileCutOff and the cast in Clone succeeds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtPileCutOff()
        End Function

        ''' <summary>
        ''' Rebinds every cached column field by name to a column already in the collection; a name
        ''' that is not found gives Nothing, and any accessor using that field then fails, so these
        ''' names must match the ones InitClass creates.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcPileCutOffID = MyBase.Columns("PileCutOffID")
            Me.m_dcLocationID = MyBase.Columns("LocationID")
            Me.m_dcPileNumber = MyBase.Columns("PileNumber")
            Me.m_dcCutOffLevelAboveSite = MyBase.Columns("CutOffLevelAboveSite")
            Me.m_dcCutOffLevelAbovePlatform = MyBase.Columns("CutOffLevelAbovePlatform")
            Me.m_dcMarkedLevelOnPile = MyBase.Columns("MarkedLevelOnPile")
            Me.m_dcExpectedOffCutLength = MyBase.Columns("ExpectedOffCutLength")
            Me.m_dcActualOffCutLength = MyBase.Columns("ActualOffCutLength")
            Me.m_dcExpectedNActLengthMatch = MyBase.Columns("ExpectedNActLengthMatch")
            Me.m_dcMarkedPileNoOnOffCut = MyBase.Columns("MarkedPileNoOnOffCut")
            Me.m_dcCutOffBy = MyBase.Columns("CutOffBy")
            Me.m_dcCutOffDate = MyBase.Columns("CutOffDate")
            Me.m_dcCreatedDate = MyBase.Columns("CreatedDate")
            Me.m_dcModifiedDate = MyBase.Columns("ModifiedDate")
            Me.m_dcTypeOfCut = MyBase.Columns("TypeOfCut")
            Me.m_dcFinalCut = MyBase.Columns("FinalCut")
            Me.m_dcPlugDepthFromTOL = MyBase.Columns("PlugDepthFromTOL")
            Me.m_dcComment = MyBase.Columns("Comment")
        End Sub

        ''' <summary>
        ''' Builds the schema in a fixed order: two Guid columns, nine String columns, four Boolean
        ''' columns and three DateTime columns, each added to the column collection right after it
        ''' is created.
        ''' </summary>
        Private Sub InitClass()
            ' The key-like Guid is the only column set to reject DBNull; a row whose value here is
            ' still DBNull fails validation when it is added to the table.
            Me.m_dcPileCutOffID = New DataColumn("PileCutOffID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileCutOffID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcPileCutOffID)
            Me.m_dcLocationID = New DataColumn("LocationID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcLocationID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcLocationID)
            ' Levels, lengths and plug depth are stored as String, so the table does not check
            ' that they are numeric; "1.25" and "abc" are both accepted.
            Me.m_dcPileNumber = New DataColumn("PileNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileNumber.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPileNumber)
            Me.m_dcCutOffLevelAboveSite = New DataColumn("CutOffLevelAboveSite", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcCutOffLevelAboveSite.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcCutOffLevelAboveSite)
            Me.m_dcCutOffLevelAbovePlatform = New DataColumn("CutOffLevelAbovePlatform", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcCutOffLevelAbovePlatform.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcCutOffLevelAbovePlatform)
            ' The Boolean columns allow DBNull, so each of them has three states: True, False, or
            ' not recorded, which IsMarkedLevelOnPileNull and its peers detect.
            Me.m_dcMarkedLevelOnPile = New DataColumn("MarkedLevelOnPile", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcMarkedLevelOnPile.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcMarkedLevelOnPile)
            Me.m_dcExpectedOffCutLength = New DataColumn("ExpectedOffCutLength", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcExpectedOffCutLength.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcExpectedOffCutLength)
            Me.m_dcActualOffCutLength = New DataColumn("ActualOffCutLength", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcActualOffCutLength.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcActualOffCutLength)
            Me.m_dcExpectedNActLengthMatch = New DataColumn("ExpectedNActLengthMatch", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcExpectedNActLengthMatch.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcExpectedNActLengthMatch)
            Me.m_dcMarkedPileNoOnOffCut = New DataColumn("MarkedPileNoOnOffCut", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcMarkedPileNoOnOffCut.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcMarkedPileNoOnOffCut)
            Me.m_dcCutOffBy = New DataColumn("CutOffBy", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcCutOffBy.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcCutOffBy)
            ' CutOffDate, CreatedDate and ModifiedDate are plain DateTime columns with no default
            ' value, so a new row holds DBNull in them until it is assigned.
            Me.m_dcCutOffDate = New DataColumn("CutOffDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcCutOffDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcCutOffDate)
            Me.m_dcCreatedDate = New DataColumn("CreatedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcCreatedDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcCreatedDate)
            Me.m_dcModifiedDate = New DataColumn("ModifiedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcModifiedDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcModifiedDate)
            Me.m_dcTypeOfCut = New DataColumn("TypeOfCut", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcTypeOfCut.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcTypeOfCut)
            Me.m_dcFinalCut = New DataColumn("FinalCut", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcFinalCut.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcFinalCut)
            Me.m_dcPlugDepthFromTOL = New DataColumn("PlugDepthFromTOL", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPlugDepthFromTOL.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPlugDepthFromTOL)
            ' MappingType.Element, used on every column, writes each value as a child XML element
            ' when the dataset is serialized.
            Me.m_dcComment = New DataColumn("Comment", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcComment.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcComment)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder below, which is why this cast holds. The row is
        ''' detached and must still be added to Rows before it counts as part of the table.
        ''' </summary>
        Public Function NewPileCutOffRow() As clsDrPileCutOff
            Return CType(NewRow, clsDrPileCutOff)
        End Function

        ''' <summary>
        ''' The single place rows are made for this table; every row event handler below casts e.Row
        ''' to clsDrPileCutOff and depends on this.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrPileCutOff(builder)
        End Function

        ''' <summary>
        ''' Reports the typed row class to the base DataTable so that row arrays it builds, such as
        ''' results from Select, use clsDrPileCutOff as their element type.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrPileCutOff)
        End Function

        ''' <summary>
        ''' Calls the base first, so ordinary DataTable RowChanged handlers run before the typed
        ''' PileCutOffRowChanged handlers see the same change.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' Each notification gets a new event-args object that pairs the typed row with the
            ' action, such as Add, Change or Commit.
            RaiseEvent PileCutOffRowChanged(Me, New clsDtPileCutOffRowChangeEventArgs(CType(e.Row, clsDrPileCutOff), e.Action))
        End Sub

        ''' <summary>
        ''' Runs before the change is applied, so typed handlers see the row as it is before the
        ''' edit, and an exception thrown in them stops the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PileCutOffRowChanging(Me, New clsDtPileCutOffRowChangeEventArgs(CType(e.Row, clsDrPileCutOff), e.Action))
        End Sub

        ''' <summary>
        ''' For a deleted row, reading current cell values through the typed properties fails, so
        ''' handlers should read only what the action and row state allow.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PileCutOffRowDeleted(Me, New clsDtPileCutOffRowChangeEventArgs(CType(e.Row, clsDrPileCutOff), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the delete goes ahead; the base handler runs first, then the typed one, in
        ''' the same order as the other three overrides.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PileCutOffRowDeleting(Me, New clsDtPileCutOffRowChangeEventArgs(CType(e.Row, clsDrPileCutOff), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely instead of marking it Deleted,
        ''' so no delete remains pending for a later database update; use row.Delete when one is
        ''' wanted.
        ''' </summary>
        Public Sub RemovePileCutOffRow(ByVal row As clsDrPileCutOff)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Signature for the four typed row events: the table as sender and the typed arguments
        ''' carrying the row and its action.
        ''' </summary>
        Public Delegate Sub PileCutOffRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtPileCutOffRowChangeEventArgs)

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Friend Class clsDrPileCutOff
        Inherits DataRow

        ''' <summary>
        ''' Owning table, cached once when the row is built, so each accessor finds its column
        ''' through this field instead of by name.
        ''' </summary>
        Private m_dtPileCutOff As clsDtPileCutOff

        ''' <summary>
        ''' Only a DataRowBuilder can make rows, so rows come from the table's NewRow path and never
        ''' stand alone.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is set by the base constructor from the builder, so the cast gives this
            ' row's own table; the cast holds only if the builder's table is a clsDtPileCutOff.
            Me.m_dtPileCutOff = CType(Me.Table, clsDtPileCutOff)
        End Sub

        ''' <summary>
        ''' Because the column rejects DBNull, this getter has no Try; if the cell holds DBNull, for
        ''' example on a new row not yet assigned, the failed cast surfaces as a plain
        ''' InvalidCastException.
        ''' </summary>
        Public Property PileCutOffID() As System.Guid
            Get
                Return CType(Me(Me.m_dtPileCutOff.PileCutOffIDColumn), Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.m_dtPileCutOff.PileCutOffIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Getter pattern shared by every nullable column below: a DBNull cell fails the cast and
        ''' is rethrown as StrongTypingException with the original as the inner exception, so
        ''' callers should test IsLocationIDNull first.
        ''' </summary>
        Public Property LocationID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.LocationIDColumn), Guid)
                Catch e As InvalidCastException
                    ' The message names the column but a fixed table name, so use the column name
                    ' in it when tracing an error back to a field.
                    Throw New StrongTypingException("The value for column 'LocationID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' Assigning a Guid stores it directly; to clear the cell, call SetLocationIDNull,
                ' since a Guid value cannot itself be Nothing.
                Me(Me.m_dtPileCutOff.LocationIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True when the cell holds DBNull, which is the state of every nullable column on a new
        ''' row until it is assigned.
        ''' </summary>
        Public Function IsLocationIDNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.LocationIDColumn)
        End Function

        ''' <summary>
        ''' Convert.DBNull is DBNull.Value; writing it goes through the normal row-change path, so
        ''' the table's Changing and Changed events fire as for any edit.
        ''' </summary>
        Public Sub SetLocationIDNull()
            Me(Me.m_dtPileCutOff.LocationIDColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reading a DBNull cell here throws even though String can hold Nothing, because the cast
        ''' from DBNull to String fails and is rethrown as StrongTypingException.
        ''' </summary>
        Public Property PileNumber() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.PileNumberColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileNumber' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assigning Nothing stores a null reference in the cell; SetPileNumberNull is the
                ' explicit way to store DBNull.
                Me(Me.m_dtPileCutOff.PileNumberColumn) = value
            End Set
        End Property

        Public Function IsPileNumberNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.PileNumberColumn)
        End Function

        Public Sub SetPileNumberNull()
            Me(Me.m_dtPileCutOff.PileNumberColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' The level is kept as text exactly as entered, so any number parsing and unit handling is
        ''' left to the caller.
        ''' </summary>
        Public Property CutOffLevelAboveSite() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.CutOffLevelAboveSiteColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CutOffLevelAboveSite' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileCutOff.CutOffLevelAboveSiteColumn) = value
            End Set
        End Property

        Public Function IsCutOffLevelAboveSiteNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.CutOffLevelAboveSiteColumn)
        End Function

        Public Sub SetCutOffLevelAboveSiteNull()
            Me(Me.m_dtPileCutOff.CutOffLevelAboveSiteColumn) = Convert.DBNull
        End Sub

        Public Property CutOffLevelAbovePlatform() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.CutOffLevelAbovePlatformColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CutOffLevelAbovePlatform' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileCutOff.CutOffLevelAbovePlatformColumn) = value
            End Set
        End Property

        Public Function IsCutOffLevelAbovePlatformNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.CutOffLevelAbovePlatformColumn)
        End Function

        Public Sub SetCutOffLevelAbovePlatformNull()
            Me(Me.m_dtPileCutOff.CutOffLevelAbovePlatformColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' For this Boolean, reading an unset cell throws instead of returning False, so test
        ''' IsMarkedLevelOnPileNull to tell "not recorded" from "not marked".
        ''' </summary>
        Public Property MarkedLevelOnPile() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.MarkedLevelOnPileColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'MarkedLevelOnPile' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Storing False and calling SetMarkedLevelOnPileNull give different cell states:
                ' the first reads back False, the second makes IsMarkedLevelOnPileNull return
                ' True.
                Me(Me.m_dtPileCutOff.MarkedLevelOnPileColumn) = value
            End Set
        End Property

        Public Function IsMarkedLevelOnPileNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.MarkedLevelOnPileColumn)
        End Function

        Public Sub SetMarkedLevelOnPileNull()
            Me(Me.m_dtPileCutOff.MarkedLevelOnPileColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Expected and actual off-cut lengths are both text; this class never compares them, so
        ''' ExpectedNActLengthMatch is only what a caller stores.
        ''' </summary>
        Public Property ExpectedOffCutLength() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.ExpectedOffCutLengthColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ExpectedOffCutLength' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileCutOff.ExpectedOffCutLengthColumn) = value
            End Set
        End Property

        Public Function IsExpectedOffCutLengthNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.ExpectedOffCutLengthColumn)
        End Function

        Public Sub SetExpectedOffCutLengthNull()
            Me(Me.m_dtPileCutOff.ExpectedOffCutLengthColumn) = Convert.DBNull
        End Sub

        Public Property ActualOffCutLength() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.ActualOffCutLengthColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ActualOffCutLength' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileCutOff.ActualOffCutLengthColumn) = value
            End Set
        End Property

        Public Function IsActualOffCutLengthNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.ActualOffCutLengthColumn)
        End Function

        Public Sub SetActualOffCutLengthNull()
            Me(Me.m_dtPileCutOff.ActualOffCutLengthColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' A stored flag set by callers; nothing here derives it from the two length columns.
        ''' </summary>
        Public Property ExpectedNActLengthMatch() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.ExpectedNActLengthMatchColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ExpectedNActLengthMatch' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtPileCutOff.ExpectedNActLengthMatchColumn) = value
            End Set
        End Property

        Public Function IsExpectedNActLengthMatchNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.ExpectedNActLengthMatchColumn)
        End Function

        Public Sub SetExpectedNActLengthMatchNull()
            Me(Me.m_dtPileCutOff.ExpectedNActLengthMatchColumn) = Convert.DBNull
        End Sub

        Public Property MarkedPileNoOnOffCut() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.MarkedPileNoOnOffCutColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'MarkedPileNoOnOffCut' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtPileCutOff.MarkedPileNoOnOffCutColumn) = value
            End Set
        End Property

        Public Function IsMarkedPileNoOnOffCutNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.MarkedPileNoOnOffCutColumn)
        End Function

        Public Sub SetMarkedPileNoOnOffCutNull()
            Me(Me.m_dtPileCutOff.MarkedPileNoOnOffCutColumn) = Convert.DBNull
        End Sub

        Public Property CutOffBy() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.CutOffByColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CutOffBy' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileCutOff.CutOffByColumn) = value
            End Set
        End Property

        Public Function IsCutOffByNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.CutOffByColumn)
        End Function

        Public Sub SetCutOffByNull()
            Me(Me.m_dtPileCutOff.CutOffByColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Returns the stored DateTime unchanged; the table applies no time-zone or date-only
        ''' handling, so any such rule belongs to the caller.
        ''' </summary>
        Public Property CutOffDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.CutOffDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CutOffDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtPileCutOff.CutOffDateColumn) = value
            End Set
        End Property

        Public Function IsCutOffDateNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.CutOffDateColumn)
        End Function

        Public Sub SetCutOffDateNull()
            Me(Me.m_dtPileCutOff.CutOffDateColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Nothing in this class fills CreatedDate or ModifiedDate automatically; callers must set
        ''' them, otherwise they stay DBNull and the getters throw.
        ''' </summary>
        Public Property CreatedDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.CreatedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtPileCutOff.CreatedDateColumn) = value
            End Set
        End Property

        Public Function IsCreatedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.CreatedDateColumn)
        End Function

        Public Sub SetCreatedDateNull()
            Me(Me.m_dtPileCutOff.CreatedDateColumn) = Convert.DBNull
        End Sub

        Public Property ModifiedDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.ModifiedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtPileCutOff.ModifiedDateColumn) = value
            End Set
        End Property

        Public Function IsModifiedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.ModifiedDateColumn)
        End Function

        Public Sub SetModifiedDateNull()
            Me(Me.m_dtPileCutOff.ModifiedDateColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Free text with no list of allowed values enforced by the table; any string is accepted.
        ''' </summary>
        Public Property TypeOfCut() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.TypeOfCutColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'TypeOfCut' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileCutOff.TypeOfCutColumn) = value
            End Set
        End Property

        Public Function IsTypeOfCutNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.TypeOfCutColumn)
        End Function

        Public Sub SetTypeOfCutNull()
            Me(Me.m_dtPileCutOff.TypeOfCutColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' The same three-state rule applies: True, False, or DBNull checked with IsFinalCutNull
        ''' before reading.
        ''' </summary>
        Public Property FinalCut() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.FinalCutColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'FinalCut' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtPileCutOff.FinalCutColumn) = value
            End Set
        End Property

        Public Function IsFinalCutNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.FinalCutColumn)
        End Function

        Public Sub SetFinalCutNull()
            Me(Me.m_dtPileCutOff.FinalCutColumn) = Convert.DBNull
        End Sub

        Public Property PlugDepthFromTOL() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.PlugDepthFromTOLColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PlugDepthFromTOL' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileCutOff.PlugDepthFromTOLColumn) = value
            End Set
        End Property

        Public Function IsPlugDepthFromTOLNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.PlugDepthFromTOLColumn)
        End Function

        Public Sub SetPlugDepthFromTOLNull()
            Me(Me.m_dtPileCutOff.PlugDepthFromTOLColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Last of the nullable String columns; a DBNull comment throws on read like the others, so
        ''' test IsCommentNull before showing it.
        ''' </summary>
        Public Property Comment() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileCutOff.CommentColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Comment' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileCutOff.CommentColumn) = value
            End Set
        End Property

        Public Function IsCommentNull() As Boolean
            Return Me.IsNull(Me.m_dtPileCutOff.CommentColumn)
        End Function

        Public Sub SetCommentNull()
            Me(Me.m_dtPileCutOff.CommentColumn) = Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    Friend Class clsDtPileCutOffRowChangeEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' Set once in the constructor and exposed read-only, so handlers cannot swap the row they
        ''' were given.
        ''' </summary>
        Private eventRow As clsDrPileCutOff

        ''' <summary>
        ''' The action that raised the event, for example Add, Change, Delete or Commit, so one
        ''' handler can branch by kind of change.
        ''' </summary>
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Built by the table's four event overrides, one new instance per notification, with the
        ''' row already cast to the typed class.
        ''' </summary>
        Public Sub New(ByVal row As clsDrPileCutOff, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' The same row object held by the table, not a copy, so changing it inside a handler
        ''' changes the table data and raises further events.
        ''' </summary>
        Public ReadOnly Property Row() As clsDrPileCutOff
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' For the Deleting and Deleted events this reads Delete; for edits it is usually Change,
        ''' letting one handler serve several events.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

End Class
