' Defines a strongly typed table and row pair for welding inspection records on top of ADO.NET's
' TypedTableBase and DataRow. The table defines 42 columns, keeps a cached DataColumn reference
' for each one, and builds its rows through NewRowFromBuilder, so each row it creates is a
' clsDrWelding that holds a reference back to its table. Rows read and write their cells through
' those cached columns, so InitVars must run on any table instance that has columns before its
' rows are used, as Clone shows. Base row events are passed on as typed events that carry the row
' and the action. Nullable columns pair each property with IsXNull and SetXNull helpers.
Partial Friend NotInheritable Class clsDBWelding

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Friend Class clsDtWelding
        Inherits Global.System.Data.TypedTableBase(Of clsDrWelding)

        ''' <summary>
        ''' Builds a new row from one value per column, fills every cell in a single ItemArray
        ''' assignment, and adds the row to this table. It returns the attached row. Parameter order
        ''' must match the column order set up in InitClass, because ItemArray assigns values by
        ''' position and not by name. Adding the row runs the table's constraint checks, so a failed
        ''' check throws and the row is not added.
        ''' </summary>
        Public Overloads Function AddWeldingRow( _
                    ByVal WeldingID As System.Guid, _
                    ByVal PileNumber As String, _
                    ByVal PipeNumber As String, _
                    ByVal LocationID As System.Guid, _
                    ByVal IsVerticalitySquare As Boolean, _
                    ByVal IsSunny As Boolean, _
                    ByVal IsOvercast As Boolean, _
                    ByVal IsCold As Boolean, _
                    ByVal IsWet As Boolean, _
                    ByVal IsRaining As Boolean, _
                    ByVal IsCleanWithBrush As Boolean, _
                    ByVal IsCleanUseGrinder As Boolean, _
                    ByVal IsSandBlast As Boolean, _
                    ByVal IsPreheat As Boolean, _
                    ByVal IsOther As Boolean, _
                    ByVal PileSurfaceOther As String, _
                    ByVal WeldProcedure As String, _
                    ByVal WelderName As String, _
                    ByVal WeldDescription As String, _
                    ByVal WeldVisuallyInspected As Boolean, _
                    ByVal WeldMeetInspection As Boolean, _
                    ByVal InspectionComment As String, _
                    ByVal StartDate As Date, _
                    ByVal WelderSignature As String, _
                    ByVal WelderSignDate As Date, _
                    ByVal InspectorSignature As String, _
                    ByVal InspectorSignDate As Date, _
                    ByVal CreatedDate As Date, _
                    ByVal ModifiedDate As Date, _
                    ByVal WeldBatchNo As String, _
                    ByVal WeldVerticalityH As String, _
                    ByVal WeldVerticalityV As String, _
                    ByVal WeldWithInToleranceH As Boolean, _
                    ByVal WeldWithInToleranceV As Boolean, _
                    ByVal SpliceVerticalityH As String, _
                    ByVal SpliceVerticalityV As String, _
                    ByVal SpliceWithInToleranceH As Boolean, _
                    ByVal SpliceWithInToleranceV As Boolean, _
                    ByVal IsWeldInspected As Boolean, _
                    ByVal PipeExtensionID As System.Guid, _
                    ByVal PileLength As String, _
                    ByVal PileDiameter As String) As clsDrWelding
            ' NewRow goes through NewRowFromBuilder, so this cast to the typed row always
            ' succeeds. The row stays detached until Rows.Add.
            Dim rowdtWelding As clsDrWelding = CType(Me.NewRow, clsDrWelding)
            ' Position in this array is the column ordinal. WeldingID is index 0, PipeExtensionID
            ' is index 39 and PileDiameter is index 41, for 42 entries. Inserting or reordering a
            ' parameter without making the same change in InitClass silently puts values into the
            ' wrong columns, or fails the type conversion for that column.
            Dim columnValuesArray() As Object = New Object() {WeldingID, PileNumber, PipeNumber, LocationID, IsVerticalitySquare, IsSunny, IsOvercast, IsCold, IsWet, IsRaining, IsCleanWithBrush, IsCleanUseGrinder, IsSandBlast, IsPreheat, IsOther, PileSurfaceOther, WeldProcedure, WelderName, WeldDescription, WeldVisuallyInspected, WeldMeetInspection, InspectionComment, StartDate, WelderSignature, WelderSignDate, InspectorSignature, InspectorSignDate, CreatedDate, ModifiedDate, WeldBatchNo, WeldVerticalityH, WeldVerticalityV, WeldWithInToleranceH, WeldWithInToleranceV, SpliceVerticalityH, SpliceVerticalityV, SpliceWithInToleranceH, SpliceWithInToleranceV, IsWeldInspected, PipeExtensionID, PileLength, PileDiameter}
            ' Assigning ItemArray writes all cells in one step instead of one cell at a time. Each
            ' value is converted to its column's DataType here, so a wrong type throws before the
            ' row is attached.
            rowdtWelding.ItemArray = columnValuesArray
            ' Attaching the row raises the RowChanging and RowChanged notifications, which the
            ' overrides below pass on as the typed Welding events.
            Me.Rows.Add(rowdtWelding)
            Return rowdtWelding
        End Function

        ''' <summary>
        ''' Copies the table's schema without its rows and returns a table of this same typed class.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone creates the new instance through CreateInstance and then copies the
            ' column schema into it, which is why this cast to clsDtWelding holds.
            Dim cln As clsDtWelding = CType(MyBase.Clone, clsDtWelding)
            ' The cached column fields of the copy must be pointed at the copy's own columns.
            ' Without this, typed row properties on the clone would use column references that do
            ' not belong to its table.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' DataTable calls this whenever it needs a fresh instance, for example in Clone, so copies
        ''' keep the typed class instead of becoming a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New clsDtWelding
        End Function

        ''' <summary>
        ''' Re-reads every cached column reference by name from the columns this table already
        ''' holds. Run it after the column collection is filled from somewhere other than InitClass,
        ''' as Clone does. A name that is not present leaves that field as Nothing.
        ''' </summary>
        Friend Sub InitVars()
            ' Lookup is by column name, so these strings must match the names given in InitClass
            ' exactly.
            Me.m_dcWeldingID = MyBase.Columns("WeldingID")
            Me.m_dcPileNumber = MyBase.Columns("PileNumber")
            Me.m_dcPipeNumber = MyBase.Columns("PipeNumber")
            Me.m_dcLocationID = MyBase.Columns("LocationID")
            Me.m_dcIsVerticalitySquare = MyBase.Columns("IsVerticalitySquare")
            Me.m_dcIsSunny = MyBase.Columns("IsSunny")
            Me.m_dcIsOvercast = MyBase.Columns("IsOvercast")
            Me.m_dcIsCold = MyBase.Columns("IsCold")
            Me.m_dcIsWet = MyBase.Columns("IsWet")
            Me.m_dcIsRaining = MyBase.Columns("IsRaining")
            Me.m_dcIsCleanWithBrush = MyBase.Columns("IsCleanWithBrush")
            Me.m_dcIsCleanUseGrinder = MyBase.Columns("IsCleanUseGrinder")
            Me.m_dcIsSandBlast = MyBase.Columns("IsSandBlast")
            Me.m_dcIsPreheat = MyBase.Columns("IsPreheat")
            Me.m_dcIsOther = MyBase.Columns("IsOther")
            Me.m_dcPileSurfaceOther = MyBase.Columns("PileSurfaceOther")
            Me.m_dcWeldProcedure = MyBase.Columns("WeldProcedure")
            Me.m_dcWelderName = MyBase.Columns("WelderName")
            Me.m_dcWeldDescription = MyBase.Columns("WeldDescription")
            Me.m_dcWeldVisuallyInspected = MyBase.Columns("WeldVisuallyInspected")
            Me.m_dcWeldMeetInspection = MyBase.Columns("WeldMeetInspection")
            Me.m_dcInspectionComment = MyBase.Columns("InspectionComment")
            Me.m_dcStartDate = MyBase.Columns("StartDate")
            Me.m_dcWelderSignature = MyBase.Columns("WelderSignature")
            Me.m_dcWelderSignDate = MyBase.Columns("WelderSignDate")
            Me.m_dcInspectorSignature = MyBase.Columns("InspectorSignature")
            Me.m_dcInspectorSignDate = MyBase.Columns("InspectorSignDate")
            Me.m_dcCreatedDate = MyBase.Columns("CreatedDate")
            Me.m_dcModifiedDate = MyBase.Columns("ModifiedDate")
            Me.m_dcWeldBatchNo = MyBase.Columns("WeldBatchNo")
            Me.m_dcWeldVerticalityH = MyBase.Columns("WeldVerticalityH")
            Me.m_dcWeldVerticalityV = MyBase.Columns("WeldVerticalityV")
            Me.m_dcWeldWithInToleranceH = MyBase.Columns("WeldWithInToleranceH")
            Me.m_dcWeldWithInToleranceV = MyBase.Columns("WeldWithInToleranceV")
            Me.m_dcSpliceVerticalityH = MyBase.Columns("SpliceVerticalityH")
            Me.m_dcSpliceVerticalityV = MyBase.Columns("SpliceVerticalityV")
            Me.m_dcSpliceWithInToleranceH = MyBase.Columns("SpliceWithInToleranceH")
            Me.m_dcSpliceWithInToleranceV = MyBase.Columns("SpliceWithInToleranceV")
            Me.m_dcIsWeldInspected = MyBase.Columns("IsWeldInspected")
            Me.m_dcPipeExtensionID = MyBase.Columns("PipeExtensionID")
            Me.m_dcPileLength = MyBase.Columns("PileLength")
            Me.m_dcPileDiameter = MyBase.Columns("PileDiameter")
        End Sub

        ''' <summary>
        ''' Creates the 42 columns and adds them in a fixed order. That order sets each column's
        ''' ordinal, which the value array in AddWeldingRow depends on. WeldingID is the only column
        ''' that refuses DBNull. Every other column can be null and is read through the guarded
        ''' getters on the row class.
        ''' </summary>
        Private Sub InitClass()
            ' Each column is created with no expression, because the third argument is Nothing,
            ' and is mapped as an XML element. The same pattern repeats for every column below.
            Me.m_dcWeldingID = New Global.System.Data.DataColumn("WeldingID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            ' Forbidding DBNull makes WeldingID a required value. Because of this, the row's
            ' WeldingID getter has no null guard.
            Me.m_dcWeldingID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcWeldingID)
            ' Text columns like this one allow DBNull, so the row reports a missing value through
            ' IsPileNumberNull instead of using an empty string.
            Me.m_dcPileNumber = New Global.System.Data.DataColumn("PileNumber", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            ' Setting AllowDBNull to True matches the DataColumn default. It is written out here
            ' so each column's null rule can be seen in one place.
            Me.m_dcPileNumber.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPileNumber)
            Me.m_dcPipeNumber = New Global.System.Data.DataColumn("PipeNumber", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPipeNumber.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPipeNumber)
            Me.m_dcLocationID = New Global.System.Data.DataColumn("LocationID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcLocationID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcLocationID)
            Me.m_dcIsVerticalitySquare = New Global.System.Data.DataColumn("IsVerticalitySquare", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsVerticalitySquare.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsVerticalitySquare)
            Me.m_dcIsSunny = New Global.System.Data.DataColumn("IsSunny", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsSunny.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsSunny)
            Me.m_dcIsOvercast = New Global.System.Data.DataColumn("IsOvercast", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsOvercast.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsOvercast)
            Me.m_dcIsCold = New Global.System.Data.DataColumn("IsCold", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsCold.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsCold)
            Me.m_dcIsWet = New Global.System.Data.DataColumn("IsWet", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsWet.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsWet)
            Me.m_dcIsRaining = New Global.System.Data.DataColumn("IsRaining", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsRaining.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsRaining)
            Me.m_dcIsCleanWithBrush = New Global.System.Data.DataColumn("IsCleanWithBrush", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsCleanWithBrush.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsCleanWithBrush)
            Me.m_dcIsCleanUseGrinder = New Global.System.Data.DataColumn("IsCleanUseGrinder", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsCleanUseGrinder.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsCleanUseGrinder)
            Me.m_dcIsSandBlast = New Global.System.Data.DataColumn("IsSandBlast", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsSandBlast.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsSandBlast)
            Me.m_dcIsPreheat = New Global.System.Data.DataColumn("IsPreheat", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsPreheat.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsPreheat)
            Me.m_dcIsOther = New Global.System.Data.DataColumn("IsOther", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsOther.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsOther)
            Me.m_dcPileSurfaceOther = New Global.System.Data.DataColumn("PileSurfaceOther", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPileSurfaceOther.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPileSurfaceOther)
            Me.m_dcWeldProcedure = New Global.System.Data.DataColumn("WeldProcedure", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWeldProcedure.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWeldProcedure)
            Me.m_dcWelderName = New Global.System.Data.DataColumn("WelderName", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWelderName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWelderName)
            Me.m_dcWeldDescription = New Global.System.Data.DataColumn("WeldDescription", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWeldDescription.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWeldDescription)
            Me.m_dcWeldVisuallyInspected = New Global.System.Data.DataColumn("WeldVisuallyInspected", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWeldVisuallyInspected.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWeldVisuallyInspected)
            Me.m_dcWeldMeetInspection = New Global.System.Data.DataColumn("WeldMeetInspection", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWeldMeetInspection.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWeldMeetInspection)
            Me.m_dcInspectionComment = New Global.System.Data.DataColumn("InspectionComment", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcInspectionComment.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcInspectionComment)
            Me.m_dcStartDate = New Global.System.Data.DataColumn("StartDate", GetType(System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcStartDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcStartDate)
            Me.m_dcWelderSignature = New Global.System.Data.DataColumn("WelderSignature", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWelderSignature.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWelderSignature)
            Me.m_dcWelderSignDate = New Global.System.Data.DataColumn("WelderSignDate", GetType(System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWelderSignDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWelderSignDate)
            Me.m_dcInspectorSignature = New Global.System.Data.DataColumn("InspectorSignature", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcInspectorSignature.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcInspectorSignature)
            Me.m_dcInspectorSignDate = New Global.System.Data.DataColumn("InspectorSignDate", GetType(System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcInspectorSignDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcInspectorSignDate)
            Me.m_dcCreatedDate = New Global.System.Data.DataColumn("CreatedDate", GetType(System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcCreatedDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcCreatedDate)
            Me.m_dcModifiedDate = New Global.System.Data.DataColumn("ModifiedDate", GetType(System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcModifiedDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcModifiedDate)
            Me.m_dcWeldBatchNo = New Global.System.Data.DataColumn("WeldBatchNo", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWeldBatchNo.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWeldBatchNo)
            Me.m_dcWeldVerticalityH = New Global.System.Data.DataColumn("WeldVerticalityH", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWeldVerticalityH.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWeldVerticalityH)
            Me.m_dcWeldVerticalityV = New Global.System.Data.DataColumn("WeldVerticalityV", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWeldVerticalityV.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWeldVerticalityV)
            Me.m_dcWeldWithInToleranceH = New Global.System.Data.DataColumn("WeldWithInToleranceH", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWeldWithInToleranceH.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWeldWithInToleranceH)
            Me.m_dcWeldWithInToleranceV = New Global.System.Data.DataColumn("WeldWithInToleranceV", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWeldWithInToleranceV.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWeldWithInToleranceV)
            Me.m_dcSpliceVerticalityH = New Global.System.Data.DataColumn("SpliceVerticalityH", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSpliceVerticalityH.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcSpliceVerticalityH)
            Me.m_dcSpliceVerticalityV = New Global.System.Data.DataColumn("SpliceVerticalityV", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSpliceVerticalityV.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcSpliceVerticalityV)
            Me.m_dcSpliceWithInToleranceH = New Global.System.Data.DataColumn("SpliceWithInToleranceH", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSpliceWithInToleranceH.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcSpliceWithInToleranceH)
            Me.m_dcSpliceWithInToleranceV = New Global.System.Data.DataColumn("SpliceWithInToleranceV", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSpliceWithInToleranceV.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcSpliceWithInToleranceV)
            Me.m_dcIsWeldInspected = New Global.System.Data.DataColumn("IsWeldInspected", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcIsWeldInspected.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsWeldInspected)
            Me.m_dcPipeExtensionID = New Global.System.Data.DataColumn("PipeExtensionID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPipeExtensionID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPipeExtensionID)
            Me.m_dcPileLength = New Global.System.Data.DataColumn("PileLength", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPileLength.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPileLength)
            Me.m_dcPileDiameter = New Global.System.Data.DataColumn("PileDiameter", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPileDiameter.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPileDiameter)
        End Sub

        ''' <summary>
        ''' Returns a detached typed row whose cells hold the column defaults. The caller sets
        ''' values and then adds the row to Rows. Until then the row does not appear in the table
        ''' and raises no table events.
        ''' </summary>
        Public Function NewWeldingRow() As clsDrWelding
            Return CType(Me.NewRow, clsDrWelding)
        End Function

        ''' <summary>
        ''' DataTable calls this from NewRow and while loading data. Returning clsDrWelding here is
        ''' what makes every row in this table castable to the typed row class.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder( _
                    ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New clsDrWelding(builder)
        End Function

        ''' <summary>
        ''' Reports the row class to the DataTable base, which uses it when it needs typed arrays of
        ''' rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrWelding)
        End Function

        ''' <summary>
        ''' Raises the typed WeldingRowChanged event after the base class has raised the ordinary
        ''' RowChanged event, so handlers on either event see the same change.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base call comes first, so plain DataTable RowChanged subscribers are notified
            ' before typed subscribers.
            MyBase.OnRowChanged(e)
            ' The hidden event field is Nothing when no handler is attached. Testing it skips
            ' building the event arguments when no one is listening.
            If (Not (Me.WeldingRowChangedEvent) Is Nothing) Then
                RaiseEvent WeldingRowChanged(Me, New clsDtWeldingRowChangeEventArgs(CType(e.Row, clsDrWelding), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Passes on the before-change notification in the same way. A handler that throws here
        ''' stops the pending change, because the base raises RowChanging before the change is
        ''' committed.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.WeldingRowChangingEvent) Is Nothing) Then
                RaiseEvent WeldingRowChanging(Me, New clsDtWeldingRowChangeEventArgs(CType(e.Row, clsDrWelding), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires after a row is deleted. The row passed along is then in the Deleted state, so
        ''' reading its current values throws, while its original values can still be read if it had
        ''' been accepted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.WeldingRowDeletedEvent) Is Nothing) Then
                RaiseEvent WeldingRowDeleted(Me, New clsDtWeldingRowChangeEventArgs(CType(e.Row, clsDrWelding), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before the deletion. A handler that throws here stops the row from being deleted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.WeldingRowDeletingEvent) Is Nothing) Then
                RaiseEvent WeldingRowDeleting(Me, New clsDtWeldingRowChangeEventArgs(CType(e.Row, clsDrWelding), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' DataRowCollection.Remove takes the row out of the table immediately instead of marking
        ''' it Deleted. A later adapter update therefore has no deleted row to send for it. Use the
        ''' row's Delete method when the deletion must be saved.
        ''' </summary>
        Public Sub RemoveWeldingRow(ByVal row As clsDrWelding)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Signature shared by the four typed row events. The second argument carries the row
        ''' already cast to clsDrWelding along with the DataRowAction.
        ''' </summary>
        Public Delegate Sub WeldingRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtWeldingRowChangeEventArgs)
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Friend Class clsDrWelding
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Cached typed table, so the properties can reach the column objects directly instead of
        ''' looking columns up by name on each access.
        ''' </summary>
        Private m_dtWelding As clsDtWelding

        ''' <summary>
        ''' Called only through the table's NewRowFromBuilder. The builder ties the row to its
        ''' table, so Table is already set when the cast below runs.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because rows of this class are only built by clsDtWelding.
            Me.m_dtWelding = CType(Me.Table, clsDtWelding)
        End Sub

        ''' <summary>
        ''' Required identifier, matching the only column created with AllowDBNull False.
        ''' </summary>
        Public Property WeldingID() As System.Guid
            Get
                ' There is no null guard here. A new row whose WeldingID has not been set yet
                ' still holds DBNull, so reading it throws a plain InvalidCastException instead of
                ' StrongTypingException.
                Return CType(Me(Me.m_dtWelding.WeldingIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.m_dtWelding.WeldingIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable text. Check IsPileNumberNull before reading, because the getter throws on
        ''' DBNull instead of returning Nothing or an empty string.
        ''' </summary>
        Public Property PileNumber() As String
            Get
                ' A DBNull cell cannot be cast to String. The Try turns that cast failure into the
                ' StrongTypingException used by typed datasets.
                Try
                    Return CType(Me(Me.m_dtWelding.PileNumberColumn), String)
                Catch e As Global.System.InvalidCastException
                    ' The original InvalidCastException is kept as the inner exception, so the
                    ' cause still shows in diagnostics.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileNumber' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.PileNumberColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Lets callers test for DBNull without the exception path in the getter. The getter
        ''' succeeds only when this returns False.
        ''' </summary>
        Public Function IsPileNumberNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.PileNumberColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull itself rather than an empty string. After this call IsPileNumberNull
        ''' returns True and the getter throws.
        ''' </summary>
        Public Sub SetPileNumberNull()
            Me(Me.m_dtWelding.PileNumberColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same guarded pattern as PileNumber. Read IsPipeNumberNull first when the pipe number may
        ''' be missing.
        ''' </summary>
        Public Property PipeNumber() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.PipeNumberColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PipeNumber' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.PipeNumberColumn) = value
            End Set
        End Property

        Public Function IsPipeNumberNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.PipeNumberColumn)
        End Function

        Public Sub SetPipeNumberNull()
            Me(Me.m_dtWelding.PipeNumberColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Nullable Guid column. Since Guid is a value type, the property cannot return Nothing to
        ''' mean "missing", so DBNull is reported only through IsLocationIDNull.
        ''' </summary>
        Public Property LocationID() As System.Guid
            Get
                Try
                    ' Casting DBNull to Guid throws InvalidCastException, which the catch below
                    ' wraps in StrongTypingException.
                    Return CType(Me(Me.m_dtWelding.LocationIDColumn), System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocationID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.m_dtWelding.LocationIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' For example, a row loaded with no location gives True here, and reading LocationID on
        ''' that row throws.
        ''' </summary>
        Public Function IsLocationIDNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.LocationIDColumn)
        End Function

        Public Sub SetLocationIDNull()
            Me(Me.m_dtWelding.LocationIDColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Boolean columns that allow DBNull have three states: True, False and null. The property
        ''' shows only the first two, so null must be found through IsIsVerticalitySquareNull.
        ''' </summary>
        Public Property IsVerticalitySquare() As Boolean
            Get
                Try
                    ' DBNull does not convert to Boolean, so an unset flag throws here instead of
                    ' reading as False.
                    Return CType(Me(Me.m_dtWelding.IsVerticalitySquareColumn), System.Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsVerticalitySquare' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsVerticalitySquareColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The doubled "IsIs" comes from putting the Is...Null pattern around a column name that
        ''' already starts with Is.
        ''' </summary>
        Public Function IsIsVerticalitySquareNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsVerticalitySquareColumn)
        End Function

        Public Sub SetIsVerticalitySquareNull()
            Me(Me.m_dtWelding.IsVerticalitySquareColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' One of several condition flags stored as separate nullable Boolean columns. Nothing here
        ''' stops more than one of them from being True at the same time.
        ''' </summary>
        Public Property IsSunny() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.IsSunnyColumn), System.Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsSunny' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsSunnyColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns True for an unset flag. Treat null as "not recorded" rather than False when
        ''' deciding how to show or save the row.
        ''' </summary>
        Public Function IsIsSunnyNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsSunnyColumn)
        End Function

        Public Sub SetIsSunnyNull()
            Me(Me.m_dtWelding.IsSunnyColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same nullable Boolean pattern as IsSunny. A freshly created row reads as null here until
        ''' a value is assigned.
        ''' </summary>
        Public Property IsOvercast() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.IsOvercastColumn), System.Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsOvercast' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsOvercastColumn) = value
            End Set
        End Property

        Public Function IsIsOvercastNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsOvercastColumn)
        End Function

        Public Sub SetIsOvercastNull()
            Me(Me.m_dtWelding.IsOvercastColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Assigning False stores an explicit False, which is different from the DBNull left by
        ''' SetIsColdNull.
        ''' </summary>
        Public Property IsCold() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.IsColdColumn), System.Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsCold' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsColdColumn) = value
            End Set
        End Property

        Public Function IsIsColdNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsColdColumn)
        End Function

        Public Sub SetIsColdNull()
            Me(Me.m_dtWelding.IsColdColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reading this before it has been set throws StrongTypingException, so guard with
        ''' IsIsWetNull when loading partly filled rows.
        ''' </summary>
        Public Property IsWet() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.IsWetColumn), System.Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsWet' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsWetColumn) = value
            End Set
        End Property

        Public Function IsIsWetNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsWetColumn)
        End Function

        Public Sub SetIsWetNull()
            Me(Me.m_dtWelding.IsWetColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same nullable flag pattern. The setter stores the Boolean as is, and SetIsRainingNull
        ''' returns the cell to DBNull.
        ''' </summary>
        Public Property IsRaining() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.IsRainingColumn), System.Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsRaining' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsRainingColumn) = value
            End Set
        End Property

        Public Function IsIsRainingNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsRainingColumn)
        End Function

        Public Sub SetIsRainingNull()
            Me(Me.m_dtWelding.IsRainingColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Surface-cleaning flags such as this one are separate nullable columns, not a single
        ''' choice, so each is checked on its own.
        ''' </summary>
        Public Property IsCleanWithBrush() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.IsCleanWithBrushColumn), System.Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsCleanWithBrush' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsCleanWithBrushColumn) = value
            End Set
        End Property

        Public Function IsIsCleanWithBrushNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsCleanWithBrushColumn)
        End Function

        Public Sub SetIsCleanWithBrushNull()
            Me(Me.m_dtWelding.IsCleanWithBrushColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The getter reads through the cached column on the owning table. The row must therefore
        ''' belong to a clsDtWelding, which NewRowFromBuilder guarantees.
        ''' </summary>
        Public Property IsCleanUseGrinder() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.IsCleanUseGrinderColumn), System.Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsCleanUseGrinder' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsCleanUseGrinderColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Check this before reading IsCleanUseGrinder on rows that may have been loaded or created
        ''' without the flag set.
        ''' </summary>
        Public Function IsIsCleanUseGrinderNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsCleanUseGrinderColumn)
        End Function

        ''' <summary>
        ''' Writing DBNull counts as a change, so on an attached row it raises the table's
        ''' RowChanging and RowChanged events and the typed Welding events.
        ''' </summary>
        Public Sub SetIsCleanUseGrinderNull()
            Me(Me.m_dtWelding.IsCleanUseGrinderColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

End Class
