' A typed DataTable for PileCutOff, nested in clsDBPileCutOff, whose rows are clsDrPileCutOff.
' Each private DataColumn field is exposed unchanged by a read-only Column property, and the
' indexer and Count give typed access to Rows. AddPileCutOffRow either adds a prepared row or
' builds one from one argument per column, in the same order as the SELECT lists in the query
' methods. The parameterless constructor names the table PileCutOff, which is the table name the
' query methods fill.
Imports System.Data.SqlClient

Partial Friend Class clsDBPileCutOff


    Partial Friend Class clsDtPileCutOff
        Inherits TypedTableBase(Of clsDrPileCutOff)


        ''' <summary>
        ''' One column field per PileCutOff column, listed in query order; each is returned as-is by
        ''' its Column property below.
        ''' </summary>
        Private m_dcPileCutOffID As DataColumn

        Private m_dcLocationID As DataColumn

        Private m_dcPileNumber As DataColumn

        Private m_dcCutOffLevelAboveSite As DataColumn

        Private m_dcCutOffLevelAbovePlatform As DataColumn

        Private m_dcMarkedLevelOnPile As DataColumn

        Private m_dcExpectedOffCutLength As DataColumn

        Private m_dcActualOffCutLength As DataColumn

        Private m_dcExpectedNActLengthMatch As DataColumn

        Private m_dcMarkedPileNoOnOffCut As DataColumn

        Private m_dcCutOffBy As DataColumn

        Private m_dcCutOffDate As DataColumn

        Private m_dcCreatedDate As DataColumn

        Private m_dcModifiedDate As DataColumn

        Private m_dcTypeOfCut As DataColumn

        Private m_dcFinalCut As DataColumn

        Private m_dcPlugDepthFromTOL As DataColumn

        Private m_dcComment As DataColumn


        ''' <summary>
        ''' Sets the table name before InitClass and brackets InitClass with BeginInit and EndInit,
        ''' so the setup is treated as one initialization.
        ''' </summary>
        Public Sub New()

            MyBase.New()

            TableName = "PileCutOff"

            BeginInit()

            InitClass()

            EndInit()

        End Sub

        ''' <summary>
        ''' Copies settings from an existing table, which must belong to a DataSet because
        ''' table.DataSet is read. CaseSensitive, Locale and Namespace are copied only where they
        ''' differ from that DataSet's values, and locales are compared by their culture names.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)

            MyBase.New()

            TableName = table.TableName

            If (table.CaseSensitive = table.DataSet.CaseSensitive) = False Then CaseSensitive = table.CaseSensitive

            If (table.Locale.ToString = table.DataSet.Locale.ToString) = False Then Locale = table.Locale

            If (table.Namespace = table.DataSet.Namespace) = False Then Me.Namespace = table.Namespace

            Prefix = table.Prefix

            MinimumCapacity = table.MinimumCapacity

        End Sub

        ''' <summary>
        ''' Deserialization constructor: the base restores state from info, and then InitVars runs.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

            MyBase.New(info, context)

            InitVars()

        End Sub

        Public ReadOnly Property PileCutOffIDColumn() As DataColumn
            Get
                Return m_dcPileCutOffID
            End Get
        End Property

        Public ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return m_dcLocationID
            End Get
        End Property

        Public ReadOnly Property PileNumberColumn() As DataColumn
            Get
                Return m_dcPileNumber
            End Get
        End Property

        Public ReadOnly Property CutOffLevelAboveSiteColumn() As DataColumn
            Get
                Return m_dcCutOffLevelAboveSite
            End Get
        End Property

        Public ReadOnly Property CutOffLevelAbovePlatformColumn() As DataColumn
            Get
                Return m_dcCutOffLevelAbovePlatform
            End Get
        End Property

        Public ReadOnly Property MarkedLevelOnPileColumn() As DataColumn
            Get
                Return m_dcMarkedLevelOnPile
            End Get
        End Property

        Public ReadOnly Property ExpectedOffCutLengthColumn() As DataColumn
            Get
                Return m_dcExpectedOffCutLength
            End Get
        End Property

        Public ReadOnly Property ActualOffCutLengthColumn() As DataColumn
            Get
                Return m_dcActualOffCutLength
            End Get
        End Property

        Public ReadOnly Property ExpectedNActLengthMatchColumn() As DataColumn
            Get
                Return m_dcExpectedNActLengthMatch
            End Get
        End Property

        Public ReadOnly Property MarkedPileNoOnOffCutColumn() As DataColumn
            Get
                Return m_dcMarkedPileNoOnOffCut
            End Get
        End Property

        Public ReadOnly Property CutOffByColumn() As DataColumn
            Get
                Return m_dcCutOffBy
            End Get
        End Property

        Public ReadOnly Property CutOffDateColumn() As DataColumn
            Get
                Return m_dcCutOffDate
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

        Public ReadOnly Property TypeOfCutColumn() As DataColumn
            Get
                Return m_dcTypeOfCut
            End Get
        End Property

        Public ReadOnly Property FinalCutColumn() As DataColumn
            Get
                Return m_dcFinalCut
            End Get
        End Property

        Public ReadOnly Property PlugDepthFromTOLColumn() As DataColumn
            Get
                Return m_dcPlugDepthFromTOL
            End Get
        End Property

        Public ReadOnly Property CommentColumn() As DataColumn
            Get
                Return m_dcComment
            End Get
        End Property

        ''' <summary>
        ''' Reports Rows.Count, which still counts rows marked Deleted until their changes are
        ''' accepted.
        ''' </summary>
        Public Overloads ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at this position to clsDrPileCutOff; an index outside 0 to Count-1 throws
        ''' from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrPileCutOff
            Get
                Return CType(Me.Rows(index), clsDrPileCutOff)
            End Get
        End Property

        Public Event PileCutOffRowChanging As PileCutOffRowChangeEventHandler

        Public Event PileCutOffRowChanged As PileCutOffRowChangeEventHandler

        Public Event PileCutOffRowDeleting As PileCutOffRowChangeEventHandler

        Public Event PileCutOffRowDeleted As PileCutOffRowChangeEventHandler


        ''' <summary>
        ''' Adds a row already created for this table, such as one from NewRow; Rows.Add rejects a
        ''' row that belongs to another table.
        ''' </summary>
        Public Overloads Sub AddPileCutOffRow(ByVal row As clsDrPileCutOff)

            Rows.Add(row)

        End Sub

        ''' <summary>
        ''' Creates a row with NewRow, sets all eighteen values at once, adds the row to the table
        ''' and returns it.
        ''' </summary>
        Public Overloads Function AddPileCutOffRow(ByVal PileCutOffID As System.Guid, ByVal LocationID As System.Guid, ByVal PileNumber As String, ByVal CutOffLevelAboveSite As String, ByVal CutOffLevelAbovePlatform As String, ByVal MarkedLevelOnPile As Boolean, ByVal ExpectedOffCutLength As String, ByVal ActualOffCutLength As String, ByVal ExpectedNActLengthMatch As Boolean, ByVal MarkedPileNoOnOffCut As Boolean, ByVal CutOffBy As String, ByVal CutOffDate As DateTime, ByVal CreatedDate As DateTime, ByVal ModifiedDate As DateTime, ByVal TypeOfCut As String, ByVal FinalCut As Boolean, ByVal PlugDepthFromTOL As String, ByVal Comment As String) As clsDrPileCutOff


            Dim rowclsDrPileCutOff As clsDrPileCutOff = CType(Me.NewRow, clsDrPileCutOff)

            ' ItemArray assigns values by position, so this order must stay in step with the
            ' table's column order. For example, swapping ExpectedOffCutLength and
            ' ActualOffCutLength here would store each value in the other's column.
            Dim columnValuesArray() As Object = New Object() {PileCutOffID, LocationID, PileNumber, CutOffLevelAboveSite, CutOffLevelAbovePlatform, MarkedLevelOnPile, ExpectedOffCutLength, ActualOffCutLength, ExpectedNActLengthMatch, MarkedPileNoOnOffCut, CutOffBy, CutOffDate, CreatedDate, ModifiedDate, TypeOfCut, FinalCut, PlugDepthFromTOL, Comment}

            rowclsDrPileCutOff.ItemArray = columnValuesArray

            Rows.Add(rowclsDrPileCutOff)

            Return rowclsDrPileCutOff

        End Function

    End Class
End Class
