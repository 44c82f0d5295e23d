' Defines a typed ADO.NET table of coating records whose rows are clsDrCoating objects. InitClass
' builds the schema in a fixed column order and stores each column in an m_dc field, which the
' *Column properties return. InitVars re-reads those fields by column name; Clone calls it because
' a cloned table owns new DataColumn objects. Rows enter either through NewCoatingRow followed by
' AddCoatingRow(row), or through the long AddCoatingRow overload, which fills ItemArray by
' position and so depends on InitClass keeping the same column order. Each committed row change
' raises the base RowChanged event first and then the typed CoatingRowChanged event.
Option Strict Off
Option Explicit On


Partial Friend NotInheritable Class clsDBCoating

    Partial Friend Class clsDtCoating
        Inherits TypedTableBase(Of clsDrCoating)

        ''' <summary>
        ''' Like every *Column property here, this returns the cached field as it is, with no
        ''' lookup. It returns Nothing until InitClass or InitVars has assigned the field, and after
        ''' a Clone it returns the clone's own column only because Clone calls InitVars.
        ''' </summary>
        Public ReadOnly Property QuantityOfThinnerColumn() As DataColumn
            Get
                Return m_dcQuantityOfThinner
            End Get
        End Property

        Public ReadOnly Property MixingRatioColumn() As DataColumn
            Get
                Return m_dcMixingRatio
            End Get
        End Property

        Public ReadOnly Property PaintTempColumn() As DataColumn
            Get
                Return m_dcPaintTemp
            End Get
        End Property

        Public ReadOnly Property PaintPotLifeColumn() As DataColumn
            Get
                Return m_dcPaintPotLife
            End Get
        End Property

        Public ReadOnly Property TouchUpTypeColumn() As DataColumn
            Get
                Return m_dcTouchUpType
            End Get
        End Property

        Public ReadOnly Property MixingFinishTimeColumn() As DataColumn
            Get
                Return m_dcMixingFinishTime
            End Get
        End Property

        Public ReadOnly Property PaintingWeatherRecTimeColumn() As DataColumn
            Get
                Return m_dcPaintingWeatherRecTime
            End Get
        End Property

        Public ReadOnly Property PaintingDryBulbTempColumn() As DataColumn
            Get
                Return m_dcPaintingDryBulbTemp
            End Get
        End Property

        Public ReadOnly Property PaintingWetBulbTempColumn() As DataColumn
            Get
                Return m_dcPaintingWetBulbTemp
            End Get
        End Property

        Public ReadOnly Property PaintingRelHumidityColumn() As DataColumn
            Get
                Return m_dcPaintingRelHumidity
            End Get
        End Property

        Public ReadOnly Property PaintingDewPointColumn() As DataColumn
            Get
                Return m_dcPaintingDewPoint
            End Get
        End Property

        Public ReadOnly Property PaintingTempOfSteelColumn() As DataColumn
            Get
                Return m_dcPaintingTempOfSteel
            End Get
        End Property

        Public ReadOnly Property PaintingStartTime1Column() As DataColumn
            Get
                Return m_dcPaintingStartTime1
            End Get
        End Property

        Public ReadOnly Property PaintingFinishTime1Column() As DataColumn
            Get
                Return m_dcPaintingFinishTime1
            End Get
        End Property

        Public ReadOnly Property PaintingStartTime2Column() As DataColumn
            Get
                Return m_dcPaintingStartTime2
            End Get
        End Property

        Public ReadOnly Property PaintingFinishTime2Column() As DataColumn
            Get
                Return m_dcPaintingFinishTime2
            End Get
        End Property

        Public ReadOnly Property SpecifiedFirmThicknessColumn() As DataColumn
            Get
                Return m_dcSpecifiedFirmThickness
            End Get
        End Property

        Public ReadOnly Property ActualFirmThicknessColumn() As DataColumn
            Get
                Return m_dcActualFirmThickness
            End Get
        End Property

        Public ReadOnly Property VisualCheckColumn() As DataColumn
            Get
                Return m_dcVisualCheck
            End Get
        End Property

        Public ReadOnly Property FinalCureCompletedColumn() As DataColumn
            Get
                Return m_dcFinalCureCompleted
            End Get
        End Property

        Public ReadOnly Property CorrectiveActionColumn() As DataColumn
            Get
                Return m_dcCorrectiveAction
            End Get
        End Property

        Public ReadOnly Property InspectionCommentColumn() As DataColumn
            Get
                Return m_dcInspectionComment
            End Get
        End Property

        Public ReadOnly Property OperatorSignatureColumn() As DataColumn
            Get
                Return m_dcOperatorSignature
            End Get
        End Property

        Public ReadOnly Property OperatorNameColumn() As DataColumn
            Get
                Return m_dcOperatorName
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

        ''' <summary>
        ''' Counts everything in the Rows collection. Rows deleted with Delete stay in that
        ''' collection, marked Deleted, until AcceptChanges, so they are still counted. Rows from
        ''' NewCoatingRow that were never added are not counted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast always succeeds because NewRowFromBuilder makes every row of this table a
        ''' clsDrCoating. An index below zero or at least Count makes the DataRowCollection indexer
        ''' throw IndexOutOfRangeException.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrCoating
            Get
                Return CType(Me.Rows(index), clsDrCoating)
            End Get
        End Property

        ''' <summary>
        ''' Expects a row from NewCoatingRow on this same table. Rows.Add throws if the row belongs
        ''' to another table or is already in this one, and it raises NoNullAllowedException if
        ''' CoatingID or FinalCureCompleted is still DBNull.
        ''' </summary>
        Public Overloads Sub AddCoatingRow(ByVal row As clsDrCoating)

            ' Adding attaches the row and marks it Added. OnRowChanged then runs, so
            ' CoatingRowChanged fires before this method returns.
            Me.Rows.Add(row)

        End Sub

        ''' <summary>
        ''' Builds and adds a row in one call. Because CoatingID is a Guid and FinalCureCompleted a
        ''' Boolean, both value types, this overload can never leave the two non-null columns empty.
        ''' For the same reason, the Date and Boolean arguments can never store DBNull: an unset
        ''' Date arrives as Date.MinValue and is stored as that date.
        ''' </summary>
        Public Overloads Function AddCoatingRow(ByVal CoatingID As Guid, ByVal LocationID As Guid, ByVal PileNumber As String, ByVal CoatingDate As Date, ByVal UsedBristleBlaster As Boolean, ByVal UsedPaintBrush As Boolean, ByVal UsedPaintRoller As Boolean, ByVal UsedPaintSprayer As Boolean, ByVal SolventCleaning As String, ByVal SurfaceDefects As String, ByVal SolventStartTime As Date, ByVal SolventFinishTime As Date, ByVal SurPreStartTime As Date, ByVal SurPreFinishTime As Date, ByVal SurPreMethod As String, ByVal AbrasiveSize As String, ByVal SpecifiedCleanliness As String, ByVal ActualCleanliness As String, ByVal SpecifiedProfile As String, ByVal ActualProfile As String, ByVal ProfileTestingEquip As String, ByVal SurPreDryBulbTemp As String, ByVal SurPreWetBulbTemp As String, ByVal SurPreRelHumidity As String, ByVal SurPreDewPoint As String, ByVal SurPreTempOfSteel As String, ByVal CoatingProduct As String, ByVal ProducBatchNo As String, ByVal ProductExpDate As Date, ByVal QuantityMixed As String, ByVal ThinnerUsed As Boolean, ByVal QuantityOfThinner As String, ByVal MixingRatio As String, ByVal PaintTemp As String, ByVal PaintPotLife As String, ByVal TouchUpType As String, ByVal MixingFinishTime As Date, ByVal PaintingWeatherRecTime As Date, ByVal PaintingDryBulbTemp As String, ByVal PaintingWetBulbTemp As String, ByVal PaintingRelHumidity As String, ByVal PaintingDewPoint As String, ByVal PaintingTempOfSteel As String, ByVal PaintingStartTime1 As Date, ByVal PaintingFinishTime1 As Date, ByVal PaintingStartTime2 As Date, ByVal PaintingFinishTime2 As Date, ByVal SpecifiedFirmThickness As String, ByVal ActualFirmThickness As String, ByVal VisualCheck As Boolean, ByVal FinalCureCompleted As Boolean, ByVal CorrectiveAction As String, ByVal InspectionComment As String, ByVal OperatorSignature As String, ByVal OperatorName As String, ByVal CreatedDate As Date, ByVal ModifiedDate As Date) As clsDrCoating
            ' NewRow calls NewRowFromBuilder, so the returned DataRow is already a clsDrCoating
            ' and the CType only changes the static type.
            Dim rowclsDrCoating As clsDrCoating = CType(Me.NewRow, clsDrCoating)
            ' Values are matched to columns purely by position, so this list must follow the order
            ' of Columns.Add in InitClass exactly. If, for example, LocationID and PileNumber were
            ' swapped in InitClass, the Guid would go to a String column and the string to a Guid
            ' column, and the assignment would fail conversion and throw.
            Dim columnValuesArray() As Object = New Object() {CoatingID, LocationID, PileNumber, CoatingDate, UsedBristleBlaster, UsedPaintBrush, UsedPaintRoller, UsedPaintSprayer, SolventCleaning, SurfaceDefects, SolventStartTime, SolventFinishTime, SurPreStartTime, SurPreFinishTime, SurPreMethod, AbrasiveSize, SpecifiedCleanliness, ActualCleanliness, SpecifiedProfile, ActualProfile, ProfileTestingEquip, SurPreDryBulbTemp, SurPreWetBulbTemp, SurPreRelHumidity, SurPreDewPoint, SurPreTempOfSteel, CoatingProduct, ProducBatchNo, ProductExpDate, QuantityMixed, ThinnerUsed, QuantityOfThinner, MixingRatio, PaintTemp, PaintPotLife, TouchUpType, MixingFinishTime, PaintingWeatherRecTime, PaintingDryBulbTemp, PaintingWetBulbTemp, PaintingRelHumidity, PaintingDewPoint, PaintingTempOfSteel, PaintingStartTime1, PaintingFinishTime1, PaintingStartTime2, PaintingFinishTime2, SpecifiedFirmThickness, ActualFirmThickness, VisualCheck, FinalCureCompleted, CorrectiveAction, InspectionComment, OperatorSignature, OperatorName, CreatedDate, ModifiedDate}
            ' Setting ItemArray assigns every column in one step and converts each value to its
            ' column type. A Nothing String element leaves that column at its default, which is
            ' DBNull because InitClass sets no DefaultValue.
            rowclsDrCoating.ItemArray = columnValuesArray
            ' Constraint checks happen here. If Add throws, the row stays detached and the table
            ' does not change.
            Me.Rows.Add(rowclsDrCoating)
            ' The caller gets back the same row object that is now attached, so later edits to it
            ' change the table directly.
            Return rowclsDrCoating
        End Function

        ''' <summary>
        ''' MyBase.Clone copies only the schema, with no rows, and gets its new instance from
        ''' CreateInstance. That is why the CType to clsDtCoating succeeds.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As clsDtCoating = CType(MyBase.Clone, clsDtCoating)
            ' The clone's columns are new DataColumn objects. InitVars points the clone's cached
            ' fields at them by name, so its *Column properties refer to its own columns and not
            ' to this table's columns.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' DataTable.Clone and Copy call this to create the empty copy. Returning the derived type
        ''' keeps typed access working on the result.
        ''' </summary>
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New clsDtCoating
        End Function

        ''' <summary>
        ''' Matches fields to columns by name only and never creates columns, so it assumes the
        ''' columns already exist, as they do after Clone. A name that is not found gives Nothing
        ''' from the DataColumnCollection indexer, and the matching *Column property then returns
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            ' These names must equal the names given in InitClass exactly. Renaming a column in
            ' only one of the two methods makes that field Nothing after every Clone.
            m_dcCoatingID = Me.Columns("CoatingID")

            m_dcLocationID = Me.Columns("LocationID")

            m_dcPileNumber = Me.Columns("PileNumber")

            m_dcCoatingDate = Me.Columns("CoatingDate")

            m_dcUsedBristleBlaster = Me.Columns("UsedBristleBlaster")

            m_dcUsedPaintBrush = Me.Columns("UsedPaintBrush")

            m_dcUsedPaintRoller = Me.Columns("UsedPaintRoller")

            m_dcUsedPaintSprayer = Me.Columns("UsedPaintSprayer")

            m_dcSolventCleaning = Me.Columns("SolventCleaning")

            m_dcSurfaceDefects = Me.Columns("SurfaceDefects")

            m_dcSolventStartTime = Me.Columns("SolventStartTime")

            m_dcSolventFinishTime = Me.Columns("SolventFinishTime")

            m_dcSurPreStartTime = Me.Columns("SurPreStartTime")

            m_dcSurPreFinishTime = Me.Columns("SurPreFinishTime")

            m_dcSurPreMethod = Me.Columns("SurPreMethod")

            m_dcAbrasiveSize = Me.Columns("AbrasiveSize")

            m_dcSpecifiedCleanliness = Me.Columns("SpecifiedCleanliness")

            m_dcActualCleanliness = Me.Columns("ActualCleanliness")

            m_dcSpecifiedProfile = Me.Columns("SpecifiedProfile")

            m_dcActualProfile = Me.Columns("ActualProfile")

            m_dcProfileTestingEquip = Me.Columns("ProfileTestingEquip")

            m_dcSurPreDryBulbTemp = Me.Columns("SurPreDryBulbTemp")

            m_dcSurPreWetBulbTemp = Me.Columns("SurPreWetBulbTemp")

            m_dcSurPreRelHumidity = Me.Columns("SurPreRelHumidity")

            m_dcSurPreDewPoint = Me.Columns("SurPreDewPoint")

            m_dcSurPreTempOfSteel = Me.Columns("SurPreTempOfSteel")

            m_dcCoatingProduct = Me.Columns("CoatingProduct")

            m_dcProducBatchNo = Me.Columns("ProducBatchNo")

            m_dcProductExpDate = Me.Columns("ProductExpDate")

            m_dcQuantityMixed = Me.Columns("QuantityMixed")

            m_dcThinnerUsed = Me.Columns("ThinnerUsed")

            m_dcQuantityOfThinner = Me.Columns("QuantityOfThinner")

            m_dcMixingRatio = Me.Columns("MixingRatio")

            m_dcPaintTemp = Me.Columns("PaintTemp")

            m_dcPaintPotLife = Me.Columns("PaintPotLife")

            m_dcTouchUpType = Me.Columns("TouchUpType")

            m_dcMixingFinishTime = Me.Columns("MixingFinishTime")

            m_dcPaintingWeatherRecTime = Me.Columns("PaintingWeatherRecTime")

            m_dcPaintingDryBulbTemp = Me.Columns("PaintingDryBulbTemp")

            m_dcPaintingWetBulbTemp = Me.Columns("PaintingWetBulbTemp")

            m_dcPaintingRelHumidity = Me.Columns("PaintingRelHumidity")

            m_dcPaintingDewPoint = Me.Columns("PaintingDewPoint")

            m_dcPaintingTempOfSteel = Me.Columns("PaintingTempOfSteel")

            m_dcPaintingStartTime1 = Me.Columns("PaintingStartTime1")

            m_dcPaintingFinishTime1 = Me.Columns("PaintingFinishTime1")

            m_dcPaintingStartTime2 = Me.Columns("PaintingStartTime2")

            m_dcPaintingFinishTime2 = Me.Columns("PaintingFinishTime2")

            m_dcSpecifiedFirmThickness = Me.Columns("SpecifiedFirmThickness")

            m_dcActualFirmThickness = Me.Columns("ActualFirmThickness")

            m_dcVisualCheck = Me.Columns("VisualCheck")

            m_dcFinalCureCompleted = Me.Columns("FinalCureCompleted")

            m_dcCorrectiveAction = Me.Columns("CorrectiveAction")

            m_dcInspectionComment = Me.Columns("InspectionComment")

            m_dcOperatorSignature = Me.Columns("OperatorSignature")

            m_dcOperatorName = Me.Columns("OperatorName")

            m_dcCreatedDate = Me.Columns("CreatedDate")

            m_dcModifiedDate = Me.Columns("ModifiedDate")

        End Sub

        ''' <summary>
        ''' Creates each column, sets whether it accepts DBNull, and adds it. The order of the
        ''' Columns.Add calls sets the ordinal positions that the ItemArray in AddCoatingRow depends
        ''' on.
        ''' </summary>
        Private Sub InitClass()
            ' Every column uses MappingType.Element, so when the table is written as XML each
            ' value is a child element and not an attribute.
            m_dcCoatingID = New DataColumn("CoatingID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)

            ' CoatingID is one of only two columns in this table that reject DBNull;
            ' FinalCureCompleted is the other. A row added without a value here raises
            ' NoNullAllowedException.
            m_dcCoatingID.AllowDBNull = False

            Me.Columns.Add(m_dcCoatingID)

            m_dcLocationID = New DataColumn("LocationID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)

            ' LocationID is a Guid column that does accept DBNull, but only a row filled through
            ' NewCoatingRow can leave it empty. The long AddCoatingRow overload always passes a
            ' Guid value.
            m_dcLocationID.AllowDBNull = True

            Me.Columns.Add(m_dcLocationID)

            m_dcPileNumber = New DataColumn("PileNumber", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcPileNumber.AllowDBNull = True

            Me.Columns.Add(m_dcPileNumber)

            ' Date columns hold System.DateTime. An empty date is stored as DBNull only when the
            ' row is filled directly; through the long AddCoatingRow overload it becomes
            ' Date.MinValue.
            m_dcCoatingDate = New DataColumn("CoatingDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcCoatingDate.AllowDBNull = True

            Me.Columns.Add(m_dcCoatingDate)

            m_dcUsedBristleBlaster = New DataColumn("UsedBristleBlaster", GetType(Boolean), Nothing, System.Data.MappingType.Element)

            ' The Boolean columns that allow DBNull have three states: True, False and DBNull.
            ' Code that reads them needs to handle DBNull as well as True and False.
            m_dcUsedBristleBlaster.AllowDBNull = True

            Me.Columns.Add(m_dcUsedBristleBlaster)

            m_dcUsedPaintBrush = New DataColumn("UsedPaintBrush", GetType(Boolean), Nothing, System.Data.MappingType.Element)

            m_dcUsedPaintBrush.AllowDBNull = True

            Me.Columns.Add(m_dcUsedPaintBrush)

            m_dcUsedPaintRoller = New DataColumn("UsedPaintRoller", GetType(Boolean), Nothing, System.Data.MappingType.Element)

            m_dcUsedPaintRoller.AllowDBNull = True

            Me.Columns.Add(m_dcUsedPaintRoller)

            m_dcUsedPaintSprayer = New DataColumn("UsedPaintSprayer", GetType(Boolean), Nothing, System.Data.MappingType.Element)

            m_dcUsedPaintSprayer.AllowDBNull = True

            Me.Columns.Add(m_dcUsedPaintSprayer)

            m_dcSolventCleaning = New DataColumn("SolventCleaning", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSolventCleaning.AllowDBNull = True

            Me.Columns.Add(m_dcSolventCleaning)

            m_dcSurfaceDefects = New DataColumn("SurfaceDefects", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSurfaceDefects.AllowDBNull = True

            Me.Columns.Add(m_dcSurfaceDefects)

            m_dcSolventStartTime = New DataColumn("SolventStartTime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcSolventStartTime.AllowDBNull = True

            Me.Columns.Add(m_dcSolventStartTime)

            m_dcSolventFinishTime = New DataColumn("SolventFinishTime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcSolventFinishTime.AllowDBNull = True

            Me.Columns.Add(m_dcSolventFinishTime)

            m_dcSurPreStartTime = New DataColumn("SurPreStartTime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcSurPreStartTime.AllowDBNull = True

            Me.Columns.Add(m_dcSurPreStartTime)

            m_dcSurPreFinishTime = New DataColumn("SurPreFinishTime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcSurPreFinishTime.AllowDBNull = True

            Me.Columns.Add(m_dcSurPreFinishTime)

            m_dcSurPreMethod = New DataColumn("SurPreMethod", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSurPreMethod.AllowDBNull = True

            Me.Columns.Add(m_dcSurPreMethod)

            m_dcAbrasiveSize = New DataColumn("AbrasiveSize", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcAbrasiveSize.AllowDBNull = True

            Me.Columns.Add(m_dcAbrasiveSize)

            m_dcSpecifiedCleanliness = New DataColumn("SpecifiedCleanliness", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSpecifiedCleanliness.AllowDBNull = True

            Me.Columns.Add(m_dcSpecifiedCleanliness)

            m_dcActualCleanliness = New DataColumn("ActualCleanliness", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcActualCleanliness.AllowDBNull = True

            Me.Columns.Add(m_dcActualCleanliness)

            m_dcSpecifiedProfile = New DataColumn("SpecifiedProfile", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSpecifiedProfile.AllowDBNull = True

            Me.Columns.Add(m_dcSpecifiedProfile)

            m_dcActualProfile = New DataColumn("ActualProfile", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcActualProfile.AllowDBNull = True

            Me.Columns.Add(m_dcActualProfile)

            m_dcProfileTestingEquip = New DataColumn("ProfileTestingEquip", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcProfileTestingEquip.AllowDBNull = True

            Me.Columns.Add(m_dcProfileTestingEquip)

            ' Temperature, humidity and dew point readings are stored as text, so the table does
            ' not check that they are numbers. Sorting or comparing them is textual: "9" comes
            ' after "10".
            m_dcSurPreDryBulbTemp = New DataColumn("SurPreDryBulbTemp", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSurPreDryBulbTemp.AllowDBNull = True

            Me.Columns.Add(m_dcSurPreDryBulbTemp)

            m_dcSurPreWetBulbTemp = New DataColumn("SurPreWetBulbTemp", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSurPreWetBulbTemp.AllowDBNull = True

            Me.Columns.Add(m_dcSurPreWetBulbTemp)

            m_dcSurPreRelHumidity = New DataColumn("SurPreRelHumidity", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSurPreRelHumidity.AllowDBNull = True

            Me.Columns.Add(m_dcSurPreRelHumidity)

            m_dcSurPreDewPoint = New DataColumn("SurPreDewPoint", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSurPreDewPoint.AllowDBNull = True

            Me.Columns.Add(m_dcSurPreDewPoint)

            m_dcSurPreTempOfSteel = New DataColumn("SurPreTempOfSteel", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSurPreTempOfSteel.AllowDBNull = True

            Me.Columns.Add(m_dcSurPreTempOfSteel)

            m_dcCoatingProduct = New DataColumn("CoatingProduct", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcCoatingProduct.AllowDBNull = True

            Me.Columns.Add(m_dcCoatingProduct)

            m_dcProducBatchNo = New DataColumn("ProducBatchNo", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcProducBatchNo.AllowDBNull = True

            Me.Columns.Add(m_dcProducBatchNo)

            m_dcProductExpDate = New DataColumn("ProductExpDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcProductExpDate.AllowDBNull = True

            Me.Columns.Add(m_dcProductExpDate)

            m_dcQuantityMixed = New DataColumn("QuantityMixed", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcQuantityMixed.AllowDBNull = True

            Me.Columns.Add(m_dcQuantityMixed)

            ' ThinnerUsed and QuantityOfThinner are separate columns with no constraint between
            ' them, so a row can record False here and still hold a thinner quantity.
            m_dcThinnerUsed = New DataColumn("ThinnerUsed", GetType(Boolean), Nothing, System.Data.MappingType.Element)

            m_dcThinnerUsed.AllowDBNull = True

            Me.Columns.Add(m_dcThinnerUsed)

            m_dcQuantityOfThinner = New DataColumn("QuantityOfThinner", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcQuantityOfThinner.AllowDBNull = True

            Me.Columns.Add(m_dcQuantityOfThinner)

            m_dcMixingRatio = New DataColumn("MixingRatio", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcMixingRatio.AllowDBNull = True

            Me.Columns.Add(m_dcMixingRatio)

            m_dcPaintTemp = New DataColumn("PaintTemp", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcPaintTemp.AllowDBNull = True

            Me.Columns.Add(m_dcPaintTemp)

            m_dcPaintPotLife = New DataColumn("PaintPotLife", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcPaintPotLife.AllowDBNull = True

            Me.Columns.Add(m_dcPaintPotLife)

            m_dcTouchUpType = New DataColumn("TouchUpType", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcTouchUpType.AllowDBNull = True

            Me.Columns.Add(m_dcTouchUpType)

            m_dcMixingFinishTime = New DataColumn("MixingFinishTime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcMixingFinishTime.AllowDBNull = True

            Me.Columns.Add(m_dcMixingFinishTime)

            m_dcPaintingWeatherRecTime = New DataColumn("PaintingWeatherRecTime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcPaintingWeatherRecTime.AllowDBNull = True

            Me.Columns.Add(m_dcPaintingWeatherRecTime)

            m_dcPaintingDryBulbTemp = New DataColumn("PaintingDryBulbTemp", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcPaintingDryBulbTemp.AllowDBNull = True

            Me.Columns.Add(m_dcPaintingDryBulbTemp)

            m_dcPaintingWetBulbTemp = New DataColumn("PaintingWetBulbTemp", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcPaintingWetBulbTemp.AllowDBNull = True

            Me.Columns.Add(m_dcPaintingWetBulbTemp)

            m_dcPaintingRelHumidity = New DataColumn("PaintingRelHumidity", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcPaintingRelHumidity.AllowDBNull = True

            Me.Columns.Add(m_dcPaintingRelHumidity)

            m_dcPaintingDewPoint = New DataColumn("PaintingDewPoint", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcPaintingDewPoint.AllowDBNull = True

            Me.Columns.Add(m_dcPaintingDewPoint)

            m_dcPaintingTempOfSteel = New DataColumn("PaintingTempOfSteel", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcPaintingTempOfSteel.AllowDBNull = True

            Me.Columns.Add(m_dcPaintingTempOfSteel)

            ' The two painting start and finish pairs are separate DateTime columns. Nothing in
            ' this table checks that a finish time is later than its start time.
            m_dcPaintingStartTime1 = New DataColumn("PaintingStartTime1", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcPaintingStartTime1.AllowDBNull = True

            Me.Columns.Add(m_dcPaintingStartTime1)

            m_dcPaintingFinishTime1 = New DataColumn("PaintingFinishTime1", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcPaintingFinishTime1.AllowDBNull = True

            Me.Columns.Add(m_dcPaintingFinishTime1)

            m_dcPaintingStartTime2 = New DataColumn("PaintingStartTime2", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcPaintingStartTime2.AllowDBNull = True

            Me.Columns.Add(m_dcPaintingStartTime2)

            m_dcPaintingFinishTime2 = New DataColumn("PaintingFinishTime2", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcPaintingFinishTime2.AllowDBNull = True

            Me.Columns.Add(m_dcPaintingFinishTime2)

            ' Film thickness values, specified and actual, are strings like the climate readings,
            ' so any numeric comparison between them has to parse the text first.
            m_dcSpecifiedFirmThickness = New DataColumn("SpecifiedFirmThickness", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcSpecifiedFirmThickness.AllowDBNull = True

            Me.Columns.Add(m_dcSpecifiedFirmThickness)

            m_dcActualFirmThickness = New DataColumn("ActualFirmThickness", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcActualFirmThickness.AllowDBNull = True

            Me.Columns.Add(m_dcActualFirmThickness)

            m_dcVisualCheck = New DataColumn("VisualCheck", GetType(Boolean), Nothing, System.Data.MappingType.Element)

            m_dcVisualCheck.AllowDBNull = True

            Me.Columns.Add(m_dcVisualCheck)

            ' FinalCureCompleted is a Boolean that rejects DBNull. A row from NewCoatingRow starts
            ' at DBNull here and must have it set before Rows.Add accepts the row.
            m_dcFinalCureCompleted = New DataColumn("FinalCureCompleted", GetType(Boolean), Nothing, System.Data.MappingType.Element)

            ' Apart from CoatingID, this is the only AllowDBNull = False in InitClass. Every other
            ' column accepts DBNull.
            m_dcFinalCureCompleted.AllowDBNull = False

            Me.Columns.Add(m_dcFinalCureCompleted)

            m_dcCorrectiveAction = New DataColumn("CorrectiveAction", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcCorrectiveAction.AllowDBNull = True

            Me.Columns.Add(m_dcCorrectiveAction)

            m_dcInspectionComment = New DataColumn("InspectionComment", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcInspectionComment.AllowDBNull = True

            Me.Columns.Add(m_dcInspectionComment)

            m_dcOperatorSignature = New DataColumn("OperatorSignature", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcOperatorSignature.AllowDBNull = True

            Me.Columns.Add(m_dcOperatorSignature)

            m_dcOperatorName = New DataColumn("OperatorName", GetType(String), Nothing, System.Data.MappingType.Element)

            m_dcOperatorName.AllowDBNull = True

            Me.Columns.Add(m_dcOperatorName)

            ' CreatedDate and ModifiedDate get no DefaultValue and no automatic update in this
            ' table. They hold only what the caller writes into them.
            m_dcCreatedDate = New DataColumn("CreatedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcCreatedDate.AllowDBNull = True

            Me.Columns.Add(m_dcCreatedDate)

            m_dcModifiedDate = New DataColumn("ModifiedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)

            m_dcModifiedDate.AllowDBNull = True

            Me.Columns.Add(m_dcModifiedDate)

        End Sub

        ''' <summary>
        ''' The new row is detached: it already follows this table's schema but is not in Rows, is
        ''' not counted by Count and raises no events until AddCoatingRow(row) adds it.
        ''' </summary>
        Public Function NewCoatingRow() As clsDrCoating
            Return CType(Me.NewRow, clsDrCoating)
        End Function

        ''' <summary>
        ''' DataTable calls this from NewRow and while loading rows, which is why every row of this
        ''' table is a clsDrCoating and the casts in Item and NewCoatingRow are safe.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New clsDrCoating(builder)
        End Function

        ''' <summary>
        ''' Tells DataTable which row type to use when it creates row arrays, such as the result of
        ''' Select. Those arrays can then be cast to clsDrCoating().
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrCoating)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so handlers on the untyped RowChanged event run before
            ' handlers on CoatingRowChanged for the same change.
            MyBase.OnRowChanged(e)
            ' Passes the same row and DataRowAction (Add, Change, Delete, Commit and so on) to the
            ' typed event. Handlers must check e.Action, because one event covers all of these
            ' kinds of change.
            RaiseEvent CoatingRowChanged(Me, New clsDtCoatingRowChangeEventArgs(CType(e.Row, clsDrCoating), e.Action))
        End Sub

    End Class

End Class
