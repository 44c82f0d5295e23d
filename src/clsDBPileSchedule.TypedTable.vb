' Defines a strongly typed pile-schedule table nested in a DataSet, along with its typed row
' class. The table creates its 38 columns once in InitClass and keeps a field for each one. It
' exposes those fields through read-only ...Column properties, which the row's accessors use to
' read and write cells. When the column set comes from somewhere else, as after deserialization or
' cloning, InitVars rebinds the fields by column name, and it must run before any typed accessor
' is used. Rows are created through NewRowFromBuilder, so each row the table makes is a
' clsDrPileSchedule tied to its table, and the base row events are raised again as typed events.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

Partial Friend NotInheritable Class clsDBPileSchedule
	Inherits DataSet

    Partial Friend Class clsDtPileSchedule
        Inherits TypedTableBase(Of clsDrPileSchedule)

        ''' <summary>
        ''' Each field holds the DataColumn of the same name in this table's Columns. InitClass
        ''' creates and adds them, InitVars finds them again by name, and the ...Column properties
        ''' below hand them to the row class.
        ''' </summary>
        Private m_dcPileID As DataColumn
        Private m_dcPileNumber As DataColumn
        Private m_dcPredrillRequired As DataColumn
        Private m_dcPredrillDepth As DataColumn
        Private m_dcDrivingBands As DataColumn
        Private m_dcFixedFreeHead As DataColumn
        Private m_dcPileDiameter As DataColumn
        Private m_dcWallThickness As DataColumn
        Private m_dcEasting As DataColumn
        Private m_dcNorthing As DataColumn
        Private m_dcPilingPlatformLevel As DataColumn
        Private m_dcPileCutOffLevel As DataColumn
        Private m_dcPileEmbedment As DataColumn
        Private m_dcLevelAtUnderside As DataColumn
        Private m_dcCutOffLevelAbovePlatform As DataColumn
        Private m_dcVolume As DataColumn
        Private m_dcMinCoatingEmbedment As DataColumn
        Private m_dcMinBaseOfCoatingLevel As DataColumn
        Private m_dcTensionPlugLength As DataColumn
        Private m_dcRequiredTopOfSoilPlug As DataColumn
        Private m_dcTipElevation As DataColumn
        Private m_dcLength As DataColumn
        Private m_dcCoatingLength As DataColumn
        Private m_dcCreatedDate As DataColumn
        Private m_dcZone As DataColumn
        Private m_dcPileCapRef As DataColumn
        Private m_dcNoOfPiles As DataColumn
        Private m_dcPileReInfType As DataColumn
        Private m_dcAssumedTopOfPileRL As DataColumn
        Private m_dcProposedPitchedLength As DataColumn
        Private m_dcPileToeRL As DataColumn
        Private m_dcMaxTopPileRL As DataColumn
        Private m_dcNewPileLength As DataColumn
        Private m_dcPileLoad As DataColumn
        Private m_dcTargetDepth As DataColumn
        Private m_dcPileLayoutDrawing As DataColumn
        Private m_dcModifiedDate As DataColumn
        Private m_dcIsActive As DataColumn

        ''' <summary>
        ''' Builds a table with the full schema under the name PileSchedule, ready for
        ''' NewPileScheduleRow and AddPileScheduleRow.
        ''' </summary>
        Public Sub New()
            TableName = "PileSchedule"

            ' populate the table
            BeginInit()
            ' BeginInit and EndInit bracket column creation, so the table postpones the rest of
            ' its setup until all 38 columns are in place.
            InitClass()
            EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from an existing table but adds no columns or rows. Case
        ''' sensitivity, locale and namespace are copied only when the source table differs from its
        ''' DataSet, so a setting the source merely inherited stays inherited here. The source must
        ''' belong to a DataSet, because that DataSet's settings are read.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)

            Me.TableName = table.TableName
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString form, the culture name, so two distinct
            ' culture objects for the same name count as equal and nothing is copied.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally, unlike the three settings
            ' above.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Serves binary serialization. The base constructor restores the columns and rows, then
        ''' InitVars looks up each column by name so the typed fields point at the restored columns
        ''' instead of staying Nothing.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            InitVars()
        End Sub

        ''' <summary>
        ''' Each ...Column property returns the cached column field. The row class reads and writes
        ''' cells through these properties, so they are Nothing until InitClass or InitVars has run.
        ''' </summary>
        Public ReadOnly Property PileIDColumn() As DataColumn
            Get
                Return Me.m_dcPileID
            End Get
        End Property

        Public ReadOnly Property PileNumberColumn() As DataColumn
            Get
                Return Me.m_dcPileNumber
            End Get
        End Property

        Public ReadOnly Property PredrillRequiredColumn() As DataColumn
            Get
                Return Me.m_dcPredrillRequired
            End Get
        End Property

        Public ReadOnly Property PredrillDepthColumn() As DataColumn
            Get
                Return Me.m_dcPredrillDepth
            End Get
        End Property

        Public ReadOnly Property DrivingBandsColumn() As DataColumn
            Get
                Return Me.m_dcDrivingBands
            End Get
        End Property

        Public ReadOnly Property FixedFreeHeadColumn() As DataColumn
            Get
                Return Me.m_dcFixedFreeHead
            End Get
        End Property

        Public ReadOnly Property PileDiameterColumn() As DataColumn
            Get
                Return Me.m_dcPileDiameter
            End Get
        End Property

        Public ReadOnly Property WallThicknessColumn() As DataColumn
            Get
                Return Me.m_dcWallThickness
            End Get
        End Property

        Public ReadOnly Property EastingColumn() As DataColumn
            Get
                Return Me.m_dcEasting
            End Get
        End Property

        Public ReadOnly Property NorthingColumn() As DataColumn
            Get
                Return Me.m_dcNorthing
            End Get
        End Property

        Public ReadOnly Property PilingPlatformLevelColumn() As DataColumn
            Get
                Return Me.m_dcPilingPlatformLevel
            End Get
        End Property

        Public ReadOnly Property PileCutOffLevelColumn() As DataColumn
            Get
                Return Me.m_dcPileCutOffLevel
            End Get
        End Property

        Public ReadOnly Property PileEmbedmentColumn() As DataColumn
            Get
                Return Me.m_dcPileEmbedment
            End Get
        End Property

        Public ReadOnly Property LevelAtUndersideColumn() As DataColumn
            Get
                Return Me.m_dcLevelAtUnderside
            End Get
        End Property

        Public ReadOnly Property CutOffLevelAbovePlatformColumn() As DataColumn
            Get
                Return Me.m_dcCutOffLevelAbovePlatform
            End Get
        End Property

        Public ReadOnly Property VolumeColumn() As DataColumn
            Get
                Return Me.m_dcVolume
            End Get
        End Property

        Public ReadOnly Property MinCoatingEmbedmentColumn() As DataColumn
            Get
                Return Me.m_dcMinCoatingEmbedment
            End Get
        End Property

        Public ReadOnly Property MinBaseOfCoatingLevelColumn() As DataColumn
            Get
                Return Me.m_dcMinBaseOfCoatingLevel
            End Get
        End Property

        Public ReadOnly Property TensionPlugLengthColumn() As DataColumn
            Get
                Return Me.m_dcTensionPlugLength
            End Get
        End Property

        Public ReadOnly Property RequiredTopOfSoilPlugColumn() As DataColumn
            Get
                Return Me.m_dcRequiredTopOfSoilPlug
            End Get
        End Property

        Public ReadOnly Property TipElevationColumn() As DataColumn
            Get
                Return Me.m_dcTipElevation
            End Get
        End Property

        Public ReadOnly Property LengthColumn() As DataColumn
            Get
                Return Me.m_dcLength
            End Get
        End Property

        Public ReadOnly Property CoatingLengthColumn() As DataColumn
            Get
                Return Me.m_dcCoatingLength
            End Get
        End Property

        Public ReadOnly Property CreatedDateColumn() As DataColumn
            Get
                Return Me.m_dcCreatedDate
            End Get
        End Property

        Public ReadOnly Property ZoneColumn() As DataColumn
            Get
                Return Me.m_dcZone
            End Get
        End Property

        Public ReadOnly Property PileCapRefColumn() As DataColumn
            Get
                Return Me.m_dcPileCapRef
            End Get
        End Property

        Public ReadOnly Property NoOfPilesColumn() As DataColumn
            Get
                Return Me.m_dcNoOfPiles
            End Get
        End Property

        Public ReadOnly Property PileReInfTypeColumn() As DataColumn
            Get
                Return Me.m_dcPileReInfType
            End Get
        End Property

        Public ReadOnly Property AssumedTopOfPileRLColumn() As DataColumn
            Get
                Return Me.m_dcAssumedTopOfPileRL
            End Get
        End Property

        Public ReadOnly Property ProposedPitchedLengthColumn() As DataColumn
            Get
                Return Me.m_dcProposedPitchedLength
            End Get
        End Property

        Public ReadOnly Property PileToeRLColumn() As DataColumn
            Get
                Return Me.m_dcPileToeRL
            End Get
        End Property

        Public ReadOnly Property MaxTopPileRLColumn() As DataColumn
            Get
                Return Me.m_dcMaxTopPileRL
            End Get
        End Property

        Public ReadOnly Property NewPileLengthColumn() As DataColumn
            Get
                Return Me.m_dcNewPileLength
            End Get
        End Property

        Public ReadOnly Property PileLoadColumn() As DataColumn
            Get
                Return Me.m_dcPileLoad
            End Get
        End Property

        Public ReadOnly Property TargetDepthColumn() As DataColumn
            Get
                Return Me.m_dcTargetDepth
            End Get
        End Property

        Public ReadOnly Property PileLayoutDrawingColumn() As DataColumn
            Get
                Return Me.m_dcPileLayoutDrawing
            End Get
        End Property

        Public ReadOnly Property ModifiedDateColumn() As DataColumn
            Get
                Return Me.m_dcModifiedDate
            End Get
        End Property

        Public ReadOnly Property IsActiveColumn() As DataColumn
            Get
                Return Me.m_dcIsActive
            End Get
        End Property

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted that have not yet been removed
        ''' by AcceptChanges, because Rows keeps those until then.
        ''' </summary>
        Public ReadOnly Property Count() As Integer

            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Returns the row at a zero-based position, cast to the typed row. An index outside 0 to
        ''' Count - 1 makes Rows throw. The cast succeeds because NewRowFromBuilder only ever
        ''' creates clsDrPileSchedule rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrPileSchedule
            Get
                Return CType(Me.Rows(index), clsDrPileSchedule)
            End Get
        End Property

        ''' <summary>
        ''' Typed versions of the base row events. They are raised from the On... overrides below,
        ''' with the row already cast to clsDrPileSchedule.
        ''' </summary>
        Public Event PileScheduleRowChanging As PileScheduleRowChangeEventHandler

        Public Event PileScheduleRowChanged As PileScheduleRowChangeEventHandler

        Public Event PileScheduleRowDeleting As PileScheduleRowChangeEventHandler

        Public Event PileScheduleRowDeleted As PileScheduleRowChangeEventHandler

        ''' <summary>
        ''' Adds a row obtained from NewPileScheduleRow. Rows.Add enforces AllowDBNull, so it
        ''' rejects with an exception a row whose PileID, Zone or IsActive is still DBNull; it also
        ''' throws if the row already belongs to a table.
        ''' </summary>
        Public Overloads Sub AddPileScheduleRow(ByVal row As clsDrPileSchedule)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Creates, fills and adds a row in one call, and returns it so the caller can keep working
        ''' with the same instance.
        ''' </summary>
        Public Overloads Function AddPileScheduleRow( _
                    ByVal PileID As System.Guid, _
                    ByVal PileNumber As String, _
                    ByVal PredrillRequired As String, _
                    ByVal PredrillDepth As String, _
                    ByVal DrivingBands As String, _
                    ByVal FixedFreeHead As String, _
                    ByVal PileDiameter As String, _
                    ByVal WallThickness As String, _
                    ByVal Easting As String, _
                    ByVal Northing As String, _
                    ByVal PilingPlatformLevel As String, _
                    ByVal PileCutOffLevel As String, _
                    ByVal PileEmbedment As String, _
                    ByVal LevelAtUnderside As String, _
                    ByVal CutOffLevelAbovePlatform As String, _
                    ByVal Volume As String, _
                    ByVal MinCoatingEmbedment As String, _
                    ByVal MinBaseOfCoatingLevel As String, _
                    ByVal TensionPlugLength As String, _
                    ByVal RequiredTopOfSoilPlug As String, _
                    ByVal TipElevation As String, _
                    ByVal Length As String, _
                    ByVal CoatingLength As String, _
                    ByVal CreatedDate As Date, _
                    ByVal Zone As String, _
                    ByVal PileCapRef As String, _
                    ByVal NoOfPiles As String, _
                    ByVal PileReInfType As String, _
                    ByVal AssumedTopOfPileRL As String, _
                    ByVal ProposedPitchedLength As String, _
                    ByVal PileToeRL As String, _
                    ByVal MaxTopPileRL As String, _
                    ByVal NewPileLength As String, _
                    ByVal PileLoad As String, _
                    ByVal TargetDepth As String, _
                    ByVal PileLayoutDrawing As String, _
                    ByVal ModifiedDate As Date, _
                    ByVal IsActive As Boolean) As clsDrPileSchedule

            ' NewRow goes through NewRowFromBuilder, so the cast to the typed row cannot fail.
            Dim rowPileSchedule As clsDrPileSchedule = CType(Me.NewRow, clsDrPileSchedule)
            ' The values must stay in the same order as the columns added in InitClass, because
            ' ItemArray assigns by position. The first value lands in PileID, the third in
            ' PredrillRequired, the 24th (CreatedDate) in the first DateTime column, the 25th in
            ' Zone and the 38th in IsActive. Adding, removing or reordering a column needs
            ' matching changes to this parameter list, this array and InitClass.
            Dim columnValuesArray() As Object = New Object() {PileID, PileNumber, PredrillRequired, PredrillDepth, _
                        DrivingBands, FixedFreeHead, PileDiameter, WallThickness, Easting, Northing, _
                        PilingPlatformLevel, PileCutOffLevel, PileEmbedment, LevelAtUnderside, CutOffLevelAbovePlatform, _
                        Volume, MinCoatingEmbedment, MinBaseOfCoatingLevel, TensionPlugLength, RequiredTopOfSoilPlug, _
                        TipElevation, Length, CoatingLength, CreatedDate, Zone, PileCapRef, NoOfPiles, PileReInfType, _
                        AssumedTopOfPileRL, ProposedPitchedLength, PileToeRL, MaxTopPileRL, NewPileLength, PileLoad, _
                        TargetDepth, PileLayoutDrawing, ModifiedDate, IsActive}
            ' ItemArray converts each value to its column's type. A value that cannot be
            ' converted, or an array longer than the column list, throws here while the row is
            ' still detached, so the table is left unchanged.
            rowPileSchedule.ItemArray = columnValuesArray
            ' Rows.Add raises RowChanging and RowChanged with action Add, so the typed
            ' PileScheduleRowChanging and PileScheduleRowChanged events fire during this call, and
            ' the AllowDBNull checks on PileID, Zone and IsActive apply here too.
            Me.Rows.Add(rowPileSchedule)
            Return rowPileSchedule
        End Function

        ''' <summary>
        ''' Copies the schema but not the rows. Base Clone builds the new table through
        ''' CreateInstance, so the copy is again a clsDtPileSchedule.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDtPileSchedule = CType(MyBase.Clone, clsDtPileSchedule)
            ' InitVars points the clone's column fields at the clone's own columns by name, so its
            ' typed accessors read and write the clone and not this table.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Called by the DataTable base (for example from Clone) so that copies are created as this
        ''' typed table and not as a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtPileSchedule()
        End Function

        ''' <summary>
        ''' Rebinds every column field by name after the column set was built by some other route.
        ''' The DataColumnCollection string indexer returns Nothing for an unknown name, so each
        ''' name here must match the one used in InitClass, or the matching typed property silently
        ''' yields Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcPileID = Me.Columns("PileID")
            Me.m_dcPileNumber = Me.Columns("PileNumber")
            Me.m_dcPredrillRequired = Me.Columns("PredrillRequired")
            Me.m_dcPredrillDepth = Me.Columns("PredrillDepth")
            Me.m_dcDrivingBands = Me.Columns("DrivingBands")
            Me.m_dcFixedFreeHead = Me.Columns("FixedFreeHead")
            Me.m_dcPileDiameter = Me.Columns("PileDiameter")
            Me.m_dcWallThickness = Me.Columns("WallThickness")
            Me.m_dcEasting = Me.Columns("Easting")
            Me.m_dcNorthing = Me.Columns("Northing")
            Me.m_dcPilingPlatformLevel = Me.Columns("PilingPlatformLevel")
            Me.m_dcPileCutOffLevel = Me.Columns("PileCutOffLevel")
            Me.m_dcPileEmbedment = Me.Columns("PileEmbedment")
            Me.m_dcLevelAtUnderside = Me.Columns("LevelAtUnderside")
            Me.m_dcCutOffLevelAbovePlatform = Me.Columns("CutOffLevelAbovePlatform")
            Me.m_dcVolume = Me.Columns("Volume")
            Me.m_dcMinCoatingEmbedment = Me.Columns("MinCoatingEmbedment")
            Me.m_dcMinBaseOfCoatingLevel = Me.Columns("MinBaseOfCoatingLevel")
            Me.m_dcTensionPlugLength = Me.Columns("TensionPlugLength")
            Me.m_dcRequiredTopOfSoilPlug = Me.Columns("RequiredTopOfSoilPlug")
            Me.m_dcTipElevation = Me.Columns("TipElevation")
            Me.m_dcLength = Me.Columns("Length")
            Me.m_dcCoatingLength = Me.Columns("CoatingLength")
            Me.m_dcCreatedDate = Me.Columns("CreatedDate")
            Me.m_dcZone = Me.Columns("Zone")
            Me.m_dcPileCapRef = Me.Columns("PileCapRef")
            Me.m_dcNoOfPiles = Me.Columns("NoOfPiles")
            Me.m_dcPileReInfType = Me.Columns("PileReInfType")
            Me.m_dcAssumedTopOfPileRL = Me.Columns("AssumedTopOfPileRL")
            Me.m_dcProposedPitchedLength = Me.Columns("ProposedPitchedLength")
            Me.m_dcPileToeRL = Me.Columns("PileToeRL")
            Me.m_dcMaxTopPileRL = Me.Columns("MaxTopPileRL")
            Me.m_dcNewPileLength = Me.Columns("NewPileLength")
            Me.m_dcPileLoad = Me.Columns("PileLoad")
            Me.m_dcTargetDepth = Me.Columns("TargetDepth")
            Me.m_dcPileLayoutDrawing = Me.Columns("PileLayoutDrawing")
            Me.m_dcModifiedDate = Me.Columns("ModifiedDate")
            Me.m_dcIsActive = Me.Columns("IsActive")
        End Sub

        ''' <summary>
        ''' Creates the schema. The order of the Columns.Add calls fixes each column's position, and
        ''' AddPileScheduleRow depends on it. Only PileID, Zone and IsActive disallow DBNull. Apart
        ''' from the Guid key, the two DateTime columns and the Boolean flag, every column is typed
        ''' String, including the numeric-looking levels, lengths and counts, so any parsing or
        ''' arithmetic on them happens outside this table.
        ''' </summary>
        Private Sub InitClass()
            ' The Nothing argument means a plain stored column with no expression.
            ' MappingType.Element writes the value as a child element when the DataSet is saved as
            ' XML.
            Me.m_dcPileID = New DataColumn("PileID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            ' PileID must hold a value once a row is added, since its DBNull default would
            ' otherwise be rejected by Rows.Add.
            Me.m_dcPileID.AllowDBNull = False
            Me.Columns.Add(Me.m_dcPileID)

            Me.m_dcPileNumber = New DataColumn("PileNumber", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileNumber.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPileNumber)

            Me.m_dcPredrillRequired = New DataColumn("PredrillRequired", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPredrillRequired.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPredrillRequired)

            Me.m_dcPredrillDepth = New DataColumn("PredrillDepth", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPredrillDepth.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPredrillDepth)

            Me.m_dcDrivingBands = New DataColumn("DrivingBands", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcDrivingBands.AllowDBNull = True
            Me.Columns.Add(Me.m_dcDrivingBands)

            Me.m_dcFixedFreeHead = New DataColumn("FixedFreeHead", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcFixedFreeHead.AllowDBNull = True
            Me.Columns.Add(Me.m_dcFixedFreeHead)

            Me.m_dcPileDiameter = New DataColumn("PileDiameter", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileDiameter.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPileDiameter)

            Me.m_dcWallThickness = New DataColumn("WallThickness", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcWallThickness.AllowDBNull = True
            Me.Columns.Add(Me.m_dcWallThickness)

            Me.m_dcEasting = New DataColumn("Easting", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcEasting.AllowDBNull = True
            Me.Columns.Add(Me.m_dcEasting)

            Me.m_dcNorthing = New DataColumn("Northing", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcNorthing.AllowDBNull = True
            Me.Columns.Add(Me.m_dcNorthing)

            Me.m_dcPilingPlatformLevel = New DataColumn("PilingPlatformLevel", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPilingPlatformLevel.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPilingPlatformLevel)

            Me.m_dcPileCutOffLevel = New DataColumn("PileCutOffLevel", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileCutOffLevel.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPileCutOffLevel)

            Me.m_dcPileEmbedment = New DataColumn("PileEmbedment", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileEmbedment.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPileEmbedment)

            Me.m_dcLevelAtUnderside = New DataColumn("LevelAtUnderside", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcLevelAtUnderside.AllowDBNull = True
            Me.Columns.Add(Me.m_dcLevelAtUnderside)

            Me.m_dcCutOffLevelAbovePlatform = New DataColumn("CutOffLevelAbovePlatform", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcCutOffLevelAbovePlatform.AllowDBNull = True
            Me.Columns.Add(Me.m_dcCutOffLevelAbovePlatform)

            Me.m_dcVolume = New DataColumn("Volume", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcVolume.AllowDBNull = True
            Me.Columns.Add(Me.m_dcVolume)

            Me.m_dcMinCoatingEmbedment = New DataColumn("MinCoatingEmbedment", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcMinCoatingEmbedment.AllowDBNull = True
            Me.Columns.Add(Me.m_dcMinCoatingEmbedment)

            Me.m_dcMinBaseOfCoatingLevel = New DataColumn("MinBaseOfCoatingLevel", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcMinBaseOfCoatingLevel.AllowDBNull = True
            Me.Columns.Add(Me.m_dcMinBaseOfCoatingLevel)

            Me.m_dcTensionPlugLength = New DataColumn("TensionPlugLength", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcTensionPlugLength.AllowDBNull = True
            Me.Columns.Add(Me.m_dcTensionPlugLength)

            Me.m_dcRequiredTopOfSoilPlug = New DataColumn("RequiredTopOfSoilPlug", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcRequiredTopOfSoilPlug.AllowDBNull = True
            Me.Columns.Add(Me.m_dcRequiredTopOfSoilPlug)

            Me.m_dcTipElevation = New DataColumn("TipElevation", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcTipElevation.AllowDBNull = True
            Me.Columns.Add(Me.m_dcTipElevation)

            Me.m_dcLength = New DataColumn("Length", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcLength.AllowDBNull = True
            Me.Columns.Add(Me.m_dcLength)

            Me.m_dcCoatingLength = New DataColumn("CoatingLength", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcCoatingLength.AllowDBNull = True
            Me.Columns.Add(Me.m_dcCoatingLength)

            ' CreatedDate is one of the two DateTime columns. No DefaultValue is set, so a new row
            ' holds DBNull here until the caller supplies a date.
            Me.m_dcCreatedDate = New DataColumn("CreatedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcCreatedDate.AllowDBNull = True
            Me.Columns.Add(Me.m_dcCreatedDate)

            ' Zone is the only String column that disallows DBNull, so each row needs a Zone value
            ' before it is added.
            Me.m_dcZone = New DataColumn("Zone", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcZone.AllowDBNull = False
            Me.Columns.Add(Me.m_dcZone)

            Me.m_dcPileCapRef = New DataColumn("PileCapRef", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileCapRef.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPileCapRef)

            Me.m_dcNoOfPiles = New DataColumn("NoOfPiles", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcNoOfPiles.AllowDBNull = True
            Me.Columns.Add(Me.m_dcNoOfPiles)

            Me.m_dcPileReInfType = New DataColumn("PileReInfType", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileReInfType.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPileReInfType)

            Me.m_dcAssumedTopOfPileRL = New DataColumn("AssumedTopOfPileRL", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcAssumedTopOfPileRL.AllowDBNull = True
            Me.Columns.Add(Me.m_dcAssumedTopOfPileRL)

            Me.m_dcProposedPitchedLength = New DataColumn("ProposedPitchedLength", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcProposedPitchedLength.AllowDBNull = True
            Me.Columns.Add(Me.m_dcProposedPitchedLength)

            Me.m_dcPileToeRL = New DataColumn("PileToeRL", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileToeRL.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPileToeRL)

            Me.m_dcMaxTopPileRL = New DataColumn("MaxTopPileRL", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcMaxTopPileRL.AllowDBNull = True
            Me.Columns.Add(Me.m_dcMaxTopPileRL)

            Me.m_dcNewPileLength = New DataColumn("NewPileLength", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcNewPileLength.AllowDBNull = True
            Me.Columns.Add(Me.m_dcNewPileLength)

            Me.m_dcPileLoad = New DataColumn("PileLoad", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileLoad.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPileLoad)

            Me.m_dcTargetDepth = New DataColumn("TargetDepth", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcTargetDepth.AllowDBNull = True
            Me.Columns.Add(Me.m_dcTargetDepth)

            Me.m_dcPileLayoutDrawing = New DataColumn("PileLayoutDrawing", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileLayoutDrawing.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPileLayoutDrawing)

            ' ModifiedDate, like CreatedDate, accepts DBNull and gets no default, so it keeps
            ' whatever value the caller writes.
            Me.m_dcModifiedDate = New DataColumn("ModifiedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcModifiedDate.AllowDBNull = True
            Me.Columns.Add(Me.m_dcModifiedDate)

            ' IsActive disallows DBNull, but a new row starts with DBNull here because no
            ' DefaultValue is set, so it must be assigned before Rows.Add.
            Me.m_dcIsActive = New DataColumn("IsActive", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcIsActive.AllowDBNull = False
            Me.Columns.Add(Me.m_dcIsActive)

        End Sub

        ''' <summary>
        ''' Returns a detached typed row with the full column set, to be filled and then passed to
        ''' AddPileScheduleRow. It is not counted in Rows until it is added.
        ''' </summary>
        Public Function NewPileScheduleRow() As clsDrPileSchedule
            Return CType(Me.NewRow, clsDrPileSchedule)
        End Function

        ''' <summary>
        ''' Called by NewRow. This override makes every row of the table a clsDrPileSchedule, which
        ''' the casts in Item, AddPileScheduleRow and the event overrides rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As System.Data.DataRow
            Return New clsDrPileSchedule(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type to use, for example when it builds the row arrays
        ''' returned by Select.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrPileSchedule)
        End Function

        ''' <summary>
        ''' The base handler runs first, so subscribers to the plain RowChanged event hear of the
        ''' change before the typed event fires. e.Action passes through unchanged, for example Add,
        ''' Change or Commit.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PileScheduleRowChanged(Me, New clsDtPileScheduleRowChangeEventArgs(CType(e.Row, clsDrPileSchedule), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the proposed values are accepted. An exception thrown by a handler
        ''' propagates to the code that made the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PileScheduleRowChanging(Me, New clsDtPileScheduleRowChangeEventArgs(CType(e.Row, clsDrPileSchedule), e.Action))
        End Sub

        ''' <summary>
        ''' Fires after the row has been marked Deleted. Its current values can no longer be read at
        ''' that point, so handlers can only read a row that had original values, and only through
        ''' DataRowVersion.Original.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PileScheduleRowDeleted(Me, New clsDtPileScheduleRowChangeEventArgs(CType(e.Row, clsDrPileSchedule), e.Action))
        End Sub

        ''' <summary>
        ''' Fires before the row is marked Deleted, while its current values can still be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PileScheduleRowDeleting(Me, New clsDtPileScheduleRowChangeEventArgs(CType(e.Row, clsDrPileSchedule), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove detaches the row at once instead of marking it Deleted, so no deletion is
        ''' left for a later database update to find. The row's Delete method is the tracked
        ''' alternative.
        ''' </summary>
        Public Sub RemovePileScheduleRow(ByVal row As clsDrPileSchedule)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Signature shared by the four typed row events. The event arguments carry the typed row
        ''' and the DataRowAction of the base event.
        ''' </summary>
        Public Delegate Sub PileScheduleRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtPileScheduleRowChangeEventArgs)

    End Class

    Partial Friend Class clsDrPileSchedule
        Inherits DataRow

        ''' <summary>
        ''' Only the table's NewRowFromBuilder calls this. The owning table is cast and cached once,
        ''' so each property accessor reaches the typed column fields without casting again.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)

            Me.m_dtPileSchedule = CType(Me.Table, clsDtPileSchedule)
        End Sub

        ''' <summary>
        ''' A row already in the table cannot hold DBNull in PileID, but a detached new row can, so
        ''' the getter returns the default Guid in that case instead of throwing.
        ''' </summary>
        Public Property PileID() As System.Guid

            Get
                Dim value As Object = Me(Me.m_dtPileSchedule.PileIDColumn)
                ' A value of Nothing and a DBNull both end in Return Nothing, which for a Guid
                ' property gives the type's default value.
                If value Is Nothing OrElse System.Convert.IsDBNull(value) Then
                    Return Nothing
                Else
                    Return CType(value, System.Guid)
                End If
            End Get
            Set(ByVal Value As System.Guid)
                ' Writing through the DataRow indexer checks the value against the column type. It
                ' raises RowChanging and RowChanged when the row is attached and not inside
                ' BeginEdit.
                Me(Me.m_dtPileSchedule.PileIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Casting DBNull to String throws InvalidCastException, which the getter wraps in a
        ''' StrongTypingException. Callers should check IsPileNumberNull first whenever the column
        ''' may be null.
        ''' </summary>
        Public Property PileNumber() As String

            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.PileNumberColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileNumber' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtPileSchedule.PileNumberColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' True when the cell holds DBNull; use it before reading PileNumber to avoid the
        ''' StrongTypingException.
        ''' </summary>
        Public Function IsPileNumberNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PileNumberColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, after which IsPileNumberNull returns True and the PileNumber getter
        ''' throws.
        ''' </summary>
        Public Sub SetPileNumberNull()
            Me(Me.m_dtPileSchedule.PileNumberColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same null pattern as PileNumber: reading a DBNull cell throws
        ''' StrongTypingException, so pair reads with IsPredrillRequiredNull.
        ''' </summary>
        Public Property PredrillRequired() As String

            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.PredrillRequiredColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PredrillRequired' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtPileSchedule.PredrillRequiredColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' True when PredrillRequired holds DBNull, the state in which its getter throws.
        ''' </summary>
        Public Function IsPredrillRequiredNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PredrillRequiredColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, after which IsPredrillRequiredNull returns True and the PredrillRequired
        ''' getter throws.
        ''' </summary>
        Public Sub SetPredrillRequiredNull()
            Me(Me.m_dtPileSchedule.PredrillRequiredColumn) = System.Convert.DBNull
        End Sub
    End Class
End Class
