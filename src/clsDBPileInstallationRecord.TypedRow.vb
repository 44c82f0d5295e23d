' Wraps one pile installation record in a typed DataRow, plus an event-args class that carries a
' row together with the DataRowAction applied to it. The row's constructor looks up its owning
' table once as clsDtPileInstallationRecord, and every property, null test and null setter then
' reads or writes the row through that table's column objects. Most nullable columns come with an
' IsXNull/SetXNull pair, and their getters turn a failed cast into StrongTypingException. The row
' must be created by its table through a DataRowBuilder, since the constructor requires Me.Table
' to be that typed table.
Partial Friend NotInheritable Class clsDBPileInstallationRecord

    ''' <summary>
    ''' Event payload that pairs the affected typed row with the change that happened to it, so
    ''' handlers get a clsDrPileInstallationRecord without casting.
    ''' </summary>
    Friend Class clsDtPileInstallationRecordRowChangeEventArgs
        Inherits EventArgs
        Private eventRow As clsDrPileInstallationRecord
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Both values are stored as given and exposed read-only, so the payload cannot change
        ''' after it is raised; a Nothing row is not rejected here.
        ''' </summary>
        Public Sub New(ByVal row As clsDrPileInstallationRecord, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrPileInstallationRecord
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

    Partial Friend Class clsDrPileInstallationRecord
        Inherits DataRow

        ''' <summary>
        ''' Typed table that owns this row, cached so each accessor can reach its column objects
        ''' without casting Me.Table again.
        ''' </summary>
        Private m_dtPileInstallationRecord As clsDtPileInstallationRecord

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' CType throws InvalidCastException if the builder's table is any other DataTable
            ' type, so such a row fails at construction rather than on first property access.
            Me.m_dtPileInstallationRecord = CType(Me.Table, clsDtPileInstallationRecord)
        End Sub

        Public Function IsRigPlantNumberNull() As Boolean
            ' True when the rig plant number cell holds DBNull; this row exposes only the null
            ' test and null setter for that column.
            Return Me.IsNull(Me.m_dtPileInstallationRecord.RigPlantNumberColumn)
        End Function

        Public Sub SetRigPlantNumberNull()
            ' Writing DBNull is how a cell is marked empty; afterwards the matching IsNull check
            ' returns True.
            Me(Me.m_dtPileInstallationRecord.RigPlantNumberColumn) = System.Convert.DBNull
        End Sub

        Public Property TotalDropCount() As String
            Get
                ' Reading a DBNull cell makes the cast fail, and the Catch turns that into a
                ' clearer typed-dataset error; callers should test IsTotalDropCountNull first to
                ' avoid it.
                Try
                    Return CType(Me(Me.m_dtPileInstallationRecord.TotalDropCountColumn), String)
                Catch e As InvalidCastException

                    ' The InvalidCastException is kept as the inner exception, so the original
                    ' cast failure is still visible when debugging.
                    Throw New StrongTypingException("The value for column 'TotalDropCount' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.TotalDropCountColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Lets a caller test for an empty drop count without triggering the exception thrown by
        ''' the getter.
        ''' </summary>
        Public Function IsTotalDropCountNull() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.TotalDropCountColumn)
        End Function

        Public Sub SetTotalDropCountNull()
            Me(Me.m_dtPileInstallationRecord.TotalDropCountColumn) = System.Convert.DBNull
        End Sub

        Public Property DepthToTopOfSoil() As String
            Get
                Try
                    ' Stored as String, so any numeric depth is kept as text and is not converted
                    ' or validated here.
                    Return CType(Me(Me.m_dtPileInstallationRecord.DepthToTopOfSoilColumn), String)
                Catch e As InvalidCastException

                    Throw New StrongTypingException("The value for column 'DepthToTopOfSoil' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.DepthToTopOfSoilColumn) = value
            End Set
        End Property

        Public Function IsDepthToTopOfSoilNull() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.DepthToTopOfSoilColumn)
        End Function

        Public Sub SetDepthToTopOfSoilNull()
            Me(Me.m_dtPileInstallationRecord.DepthToTopOfSoilColumn) = System.Convert.DBNull
        End Sub

        Public Property IsCompleted() As Boolean
            Get
                Try
                    ' Unboxing DBNull to Boolean fails. For example, after SetIsCompletedNull,
                    ' IsIsCompletedNull returns True, and reading IsCompleted raises
                    ' StrongTypingException with the cast error inside it.
                    Return CType(Me(Me.m_dtPileInstallationRecord.IsCompletedColumn), Boolean)
                Catch e As InvalidCastException

                    Throw New StrongTypingException("The value for column 'IsCompleted' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtPileInstallationRecord.IsCompletedColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The name is the Is prefix joined to the column name IsCompleted, following the same
        ''' pattern as the other null tests.
        ''' </summary>
        Public Function IsIsCompletedNull() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.IsCompletedColumn)
        End Function

        Public Sub SetIsCompletedNull()
            Me(Me.m_dtPileInstallationRecord.IsCompletedColumn) = System.Convert.DBNull
        End Sub

        Public Property IsOriginalPipe() As Boolean
            Get
                Try
                    ' Same guarded Boolean read as IsCompleted; a DBNull cell becomes
                    ' StrongTypingException, not False.
                    Return CType(Me(Me.m_dtPileInstallationRecord.IsOriginalPipeColumn), Boolean)
                Catch e As InvalidCastException

                    Throw New StrongTypingException("The value for column 'IsOriginalPipe' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtPileInstallationRecord.IsOriginalPipeColumn) = value
            End Set
        End Property

        Public Function IsIsOriginalPipeNull() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.IsOriginalPipeColumn)
        End Function

        Public Sub SetIsOriginalPipeNull()
            Me(Me.m_dtPileInstallationRecord.IsOriginalPipeColumn) = System.Convert.DBNull
        End Sub

        Public Property CreatedDate() As Date
            Get
                Try
                    ' Unboxing DBNull to Date fails, and the Catch rethrows it, so an unset
                    ' creation date must be detected with IsCreatedDateNull rather than by
                    ' comparing to a default date.
                    Return CType(Me(Me.m_dtPileInstallationRecord.CreatedDateColumn), Date)
                Catch e As InvalidCastException

                    Throw New StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtPileInstallationRecord.CreatedDateColumn) = value
            End Set
        End Property

        Public Function IsCreatedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.CreatedDateColumn)
        End Function

        Public Sub SetCreatedDateNull()
            Me(Me.m_dtPileInstallationRecord.CreatedDateColumn) = System.Convert.DBNull
        End Sub

        Public Property ModifiedDate() As Date
            Get
                Try
                    ' Same guarded Date read as CreatedDate; no default value is substituted for
                    ' an empty modification date.
                    Return CType(Me(Me.m_dtPileInstallationRecord.ModifiedDateColumn), Date)
                Catch e As InvalidCastException

                    Throw New StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtPileInstallationRecord.ModifiedDateColumn) = value
            End Set
        End Property

        Public Function IsModifiedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.ModifiedDateColumn)
        End Function

        Public Sub SetModifiedDateNull()
            Me(Me.m_dtPileInstallationRecord.ModifiedDateColumn) = System.Convert.DBNull
        End Sub

        Public Property PlatformRL() As String
            Get
                Try
                    ' Kept as String like the other measurement columns here, so formatting and
                    ' parsing are left to the caller.
                    Return CType(Me(Me.m_dtPileInstallationRecord.PlatformRLColumn), String)
                Catch e As InvalidCastException

                    Throw New StrongTypingException("The value for column 'PlatformRL' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.PlatformRLColumn) = value
            End Set
        End Property

        Public Function IsPlatformRLNull() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.PlatformRLColumn)
        End Function

        Public Sub SetPlatformRLNull()
            Me(Me.m_dtPileInstallationRecord.PlatformRLColumn) = System.Convert.DBNull
        End Sub

        Public Property TerminationComment() As String
            Get
                Try
                    ' A termination comment may be DBNull; test IsTerminationCommentNull before
                    ' reading to avoid the exception.
                    Return CType(Me(Me.m_dtPileInstallationRecord.TerminationCommentColumn), String)
                Catch e As InvalidCastException

                    Throw New StrongTypingException("The value for column 'TerminationComment' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.TerminationCommentColumn) = value
            End Set
        End Property

        Public Function IsTerminationCommentNull() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.TerminationCommentColumn)
        End Function

        Public Sub SetTerminationCommentNull()
            Me(Me.m_dtPileInstallationRecord.TerminationCommentColumn) = System.Convert.DBNull
        End Sub

        Public Property PitchedLength() As String
            Get
                ' Unlike the guarded getters above, this one has no Try/Catch and no
                ' IsNull/SetNull pair, so a failing cast reaches the caller as a plain
                ' InvalidCastException, not StrongTypingException.
                Return CType(Me(Me.m_dtPileInstallationRecord.PitchedLengthColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.PitchedLengthColumn) = value
            End Set
        End Property

        Public Property PitchedLength2() As String
            Get
                ' Second pitched length, read and written the same unguarded way as PitchedLength.
                Return CType(Me(Me.m_dtPileInstallationRecord.PitchedLength2Column), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.PitchedLength2Column) = value
            End Set
        End Property

        Public Property PitchedLength3() As String
            Get
                ' Third pitched length, with the same unguarded cast as PitchedLength and
                ' PitchedLength2.
                Return CType(Me(Me.m_dtPileInstallationRecord.PitchedLength3Column), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.PitchedLength3Column) = value
            End Set
        End Property

        Public Property SectionCastDate() As Date
            Get
                Try
                    ' Cast date for the first section; DBNull is reported through
                    ' StrongTypingException and is tested with IsSectionCastDateNull.
                    Return CType(Me(Me.m_dtPileInstallationRecord.SectionCastDateColumn), Date)
                Catch e As InvalidCastException

                    Throw New StrongTypingException("The value for column 'SectionCastDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtPileInstallationRecord.SectionCastDateColumn) = value
            End Set
        End Property

        Public Function IsSectionCastDateNull() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.SectionCastDateColumn)
        End Function

        Public Sub SetSectionCastDateNull()
            Me(Me.m_dtPileInstallationRecord.SectionCastDateColumn) = System.Convert.DBNull
        End Sub

        Public Property SectionCastDate2() As Date
            Get
                Try
                    ' Cast date for the second section, guarded the same way as SectionCastDate
                    ' and with its own null test and setter.
                    Return CType(Me(Me.m_dtPileInstallationRecord.SectionCastDate2Column), Date)
                Catch e As InvalidCastException

                    Throw New StrongTypingException("The value for column 'SectionCastDate2' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtPileInstallationRecord.SectionCastDate2Column) = value
            End Set
        End Property

        Public Function IsSectionCastDate2Null() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.SectionCastDate2Column)
        End Function

        Public Sub SetSectionCastDate2Null()
            Me(Me.m_dtPileInstallationRecord.SectionCastDate2Column) = System.Convert.DBNull
        End Sub

        Public Property SectionCastDate3() As Date
            Get
                Try
                    ' Cast date for the third section; these three date columns each carry a null
                    ' pair, unlike the three section number columns that follow.
                    Return CType(Me(Me.m_dtPileInstallationRecord.SectionCastDate3Column), Date)
                Catch e As InvalidCastException

                    Throw New StrongTypingException("The value for column 'SectionCastDate3' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtPileInstallationRecord.SectionCastDate3Column) = value
            End Set
        End Property

        Public Function IsSectionCastDate3Null() As Boolean
            Return Me.IsNull(Me.m_dtPileInstallationRecord.SectionCastDate3Column)
        End Function

        Public Sub SetSectionCastDate3Null()
            Me(Me.m_dtPileInstallationRecord.SectionCastDate3Column) = System.Convert.DBNull
        End Sub

        Public Property SectionNo() As String
            Get
                ' Unguarded String read with no null helpers, so a cast failure surfaces as the
                ' raw exception.
                Return CType(Me(Me.m_dtPileInstallationRecord.SectionNoColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.SectionNoColumn) = value
            End Set
        End Property

        Public Property SectionNo2() As String
            Get
                ' Second section number, matching SectionNo with no wrapper around the cast.
                Return CType(Me(Me.m_dtPileInstallationRecord.SectionNo2Column), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.SectionNo2Column) = value
            End Set
        End Property

        Public Property SectionNo3() As String
            Get
                ' Third section number, read without a null check, like SectionNo and SectionNo2.
                Return CType(Me(Me.m_dtPileInstallationRecord.SectionNo3Column), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.SectionNo3Column) = value
            End Set
        End Property

        Public Property TempCompression() As String
            Get
                ' Unguarded String read; this row offers no null test for this column.
                Return CType(Me(Me.m_dtPileInstallationRecord.TempCompressionColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.TempCompressionColumn) = value
            End Set
        End Property

        Public Property Zone() As String
            Get
                ' Zone is read with a direct cast and no exception translation.
                Return CType(Me(Me.m_dtPileInstallationRecord.ZoneColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtPileInstallationRecord.ZoneColumn) = value
            End Set
        End Property

        Public Property IsActive() As Boolean
            Get
                ' Unboxing DBNull to Boolean throws here without being wrapped, and this row has
                ' no IsActive null helper, so a caller cannot test for an empty cell through this
                ' class.
                Return CType(Me(Me.m_dtPileInstallationRecord.IsActiveColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                ' The Boolean is boxed into the cell as given; there is no way to store DBNull
                ' through this property.
                Me(Me.m_dtPileInstallationRecord.IsActiveColumn) = value
            End Set
        End Property

    End Class

End Class
