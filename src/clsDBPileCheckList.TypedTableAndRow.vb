' Holds a strongly typed DataTable and DataRow pair for pile check list records, plus the
' event-argument class the table raises. The table builds fifteen columns, makes the base
' DataTable create typed rows through its builder override, and re-raises the base row events as
' typed events. Each row property reads or writes its cell through the column objects of the table
' that owns the row. Getters for nullable columns turn the cast failure on DBNull into a
' StrongTypingException, so callers test with the matching IsXNull function before reading and
' clear a cell with SetXNull.
Partial Friend NotInheritable Class clsDBPileCheckList


#Region "Pile Check List"
  Partial Friend Class clsDtPileCheckList
    Inherits TypedTableBase(Of clsDrPileCheckList)

    ''' <summary>
    ''' Creates the columns and adds them to the table. The order of the Add calls sets each
    ''' column's ordinal, so any code that reads cells by index depends on this order. No column
    ''' gets a DefaultValue, so every cell in a newly created row starts as DBNull.
    ''' </summary>
    Private Sub InitClass()
      ' MappingType.Element makes the column read and write as a child element when the table is
      ' loaded from or saved to XML.
      Me.m_dcPileCheckListID = New DataColumn("PileCheckListID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
      ' This is the only column that rejects DBNull, so a row whose PileCheckListID was never set
      ' cannot be added to the table.
      Me.m_dcPileCheckListID.AllowDBNull = False
      Me.Columns.Add(Me.m_dcPileCheckListID)
      Me.m_dcPipeRecordID = New DataColumn("PipeRecordID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
      ' Every column after the first allows DBNull. That is why each of these row getters has a
      ' matching IsXNull check.
      Me.m_dcPipeRecordID.AllowDBNull = True
      Me.Columns.Add(Me.m_dcPipeRecordID)
      Me.m_dcLocationID = New DataColumn("LocationID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
      Me.m_dcLocationID.AllowDBNull = True
      Me.Columns.Add(Me.m_dcLocationID)
      Me.m_dcPileNumber = New DataColumn("PileNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.m_dcPileNumber.AllowDBNull = True
      Me.Columns.Add(Me.m_dcPileNumber)
      ' The checklist flags are nullable Booleans, so each one has three states: True, False, or
      ' not yet answered (DBNull).
      Me.m_dcIpilerReady = New DataColumn("IpilerReady", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.m_dcIpilerReady.AllowDBNull = True
      Me.Columns.Add(Me.m_dcIpilerReady)
      Me.m_dcPredrillComplete = New DataColumn("PredrillComplete", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.m_dcPredrillComplete.AllowDBNull = True
      Me.Columns.Add(Me.m_dcPredrillComplete)
      Me.m_dcOffsetsChecked = New DataColumn("OffsetsChecked", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.m_dcOffsetsChecked.AllowDBNull = True
      Me.Columns.Add(Me.m_dcOffsetsChecked)
      Me.m_dcVerticalityChecked = New DataColumn("VerticalityChecked", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.m_dcVerticalityChecked.AllowDBNull = True
      Me.Columns.Add(Me.m_dcVerticalityChecked)
      Me.m_dcCutOffLevelKnown = New DataColumn("CutOffLevelKnown", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.m_dcCutOffLevelKnown.AllowDBNull = True
      Me.Columns.Add(Me.m_dcCutOffLevelKnown)
      Me.m_dcExclusionZone = New DataColumn("ExclusionZone", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.m_dcExclusionZone.AllowDBNull = True
      Me.Columns.Add(Me.m_dcExclusionZone)
      Me.m_dcClampInPlace = New DataColumn("ClampInPlace", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.m_dcClampInPlace.AllowDBNull = True
      Me.Columns.Add(Me.m_dcClampInPlace)
      Me.m_dcHelmetOK = New DataColumn("HelmetOK", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.m_dcHelmetOK.AllowDBNull = True
      Me.Columns.Add(Me.m_dcHelmetOK)
      Me.m_dcDepthMarkOK = New DataColumn("DepthMarkOK", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.m_dcDepthMarkOK.AllowDBNull = True
      Me.Columns.Add(Me.m_dcDepthMarkOK)
      ' Both date columns are plain nullable DateTime columns. Nothing in this table fills them in
      ' automatically.
      Me.m_dcCreatedDate = New DataColumn("CreatedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
      Me.m_dcCreatedDate.AllowDBNull = True
      Me.Columns.Add(Me.m_dcCreatedDate)
      Me.m_dcModifiedDate = New DataColumn("ModifiedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
      Me.m_dcModifiedDate.AllowDBNull = True
      Me.Columns.Add(Me.m_dcModifiedDate)
    End Sub

    ''' <summary>
    ''' NewRow goes through NewRowFromBuilder, so this cast always succeeds. The returned row is
    ''' detached and joins the table only when it is added to Rows.
    ''' </summary>
    Public Function NewPileCheckListRow() As clsDrPileCheckList
      Return CType(Me.NewRow, clsDrPileCheckList)
    End Function

    ''' <summary>
    ''' With this override, every row the base DataTable creates (through NewRow, loading or
    ''' merging) is a clsDrPileCheckList. The casts in the event overrides rely on that.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
      Return New clsDrPileCheckList(builder)
    End Function

    ''' <summary>
    ''' Reports the typed row class to the base DataTable, so it matches the rows that
    ''' NewRowFromBuilder creates.
    ''' </summary>
    Protected Overrides Function GetRowType() As System.Type
      Return GetType(clsDrPileCheckList)
    End Function

    ''' <summary>
    ''' The base call runs first, so the untyped RowChanged handlers fire before the typed event.
    ''' The check on the event's backing delegate skips building event args when no handler is
    ''' attached.
    ''' </summary>
    Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowChanged(e)
      If (Not (Me.PileCheckListRowChangedEvent) Is Nothing) Then
        RaiseEvent PileCheckListRowChanged(Me, New clsDtPileCheckListRowChangeEventArgs(CType(e.Row, clsDrPileCheckList), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' Fires before the change is committed. An exception thrown by a handler propagates out of the
    ''' assignment or Add that caused the change.
    ''' </summary>
    Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowChanging(e)
      If (Not (Me.PileCheckListRowChangingEvent) Is Nothing) Then
        RaiseEvent PileCheckListRowChanging(Me, New clsDtPileCheckListRowChangeEventArgs(CType(e.Row, clsDrPileCheckList), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' When this fires, the row's state is Deleted. Handlers that read e.Row's current values get
    ''' DeletedRowInaccessibleException unless they ask for DataRowVersion.Original.
    ''' </summary>
    Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowDeleted(e)
      If (Not (Me.PileCheckListRowDeletedEvent) Is Nothing) Then
        RaiseEvent PileCheckListRowDeleted(Me, New clsDtPileCheckListRowChangeEventArgs(CType(e.Row, clsDrPileCheckList), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' Fires before the row is marked deleted, so handlers can still read its current values here.
    ''' </summary>
    Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowDeleting(e)
      If (Not (Me.PileCheckListRowDeletingEvent) Is Nothing) Then
        RaiseEvent PileCheckListRowDeleting(Me, New clsDtPileCheckListRowChangeEventArgs(CType(e.Row, clsDrPileCheckList), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' Rows.Remove takes the row out of the table instead of marking it Deleted. Unlike Delete, it
    ''' leaves no pending deletion for a later database update. The row must belong to this table.
    ''' </summary>
    Public Sub RemovePileCheckListRow(ByVal row As clsDrPileCheckList)
      Me.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' Every typed row event on this table uses this signature, with the typed row and the action
    ''' in the args.
    ''' </summary>
    Public Delegate Sub PileCheckListRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtPileCheckListRowChangeEventArgs)

  End Class

  ''' <summary>
  ''' Typed row. Each property maps to one column, and nullable columns come with an
  ''' IsXNull/SetXNull pair.
  ''' </summary>
  Friend Class clsDrPileCheckList
    Inherits DataRow

    ''' <summary>
    ''' Set once in the constructor and used by every accessor to reach its column object, so
    ''' lookups do not go by column name.
    ''' </summary>
    Private m_dtPileCheckList As clsDtPileCheckList

    ''' <summary>
    ''' Friend, because rows are created only through the table's NewRowFromBuilder with a builder
    ''' from that table.
    ''' </summary>
    Friend Sub New(ByVal rb As DataRowBuilder)
      MyBase.New(rb)
      ' The cast holds because only clsDtPileCheckList hands out builders for this row class.
      Me.m_dtPileCheckList = CType(Me.Table, clsDtPileCheckList)
    End Sub

    ''' <summary>
    ''' The getter has no try/catch because the column rejects DBNull once the row is in the table.
    ''' On a detached row whose ID was never set, the raw InvalidCastException surfaces instead.
    ''' </summary>
    Public Property PileCheckListID() As System.Guid
      Get
        Return CType(Me(Me.m_dtPileCheckList.PileCheckListIDColumn), System.Guid)
      End Get
      Set(ByVal value As System.Guid)
        Me(Me.m_dtPileCheckList.PileCheckListIDColumn) = value
      End Set
    End Property

    Public Property PipeRecordID() As System.Guid
      Get
        ' Casting DBNull to Guid throws InvalidCastException, which is rethrown here as
        ' StrongTypingException with the original as inner exception. For example, a row fresh
        ' from NewPileCheckListRow holds DBNull here until it is assigned, so check
        ' IsPipeRecordIDNull first.
        Try
          Return CType(Me(Me.m_dtPileCheckList.PipeRecordIDColumn), System.Guid)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'PipeRecordID' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As System.Guid)
        Me(Me.m_dtPileCheckList.PipeRecordIDColumn) = value
      End Set
    End Property

    Public Function IsPipeRecordIDNull() As Boolean
      ' Asks the DataRow whether the cell holds DBNull, without casting, so this never throws for
      ' a null cell.
      Return Me.IsNull(Me.m_dtPileCheckList.PipeRecordIDColumn)
    End Function

    Public Sub SetPipeRecordIDNull()
      ' Convert.DBNull is DBNull.Value. Storing it marks the cell as null rather than as
      ' Guid.Empty.
      Me(Me.m_dtPileCheckList.PipeRecordIDColumn) = System.Convert.DBNull
    End Sub

    Public Property LocationID() As System.Guid
      Get
        Try
          Return CType(Me(Me.m_dtPileCheckList.LocationIDColumn), System.Guid)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'LocationID' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As System.Guid)
        Me(Me.m_dtPileCheckList.LocationIDColumn) = value
      End Set
    End Property

    Public Function IsLocationIDNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.LocationIDColumn)
    End Function

    Public Sub SetLocationIDNull()
      Me(Me.m_dtPileCheckList.LocationIDColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' A DBNull PileNumber throws like the other columns instead of returning Nothing, so an unset
    ''' pile number must be detected with IsPileNumberNull.
    ''' </summary>
    Public Property PileNumber() As String
      Get
        Try
          Return CType(Me(Me.m_dtPileCheckList.PileNumberColumn), String)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'PileNumber' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As String)
        Me(Me.m_dtPileCheckList.PileNumberColumn) = value
      End Set
    End Property

    Public Function IsPileNumberNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.PileNumberColumn)
    End Function

    Public Sub SetPileNumberNull()
      Me(Me.m_dtPileCheckList.PileNumberColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' The getter cannot tell "not answered" from False. Only IsIpilerReadyNull separates the two,
    ''' and it is the one call that avoids the exception.
    ''' </summary>
    Public Property IpilerReady() As Boolean
      Get
        Try
          Return CType(Me(Me.m_dtPileCheckList.IpilerReadyColumn), Boolean)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'IpilerReady' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        Me(Me.m_dtPileCheckList.IpilerReadyColumn) = value
      End Set
    End Property

    Public Function IsIpilerReadyNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.IpilerReadyColumn)
    End Function

    Public Sub SetIpilerReadyNull()
      Me(Me.m_dtPileCheckList.IpilerReadyColumn) = System.Convert.DBNull
    End Sub

    Public Property PredrillComplete() As Boolean
      Get
        Try
          Return CType(Me(Me.m_dtPileCheckList.PredrillCompleteColumn), Boolean)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'PredrillComplete' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        ' On a row that belongs to the table, each setter makes the table raise OnRowChanging and
        ' then OnRowChanged with action Change, which fires the typed events above.
        Me(Me.m_dtPileCheckList.PredrillCompleteColumn) = value
      End Set
    End Property

    Public Function IsPredrillCompleteNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.PredrillCompleteColumn)
    End Function

    Public Sub SetPredrillCompleteNull()
      ' Clearing a flag is itself a change and raises the same row events as setting a value.
      Me(Me.m_dtPileCheckList.PredrillCompleteColumn) = System.Convert.DBNull
    End Sub

    Public Property OffsetsChecked() As Boolean
      Get
        Try
          ' Same pattern as the other flags: DBNull fails the cast and surfaces as
          ' StrongTypingException.
          Return CType(Me(Me.m_dtPileCheckList.OffsetsCheckedColumn), Boolean)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'OffsetsChecked' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        Me(Me.m_dtPileCheckList.OffsetsCheckedColumn) = value
      End Set
    End Property

    Public Function IsOffsetsCheckedNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.OffsetsCheckedColumn)
    End Function

    Public Sub SetOffsetsCheckedNull()
      Me(Me.m_dtPileCheckList.OffsetsCheckedColumn) = System.Convert.DBNull
    End Sub

    Public Property VerticalityChecked() As Boolean
      Get
        Try
          Return CType(Me(Me.m_dtPileCheckList.VerticalityCheckedColumn), Boolean)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'VerticalityChecked' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        Me(Me.m_dtPileCheckList.VerticalityCheckedColumn) = value
      End Set
    End Property

    Public Function IsVerticalityCheckedNull() As Boolean
      ' Test this before reading VerticalityChecked on rows loaded from sources where the flag may
      ' be missing.
      Return Me.IsNull(Me.m_dtPileCheckList.VerticalityCheckedColumn)
    End Function

    Public Sub SetVerticalityCheckedNull()
      Me(Me.m_dtPileCheckList.VerticalityCheckedColumn) = System.Convert.DBNull
    End Sub

    Public Property CutOffLevelKnown() As Boolean
      Get
        Try
          Return CType(Me(Me.m_dtPileCheckList.CutOffLevelKnownColumn), Boolean)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'CutOffLevelKnown' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        Me(Me.m_dtPileCheckList.CutOffLevelKnownColumn) = value
      End Set
    End Property

    Public Function IsCutOffLevelKnownNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.CutOffLevelKnownColumn)
    End Function

    Public Sub SetCutOffLevelKnownNull()
      Me(Me.m_dtPileCheckList.CutOffLevelKnownColumn) = System.Convert.DBNull
    End Sub

    Public Property ExclusionZone() As Boolean
      Get
        Try
          ' ExclusionZone is stored as a Boolean flag like the other checks, with the same three
          ' states.
          Return CType(Me(Me.m_dtPileCheckList.ExclusionZoneColumn), Boolean)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'ExclusionZone' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        Me(Me.m_dtPileCheckList.ExclusionZoneColumn) = value
      End Set
    End Property

    Public Function IsExclusionZoneNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.ExclusionZoneColumn)
    End Function

    Public Sub SetExclusionZoneNull()
      Me(Me.m_dtPileCheckList.ExclusionZoneColumn) = System.Convert.DBNull
    End Sub

    Public Property ClampInPlace() As Boolean
      Get
        Try
          Return CType(Me(Me.m_dtPileCheckList.ClampInPlaceColumn), Boolean)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'ClampInPlace' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        Me(Me.m_dtPileCheckList.ClampInPlaceColumn) = value
      End Set
    End Property

    Public Function IsClampInPlaceNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.ClampInPlaceColumn)
    End Function

    Public Sub SetClampInPlaceNull()
      Me(Me.m_dtPileCheckList.ClampInPlaceColumn) = System.Convert.DBNull
    End Sub

    Public Property HelmetOK() As Boolean
      Get
        Try
          ' Like every flag, HelmetOK accepts only True or False. Use SetHelmetOKNull to return it
          ' to unanswered.
          Return CType(Me(Me.m_dtPileCheckList.HelmetOKColumn), Boolean)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'HelmetOK' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        Me(Me.m_dtPileCheckList.HelmetOKColumn) = value
      End Set
    End Property

    Public Function IsHelmetOKNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.HelmetOKColumn)
    End Function

    Public Sub SetHelmetOKNull()
      Me(Me.m_dtPileCheckList.HelmetOKColumn) = System.Convert.DBNull
    End Sub

    Public Property DepthMarkOK() As Boolean
      Get
        Try
          Return CType(Me(Me.m_dtPileCheckList.DepthMarkOKColumn), Boolean)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'DepthMarkOK' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        Me(Me.m_dtPileCheckList.DepthMarkOKColumn) = value
      End Set
    End Property

    Public Function IsDepthMarkOKNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.DepthMarkOKColumn)
    End Function

    Public Sub SetDepthMarkOKNull()
      Me(Me.m_dtPileCheckList.DepthMarkOKColumn) = System.Convert.DBNull
    End Sub

    Public Property CreatedDate() As Date
      Get
        Try
          ' Date is .NET DateTime, stored without conversion. An unset CreatedDate throws rather
          ' than returning Date.MinValue.
          Return CType(Me(Me.m_dtPileCheckList.CreatedDateColumn), Date)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Date)
        Me(Me.m_dtPileCheckList.CreatedDateColumn) = value
      End Set
    End Property

    Public Function IsCreatedDateNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.CreatedDateColumn)
    End Function

    Public Sub SetCreatedDateNull()
      Me(Me.m_dtPileCheckList.CreatedDateColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Nothing here stamps ModifiedDate when other columns change. Callers set it explicitly, and
    ''' that assignment raises the row change events like any other.
    ''' </summary>
    Public Property ModifiedDate() As Date
      Get
        Try
          Return CType(Me(Me.m_dtPileCheckList.ModifiedDateColumn), Date)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Date)
        Me(Me.m_dtPileCheckList.ModifiedDateColumn) = value
      End Set
    End Property

    Public Function IsModifiedDateNull() As Boolean
      Return Me.IsNull(Me.m_dtPileCheckList.ModifiedDateColumn)
    End Function

    ''' <summary>
    ''' Resets ModifiedDate to DBNull, after which IsModifiedDateNull returns True and the getter
    ''' throws.
    ''' </summary>
    Public Sub SetModifiedDateNull()
      Me(Me.m_dtPileCheckList.ModifiedDateColumn) = System.Convert.DBNull
    End Sub

  End Class

  ''' <summary>
  ''' Carries the typed row and the action from the base DataRowChangeEventArgs. Its values are
  ''' fixed at construction.
  ''' </summary>
  Friend Class clsDtPileCheckListRowChangeEventArgs
    Inherits System.EventArgs

    Private eventRow As clsDrPileCheckList
    Private eventAction As System.Data.DataRowAction

    ''' <summary>
    ''' Built by the table's event overrides from e.Row, cast to the typed row, and e.Action.
    ''' </summary>
    Public Sub New(ByVal row As clsDrPileCheckList, ByVal action As System.Data.DataRowAction)
      MyBase.New()
      Me.eventRow = row
      Me.eventAction = action
    End Sub

    ''' <summary>
    ''' This is the same row instance that lives in the table, so handlers see and change live data.
    ''' In Deleted events its current values cannot be read.
    ''' </summary>
    Public ReadOnly Property Row() As clsDrPileCheckList
      Get
        Return Me.eventRow
      End Get
    End Property

    ''' <summary>
    ''' The DataRowAction reported by the base event, for example Add, Change, Delete or Commit.
    ''' </summary>
    Public ReadOnly Property Action() As System.Data.DataRowAction
      Get
        Return Me.eventAction
      End Get
    End Property

  End Class
#End Region

End Class
