' Wraps a pile-schedule DataTable row in a strongly typed row class whose properties read and
' write cells through column objects held by m_dtPileSchedule. Every column except Zone follows
' one pattern: a property whose getter casts the cell and turns a failed cast from DBNull into a
' StrongTypingException, an Is...Null check, and a Set...Null that stores DBNull. Callers should
' test the Is...Null check before reading, because a getter never returns a default for an empty
' cell. Writes go through the DataRow indexer, so the owning table's constraints, change events
' and row-state tracking apply to each assignment.
Partial Friend NotInheritable Class clsDBPileSchedule

    Partial Friend Class clsDrPileSchedule
        Inherits DataRow

        ''' <summary>
        ''' No numeric conversion or range check happens anywhere in this row class, whatever a
        ''' column name suggests; the getter hands back the cell's text and parsing is left to the
        ''' caller.
        ''' </summary>
        Public Property PredrillDepth() As String
            Get
                ' The Try covers one expected case: a cell holding DBNull.Value, which VB's CType
                ' cannot turn into a String and reports as InvalidCastException.
                Try
                    Return CType(Me(Me.m_dtPileSchedule.PredrillDepthColumn), String)
                Catch e As InvalidCastException
                    ' The original cast failure becomes InnerException, so the caller gets a
                    ' StrongTypingException that names the empty column instead of a bare
                    ' conversion error; for example, reading PredrillDepth right after
                    ' SetPredrillDepthNull ends here.
                    Throw New StrongTypingException("The value for column 'PredrillDepth' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' The write goes through the DataRow indexer, which raises the table's
                ' ColumnChanging and ColumnChanged events and, outside BeginEdit, turns an
                ' Unchanged row into Modified.
                Me(Me.m_dtPileSchedule.PredrillDepthColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Call this before reading PredrillDepth; it finds an empty cell without the cost of a
        ''' caught exception.
        ''' </summary>
        Public Function IsPredrillDepthNull() As Boolean
            ' DataRow.IsNull reads the row's default version and is True only for DBNull; any
            ' stored string gives False.
            Return Me.IsNull(Me.m_dtPileSchedule.PredrillDepthColumn)
        End Function

        ''' <summary>
        ''' Stores System.Convert.DBNull, the same object as DBNull.Value; afterwards
        ''' IsPredrillDepthNull returns True and the getter throws until a string is assigned again.
        ''' </summary>
        Public Sub SetPredrillDepthNull()
            Me(Me.m_dtPileSchedule.PredrillDepthColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The column object comes from m_dtPileSchedule, so this row must belong to that table; a
        ''' column from another table makes the indexer throw ArgumentException before any cast
        ''' runs.
        ''' </summary>
        Public Property DrivingBands() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.DrivingBandsColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'DrivingBands' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Only the current value changes; the previous one stays in the Original version
                ' until AcceptChanges, so RejectChanges can still restore it.
                Me(Me.m_dtPileSchedule.DrivingBandsColumn) = value
            End Set
        End Property

        Public Function IsDrivingBandsNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.DrivingBandsColumn)
        End Function

        ''' <summary>
        ''' When the column's AllowDBNull is False this store can throw NoNullAllowedException
        ''' instead of clearing the cell.
        ''' </summary>
        Public Sub SetDrivingBandsNull()
            Me(Me.m_dtPileSchedule.DrivingBandsColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Only InvalidCastException is caught in the getter; anything else from the indexer, such
        ''' as DeletedRowInaccessibleException on a deleted row, reaches the caller unwrapped.
        ''' </summary>
        Public Property FixedFreeHead() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.FixedFreeHeadColumn), String)
                Catch e As InvalidCastException
                    ' The column name in this message is literal text, so renaming the column in
                    ' the table schema leaves the message unchanged.
                    Throw New StrongTypingException("The value for column 'FixedFreeHead' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.FixedFreeHeadColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Like the getter, this check reads the row's default version, so it too throws on a row
        ''' that has been deleted.
        ''' </summary>
        Public Function IsFixedFreeHeadNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.FixedFreeHeadColumn)
        End Function

        ''' <summary>
        ''' After this call IsFixedFreeHeadNull returns True until FixedFreeHead is assigned a
        ''' string again.
        ''' </summary>
        Public Sub SetFixedFreeHeadNull()
            Me(Me.m_dtPileSchedule.FixedFreeHeadColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Example: after PileDiameter = "600", IsPileDiameterNull returns False and the getter
        ''' returns "600"; after SetPileDiameterNull the check returns True and the getter throws
        ''' StrongTypingException.
        ''' </summary>
        Public Property PileDiameter() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.PileDiameterColumn), String)
                Catch e As InvalidCastException
                    ' Passing e as the second argument keeps the conversion message reachable
                    ' through InnerException for logging.
                    Throw New StrongTypingException("The value for column 'PileDiameter' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.PileDiameterColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Costs no exception, so loops over many rows should call this rather than catch the
        ''' getter's StrongTypingException.
        ''' </summary>
        Public Function IsPileDiameterNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PileDiameterColumn)
        End Function

        Public Sub SetPileDiameterNull()
            Me(Me.m_dtPileSchedule.PileDiameterColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Indexing by the DataColumn object rather than by column name skips a name lookup on
        ''' every read and write.
        ''' </summary>
        Public Property WallThickness() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.WallThicknessColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WallThickness' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' For a string column with a MaxLength, text longer than that limit can be
                ' rejected here with ArgumentException.
                Me(Me.m_dtPileSchedule.WallThicknessColumn) = value
            End Set
        End Property

        Public Function IsWallThicknessNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.WallThicknessColumn)
        End Function

        ''' <summary>
        ''' Between BeginEdit and EndEdit this only changes the proposed version, which CancelEdit
        ''' throws away.
        ''' </summary>
        Public Sub SetWallThicknessNull()
            Me(Me.m_dtPileSchedule.WallThicknessColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Easting text is stored and returned as given; this row class does no coordinate
        ''' conversion or check on it.
        ''' </summary>
        Public Property Easting() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.EastingColumn), String)
                Catch e As InvalidCastException
                    ' Reaching this Throw means the cell was DBNull when read; the failed read
                    ' leaves the row itself unchanged.
                    Throw New StrongTypingException("The value for column 'Easting' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.EastingColumn) = value
            End Set
        End Property

        Public Function IsEastingNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.EastingColumn)
        End Function

        ''' <summary>
        ''' Calling this on a cell that already holds DBNull still goes through the indexer and
        ''' raises the column-change events.
        ''' </summary>
        Public Sub SetEastingNull()
            Me(Me.m_dtPileSchedule.EastingColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Northing has its own null flag independent of Easting, so a row can hold one coordinate
        ''' while the other is DBNull.
        ''' </summary>
        Public Property Northing() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.NorthingColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Northing' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.NorthingColumn) = value
            End Set
        End Property

        Public Function IsNorthingNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.NorthingColumn)
        End Function

        ''' <summary>
        ''' Clearing Northing leaves Easting untouched; clearing a whole position takes both
        ''' SetNorthingNull and SetEastingNull.
        ''' </summary>
        Public Sub SetNorthingNull()
            Me(Me.m_dtPileSchedule.NorthingColumn) = System.Convert.DBNull
        End Sub

        Public Property PilingPlatformLevel() As String
            Get
                Try
                    ' The indexer returns the default version: the proposed value while an edit is
                    ' open, otherwise the current value.
                    Return CType(Me(Me.m_dtPileSchedule.PilingPlatformLevelColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PilingPlatformLevel' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assigning to a detached row, one made by NewRow but not yet added to the table,
                ' stores the value without any Modified state, since only attached rows track
                ' changes.
                Me(Me.m_dtPileSchedule.PilingPlatformLevelColumn) = value
            End Set
        End Property

        Public Function IsPilingPlatformLevelNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PilingPlatformLevelColumn)
        End Function

        Public Sub SetPilingPlatformLevelNull()
            Me(Me.m_dtPileSchedule.PilingPlatformLevelColumn) = System.Convert.DBNull
        End Sub

        Public Property PileCutOffLevel() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.PileCutOffLevelColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileCutOffLevel' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Handlers of the table's ColumnChanging event receive this string as the proposed
                ' value and can replace it or throw to reject it before it is stored.
                Me(Me.m_dtPileSchedule.PileCutOffLevelColumn) = value
            End Set
        End Property

        Public Function IsPileCutOffLevelNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PileCutOffLevelColumn)
        End Function

        Public Sub SetPileCutOffLevelNull()
            Me(Me.m_dtPileSchedule.PileCutOffLevelColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' PileEmbedment reads and writes only its own cell; any relation to the level columns is
        ''' not checked here.
        ''' </summary>
        Public Property PileEmbedment() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.PileEmbedmentColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileEmbedment' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.PileEmbedmentColumn) = value
            End Set
        End Property

        Public Function IsPileEmbedmentNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PileEmbedmentColumn)
        End Function

        Public Sub SetPileEmbedmentNull()
            Me(Me.m_dtPileSchedule.PileEmbedmentColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' LevelAtUnderside uses the same default-version read, so during an open edit it reports
        ''' the not-yet-committed value.
        ''' </summary>
        Public Property LevelAtUnderside() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.LevelAtUndersideColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'LevelAtUnderside' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.LevelAtUndersideColumn) = value
            End Set
        End Property

        Public Function IsLevelAtUndersideNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.LevelAtUndersideColumn)
        End Function

        Public Sub SetLevelAtUndersideNull()
            Me(Me.m_dtPileSchedule.LevelAtUndersideColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' CutOffLevelAbovePlatform is read straight from its own column; this class does no
        ''' arithmetic with PileCutOffLevel or PilingPlatformLevel to produce it.
        ''' </summary>
        Public Property CutOffLevelAbovePlatform() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.CutOffLevelAbovePlatformColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CutOffLevelAbovePlatform' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.CutOffLevelAbovePlatformColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A new row starts with each column's DefaultValue, which is DBNull unless the column sets
        ''' another, so this can be True before any assignment.
        ''' </summary>
        Public Function IsCutOffLevelAbovePlatformNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.CutOffLevelAbovePlatformColumn)
        End Function

        Public Sub SetCutOffLevelAbovePlatformNull()
            Me(Me.m_dtPileSchedule.CutOffLevelAbovePlatformColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Volume, like Length and the level columns, is held as text, so any total across rows
        ''' needs each value parsed first.
        ''' </summary>
        Public Property Volume() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.VolumeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Volume' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.VolumeColumn) = value
            End Set
        End Property

        Public Function IsVolumeNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.VolumeColumn)
        End Function

        Public Sub SetVolumeNull()
            Me(Me.m_dtPileSchedule.VolumeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' MinCoatingEmbedment and MinBaseOfCoatingLevel are separate cells; this class keeps no
        ''' rule tying them or CoatingLength together.
        ''' </summary>
        Public Property MinCoatingEmbedment() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.MinCoatingEmbedmentColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'MinCoatingEmbedment' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.MinCoatingEmbedmentColumn) = value
            End Set
        End Property

        Public Function IsMinCoatingEmbedmentNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.MinCoatingEmbedmentColumn)
        End Function

        Public Sub SetMinCoatingEmbedmentNull()
            Me(Me.m_dtPileSchedule.MinCoatingEmbedmentColumn) = System.Convert.DBNull
        End Sub

        Public Property MinBaseOfCoatingLevel() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.MinBaseOfCoatingLevelColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'MinBaseOfCoatingLevel' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.MinBaseOfCoatingLevelColumn) = value
            End Set
        End Property

        Public Function IsMinBaseOfCoatingLevelNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.MinBaseOfCoatingLevelColumn)
        End Function

        Public Sub SetMinBaseOfCoatingLevelNull()
            Me(Me.m_dtPileSchedule.MinBaseOfCoatingLevelColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' TensionPlugLength and RequiredTopOfSoilPlug are read independently; neither getter
        ''' consults the other cell.
        ''' </summary>
        Public Property TensionPlugLength() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.TensionPlugLengthColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'TensionPlugLength' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.TensionPlugLengthColumn) = value
            End Set
        End Property

        Public Function IsTensionPlugLengthNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.TensionPlugLengthColumn)
        End Function

        Public Sub SetTensionPlugLengthNull()
            Me(Me.m_dtPileSchedule.TensionPlugLengthColumn) = System.Convert.DBNull
        End Sub

        Public Property RequiredTopOfSoilPlug() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.RequiredTopOfSoilPlugColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'RequiredTopOfSoilPlug' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.RequiredTopOfSoilPlugColumn) = value
            End Set
        End Property

        Public Function IsRequiredTopOfSoilPlugNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.RequiredTopOfSoilPlugColumn)
        End Function

        Public Sub SetRequiredTopOfSoilPlugNull()
            Me(Me.m_dtPileSchedule.RequiredTopOfSoilPlugColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Any sign or unit characters a caller assigned stay in the text; nothing here strips or
        ''' validates them.
        ''' </summary>
        Public Property TipElevation() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.TipElevationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'TipElevation' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.TipElevationColumn) = value
            End Set
        End Property

        Public Function IsTipElevationNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.TipElevationColumn)
        End Function

        Public Sub SetTipElevationNull()
            Me(Me.m_dtPileSchedule.TipElevationColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Length is likewise a stored column; nothing here derives it from TipElevation or the
        ''' cut-off level.
        ''' </summary>
        Public Property Length() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.LengthColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Length' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.LengthColumn) = value
            End Set
        End Property

        Public Function IsLengthNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.LengthColumn)
        End Function

        ''' <summary>
        ''' After clearing, Length reads throw until it is reassigned, so code that always reads
        ''' Length should check IsLengthNull first.
        ''' </summary>
        Public Sub SetLengthNull()
            Me(Me.m_dtPileSchedule.LengthColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' CoatingLength is independent of Length in this class; neither getter reads the other's
        ''' column.
        ''' </summary>
        Public Property CoatingLength() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.CoatingLengthColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CoatingLength' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.CoatingLengthColumn) = value
            End Set
        End Property

        Public Function IsCoatingLengthNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.CoatingLengthColumn)
        End Function

        Public Sub SetCoatingLengthNull()
            Me(Me.m_dtPileSchedule.CoatingLengthColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Unlike the text columns, this one casts to Date; being a value type it cannot come back
        ''' as Nothing, so an empty cell fails the cast.
        ''' </summary>
        Public Property CreatedDate() As Date
            Get
                Try
                    ' No default such as Date.MinValue is substituted for a DBNull cell; the cast
                    ' throws and the Catch below rewraps it.
                    Return CType(Me(Me.m_dtPileSchedule.CreatedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtPileSchedule.CreatedDateColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Test this before reading CreatedDate; the check uses the same default version the getter
        ''' reads, so the two agree.
        ''' </summary>
        Public Function IsCreatedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.CreatedDateColumn)
        End Function

        ''' <summary>
        ''' Sets the date cell to DBNull; CreatedDate then throws on read because no Date value can
        ''' stand for an empty cell.
        ''' </summary>
        Public Sub SetCreatedDateNull()
            Me(Me.m_dtPileSchedule.CreatedDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Zone is read without a Try, so a DBNull cell surfaces as a plain InvalidCastException
        ''' from CType, not a StrongTypingException; a caller catching only the latter will miss it.
        ''' </summary>
        Public Property Zone() As String
            Get
                Return CType(Me(Me.m_dtPileSchedule.ZoneColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.ZoneColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' PileCapRef reads like the other optional text columns; a row may carry NoOfPiles without
        ''' a PileCapRef, since each has its own null flag.
        ''' </summary>
        Public Property PileCapRef() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.PileCapRefColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileCapRef' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.PileCapRefColumn) = value
            End Set
        End Property

        Public Function IsPileCapRefNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PileCapRefColumn)
        End Function

        Public Sub SetPileCapRefNull()
            Me(Me.m_dtPileSchedule.PileCapRefColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' NoOfPiles is a count kept as text; compared as strings, "10" sorts before "9", so
        ''' convert to a number before sorting or summing.
        ''' </summary>
        Public Property NoOfPiles() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.NoOfPilesColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'NoOfPiles' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.NoOfPilesColumn) = value
            End Set
        End Property

        Public Function IsNoOfPilesNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.NoOfPilesColumn)
        End Function

        Public Sub SetNoOfPilesNull()
            Me(Me.m_dtPileSchedule.NoOfPilesColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' PileReInfType is held as free text; this class enforces no list of allowed values.
        ''' </summary>
        Public Property PileReInfType() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.PileReInfTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileReInfType' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.PileReInfTypeColumn) = value
            End Set
        End Property

        Public Function IsPileReInfTypeNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PileReInfTypeColumn)
        End Function

        Public Sub SetPileReInfTypeNull()
            Me(Me.m_dtPileSchedule.PileReInfTypeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' AssumedTopOfPileRL, PileToeRL and MaxTopPileRL are three separate cells; no ordering
        ''' between them is checked when any is set.
        ''' </summary>
        Public Property AssumedTopOfPileRL() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.AssumedTopOfPileRLColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'AssumedTopOfPileRL' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.AssumedTopOfPileRLColumn) = value
            End Set
        End Property

        Public Function IsAssumedTopOfPileRLNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.AssumedTopOfPileRLColumn)
        End Function

        Public Sub SetAssumedTopOfPileRLNull()
            Me(Me.m_dtPileSchedule.AssumedTopOfPileRLColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' ProposedPitchedLength and NewPileLength are stored side by side; setting one leaves the
        ''' other as it was.
        ''' </summary>
        Public Property ProposedPitchedLength() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.ProposedPitchedLengthColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ProposedPitchedLength' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.ProposedPitchedLengthColumn) = value
            End Set
        End Property

        Public Function IsProposedPitchedLengthNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.ProposedPitchedLengthColumn)
        End Function

        Public Sub SetProposedPitchedLengthNull()
            Me(Me.m_dtPileSchedule.ProposedPitchedLengthColumn) = System.Convert.DBNull
        End Sub

        Public Property PileToeRL() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.PileToeRLColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileToeRL' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.PileToeRLColumn) = value
            End Set
        End Property

        Public Function IsPileToeRLNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PileToeRLColumn)
        End Function

        Public Sub SetPileToeRLNull()
            Me(Me.m_dtPileSchedule.PileToeRLColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reading MaxTopPileRL never changes RowState; only the setters and the SetNull helpers
        ''' mark the row as changed.
        ''' </summary>
        Public Property MaxTopPileRL() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.MaxTopPileRLColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'MaxTopPileRL' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.MaxTopPileRLColumn) = value
            End Set
        End Property

        Public Function IsMaxTopPileRLNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.MaxTopPileRLColumn)
        End Function

        Public Sub SetMaxTopPileRLNull()
            Me(Me.m_dtPileSchedule.MaxTopPileRLColumn) = System.Convert.DBNull
        End Sub

        Public Property NewPileLength() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.NewPileLengthColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'NewPileLength' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.NewPileLengthColumn) = value
            End Set
        End Property

        Public Function IsNewPileLengthNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.NewPileLengthColumn)
        End Function

        Public Sub SetNewPileLengthNull()
            Me(Me.m_dtPileSchedule.NewPileLengthColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' PileLoad text is passed through untouched, so units and decimal separators are whatever
        ''' the writer used.
        ''' </summary>
        Public Property PileLoad() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.PileLoadColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileLoad' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileSchedule.PileLoadColumn) = value
            End Set
        End Property

        Public Function IsPileLoadNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.PileLoadColumn)
        End Function

        Public Sub SetPileLoadNull()
            Me(Me.m_dtPileSchedule.PileLoadColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The final column follows the same pattern: CType in the getter, DBNull rewrapped as
        ''' StrongTypingException, and the two helpers below to test and clear the cell.
        ''' </summary>
        Public Property TargetDepth() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPileSchedule.TargetDepthColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'TargetDepth' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assigning TargetDepth on a row that has been deleted throws
                ' DeletedRowInaccessibleException rather than reviving the row.
                Me(Me.m_dtPileSchedule.TargetDepthColumn) = value
            End Set
        End Property

        Public Function IsTargetDepthNull() As Boolean
            Return Me.IsNull(Me.m_dtPileSchedule.TargetDepthColumn)
        End Function

        Public Sub SetTargetDepthNull()
            Me(Me.m_dtPileSchedule.TargetDepthColumn) = System.Convert.DBNull
        End Sub

    End Class


End Class
