' Gives typed, nullable access to one coating record held in a System.Data.DataRow, and carries
' row-change details to event handlers. Every getter reads the untyped row indexer through a
' column object exposed by m_dtCoating and converts the resulting Object with CType. All but one
' getter wrap a failed conversion, such as a DBNull cell, in a StrongTypingException. Each of
' those columns also has an IsXNull test, which a caller checks before reading, and a SetXNull
' method that stores DBNull. Setters write straight through the indexer, so type checks and
' column-change events come from the DataRow itself, and clsDtCoatingRowChangeEventArgs pairs a
' clsDrCoating with the DataRowAction that happened to it.
Partial Friend NotInheritable Class clsDBCoating


    Partial Friend Class clsDrCoating
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Boolean flag for the row. If the cell holds DBNull, reading this property throws
        ''' StrongTypingException, while IsThinnerUsedNull returns True for the same row. Test that
        ''' first when the column may be empty.
        ''' </summary>
        Public Property ThinnerUsed() As Boolean
            Get
                Try
                    ' Me(column) returns Object, and CType converts it through the Visual Basic
                    ' runtime. DBNull cannot become a Boolean, so an empty cell raises
                    ' InvalidCastException here, which is caught below.
                    Return CType(Me(Me.m_dtCoating.ThinnerUsedColumn), Boolean)
                Catch e As InvalidCastException
                    ' The original exception is kept as InnerException. The message always says
                    ' DBNull and names table 'dtDataTable', whatever value actually failed to
                    ' convert; the same wording pattern repeats in every getter below.
                    Throw New System.Data.StrongTypingException("The value for column 'ThinnerUsed' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Boolean)
                ' The DataRow indexer checks the value against the column's DataType and raises
                ' the table's ColumnChanging and ColumnChanged events. Assigning True or False
                ' replaces any earlier DBNull, so IsThinnerUsedNull returns False afterwards.
                Me(Me.m_dtCoating.ThinnerUsedColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' DataRow.IsNull returns True when the cell holds DBNull. This is the only check that lets
        ''' a caller read ThinnerUsed without risking the exception.
        ''' </summary>
        Public Function IsThinnerUsedNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.ThinnerUsedColumn)
        End Function

        Public Sub SetThinnerUsedNull()
            ' Convert.DBNull is DBNull.Value. After this call IsThinnerUsedNull returns True, and
            ' the getter throws until a value is assigned again.
            Me(Me.m_dtCoating.ThinnerUsedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Quantity is kept as free text, not as a number. A value such as "2.5" comes back exactly
        ''' as stored, and no units are parsed or checked here.
        ''' </summary>
        Public Property QuantityOfThinner() As String
            Get
                Try
                    ' In Visual Basic, CType of DBNull to String throws, so an empty cell does not
                    ' come back as Nothing or "". An empty string is a real value:
                    ' IsQuantityOfThinnerNull returns False for it.
                    Return CType(Me(Me.m_dtCoating.QuantityOfThinnerColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'QuantityOfThinner' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.QuantityOfThinnerColumn) = value
            End Set
        End Property

        Public Function IsQuantityOfThinnerNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.QuantityOfThinnerColumn)
        End Function

        ''' <summary>
        ''' Clears the cell to DBNull. This is different from storing "", which later reads back as
        ''' an empty string without throwing.
        ''' </summary>
        Public Sub SetQuantityOfThinnerNull()
            Me(Me.m_dtCoating.QuantityOfThinnerColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Mixing ratio is stored verbatim as text. For example, "4:1" is returned as "4:1";
        ''' nothing here splits it into parts or checks that it is a ratio.
        ''' </summary>
        Public Property MixingRatio() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.MixingRatioColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'MixingRatio' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.MixingRatioColumn) = value
            End Set
        End Property

        Public Function IsMixingRatioNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.MixingRatioColumn)
        End Function

        Public Sub SetMixingRatioNull()
            Me(Me.m_dtCoating.MixingRatioColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Paint temperature is text, so no numeric range or unit check is applied on get or set.
        ''' </summary>
        Public Property PaintTemp() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintTempColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintTemp' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.PaintTempColumn) = value
            End Set
        End Property

        Public Function IsPaintTempNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintTempColumn)
        End Function

        Public Sub SetPaintTempNull()
            Me(Me.m_dtCoating.PaintTempColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Pot life is text like the other paint readings. Any comparison with elapsed time must
        ''' parse it outside this class.
        ''' </summary>
        Public Property PaintPotLife() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintPotLifeColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintPotLife' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.PaintPotLifeColumn) = value
            End Set
        End Property

        Public Function IsPaintPotLifeNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintPotLifeColumn)
        End Function

        Public Sub SetPaintPotLifeNull()
            Me(Me.m_dtCoating.PaintPotLifeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Touch-up type is free text. Any set of allowed values is not enforced by this accessor.
        ''' </summary>
        Public Property TouchUpType() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.TouchUpTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TouchUpType' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.TouchUpTypeColumn) = value
            End Set
        End Property

        Public Function IsTouchUpTypeNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.TouchUpTypeColumn)
        End Function

        Public Sub SetTouchUpTypeNull()
            Me(Me.m_dtCoating.TouchUpTypeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Date is a value type. Assigning Nothing here stores Date.MinValue (1/1/0001 00:00:00),
        ''' not DBNull, so use SetMixingFinishTimeNull to leave the time unrecorded.
        ''' </summary>
        Public Property MixingFinishTime() As Date
            Get
                Try
                    ' A DBNull cell fails this Date conversion in the same way as the text
                    ' columns, and the getter turns that failure into a StrongTypingException.
                    Return CType(Me(Me.m_dtCoating.MixingFinishTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'MixingFinishTime' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Date)
                Me(Me.m_dtCoating.MixingFinishTimeColumn) = value
            End Set
        End Property

        Public Function IsMixingFinishTimeNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.MixingFinishTimeColumn)
        End Function

        Public Sub SetMixingFinishTimeNull()
            Me(Me.m_dtCoating.MixingFinishTimeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The time of the weather record is nullable on its own. Nothing links it to the weather
        ''' readings that follow, so a row can hold readings with no recorded time.
        ''' </summary>
        Public Property PaintingWeatherRecTime() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintingWeatherRecTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintingWeatherRecTime' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Date)
                Me(Me.m_dtCoating.PaintingWeatherRecTimeColumn) = value
            End Set
        End Property

        Public Function IsPaintingWeatherRecTimeNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintingWeatherRecTimeColumn)
        End Function

        Public Sub SetPaintingWeatherRecTimeNull()
            Me(Me.m_dtCoating.PaintingWeatherRecTimeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The five weather readings (dry bulb, wet bulb, relative humidity, dew point and steel
        ''' temperature) are each stored and read as independent text. Nothing here derives one from
        ''' another, such as dew point from the two bulb temperatures.
        ''' </summary>
        Public Property PaintingDryBulbTemp() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintingDryBulbTempColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintingDryBulbTemp' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.PaintingDryBulbTempColumn) = value
            End Set
        End Property

        Public Function IsPaintingDryBulbTempNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintingDryBulbTempColumn)
        End Function

        Public Sub SetPaintingDryBulbTempNull()
            Me(Me.m_dtCoating.PaintingDryBulbTempColumn) = System.Convert.DBNull
        End Sub

        Public Property PaintingWetBulbTemp() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintingWetBulbTempColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintingWetBulbTemp' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.PaintingWetBulbTempColumn) = value
            End Set
        End Property

        Public Function IsPaintingWetBulbTempNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintingWetBulbTempColumn)
        End Function

        Public Sub SetPaintingWetBulbTempNull()
            Me(Me.m_dtCoating.PaintingWetBulbTempColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Humidity is text, so "65" and "65%" are both accepted and returned as written.
        ''' </summary>
        Public Property PaintingRelHumidity() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintingRelHumidityColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintingRelHumidity' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.PaintingRelHumidityColumn) = value
            End Set
        End Property

        Public Function IsPaintingRelHumidityNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintingRelHumidityColumn)
        End Function

        Public Sub SetPaintingRelHumidityNull()
            Me(Me.m_dtCoating.PaintingRelHumidityColumn) = System.Convert.DBNull
        End Sub

        Public Property PaintingDewPoint() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintingDewPointColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintingDewPoint' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.PaintingDewPointColumn) = value
            End Set
        End Property

        Public Function IsPaintingDewPointNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintingDewPointColumn)
        End Function

        Public Sub SetPaintingDewPointNull()
            Me(Me.m_dtCoating.PaintingDewPointColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Steel temperature is text. Any comparison with the dew point must parse both strings
        ''' first.
        ''' </summary>
        Public Property PaintingTempOfSteel() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintingTempOfSteelColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintingTempOfSteel' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.PaintingTempOfSteelColumn) = value
            End Set
        End Property

        Public Function IsPaintingTempOfSteelNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintingTempOfSteelColumn)
        End Function

        Public Sub SetPaintingTempOfSteelNull()
            Me(Me.m_dtCoating.PaintingTempOfSteelColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Each start and finish time, for pass 1 and pass 2, is nullable separately. No check here
        ''' keeps a finish after its start, or requires a start before a finish is set.
        ''' </summary>
        Public Property PaintingStartTime1() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintingStartTime1Column), Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintingStartTime1' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Date)
                Me(Me.m_dtCoating.PaintingStartTime1Column) = value
            End Set
        End Property

        Public Function IsPaintingStartTime1Null() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintingStartTime1Column)
        End Function

        Public Sub SetPaintingStartTime1Null()
            Me(Me.m_dtCoating.PaintingStartTime1Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The finish time of pass 1. Reading it throws StrongTypingException when only the start
        ''' has been recorded, so test IsPaintingFinishTime1Null first.
        ''' </summary>
        Public Property PaintingFinishTime1() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintingFinishTime1Column), Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintingFinishTime1' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Date)
                Me(Me.m_dtCoating.PaintingFinishTime1Column) = value
            End Set
        End Property

        Public Function IsPaintingFinishTime1Null() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintingFinishTime1Column)
        End Function

        Public Sub SetPaintingFinishTime1Null()
            Me(Me.m_dtCoating.PaintingFinishTime1Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The second pass has its own start and finish pair. It can be filled while pass 1 is
        ''' still DBNull.
        ''' </summary>
        Public Property PaintingStartTime2() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintingStartTime2Column), Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintingStartTime2' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Date)
                Me(Me.m_dtCoating.PaintingStartTime2Column) = value
            End Set
        End Property

        Public Function IsPaintingStartTime2Null() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintingStartTime2Column)
        End Function

        Public Sub SetPaintingStartTime2Null()
            Me(Me.m_dtCoating.PaintingStartTime2Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' As with pass 1, assigning Nothing to this Date stores Date.MinValue rather than clearing
        ''' it; SetPaintingFinishTime2Null clears it.
        ''' </summary>
        Public Property PaintingFinishTime2() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.PaintingFinishTime2Column), Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PaintingFinishTime2' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Date)
                Me(Me.m_dtCoating.PaintingFinishTime2Column) = value
            End Set
        End Property

        Public Function IsPaintingFinishTime2Null() As Boolean
            Return Me.IsNull(Me.m_dtCoating.PaintingFinishTime2Column)
        End Function

        Public Sub SetPaintingFinishTime2Null()
            Me(Me.m_dtCoating.PaintingFinishTime2Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Specified and actual thickness are both text, so any comparison must parse them first.
        ''' Compared as strings, "95" sorts after "120".
        ''' </summary>
        Public Property SpecifiedFirmThickness() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.SpecifiedFirmThicknessColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'SpecifiedFirmThickness' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.SpecifiedFirmThicknessColumn) = value
            End Set
        End Property

        Public Function IsSpecifiedFirmThicknessNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.SpecifiedFirmThicknessColumn)
        End Function

        Public Sub SetSpecifiedFirmThicknessNull()
            Me(Me.m_dtCoating.SpecifiedFirmThicknessColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The measured thickness is stored as entered. No check against SpecifiedFirmThickness
        ''' happens on set.
        ''' </summary>
        Public Property ActualFirmThickness() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.ActualFirmThicknessColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ActualFirmThickness' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.ActualFirmThicknessColumn) = value
            End Set
        End Property

        Public Function IsActualFirmThicknessNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.ActualFirmThicknessColumn)
        End Function

        Public Sub SetActualFirmThicknessNull()
            Me(Me.m_dtCoating.ActualFirmThicknessColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The visual check result. Like ThinnerUsed, it distinguishes False from DBNull, so "not
        ''' checked" is the null state, not False.
        ''' </summary>
        Public Property VisualCheck() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.VisualCheckColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'VisualCheck' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Boolean)
                Me(Me.m_dtCoating.VisualCheckColumn) = value
            End Set
        End Property

        Public Function IsVisualCheckNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.VisualCheckColumn)
        End Function

        Public Sub SetVisualCheckNull()
            Me(Me.m_dtCoating.VisualCheckColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Unlike the other properties, this getter has no Try. A DBNull cell raises
        ''' InvalidCastException directly instead of StrongTypingException, so a handler that
        ''' catches StrongTypingException for the other columns does not catch this one.
        ''' </summary>
        Public Property FinalCureCompleted() As Boolean
            Get
                Return CType(Me(Me.m_dtCoating.FinalCureCompletedColumn), Boolean)
            End Get
            Set(value As Boolean)
                ' Writes through the same indexer as the other setters, so DataType checks and
                ' column-change events still apply.
                Me(Me.m_dtCoating.FinalCureCompletedColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Corrective action text. It can be DBNull or an empty string, and those two states behave
        ''' differently on read.
        ''' </summary>
        Public Property CorrectiveAction() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.CorrectiveActionColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'CorrectiveAction' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.CorrectiveActionColumn) = value
            End Set
        End Property

        Public Function IsCorrectiveActionNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.CorrectiveActionColumn)
        End Function

        Public Sub SetCorrectiveActionNull()
            Me(Me.m_dtCoating.CorrectiveActionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Inspection comment, read and written as plain text with the same DBNull handling as
        ''' CorrectiveAction.
        ''' </summary>
        Public Property InspectionComment() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.InspectionCommentColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'InspectionComment' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.InspectionCommentColumn) = value
            End Set
        End Property

        Public Function IsInspectionCommentNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.InspectionCommentColumn)
        End Function

        Public Sub SetInspectionCommentNull()
            Me(Me.m_dtCoating.InspectionCommentColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The signature is held as a String. Whatever encoding the caller puts in comes back
        ''' unchanged.
        ''' </summary>
        Public Property OperatorSignature() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.OperatorSignatureColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'OperatorSignature' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.OperatorSignatureColumn) = value
            End Set
        End Property

        Public Function IsOperatorSignatureNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.OperatorSignatureColumn)
        End Function

        Public Sub SetOperatorSignatureNull()
            Me(Me.m_dtCoating.OperatorSignatureColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Operator name is stored separately from the signature, and no consistency between the
        ''' two is checked here.
        ''' </summary>
        Public Property OperatorName() As String
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.OperatorNameColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'OperatorName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.m_dtCoating.OperatorNameColumn) = value
            End Set
        End Property

        Public Function IsOperatorNameNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.OperatorNameColumn)
        End Function

        Public Sub SetOperatorNameNull()
            Me(Me.m_dtCoating.OperatorNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The creation timestamp is set only when a caller assigns it. The setter does not fill in
        ''' the current time.
        ''' </summary>
        Public Property CreatedDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.CreatedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Date)
                Me(Me.m_dtCoating.CreatedDateColumn) = value
            End Set
        End Property

        Public Function IsCreatedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.CreatedDateColumn)
        End Function

        Public Sub SetCreatedDateNull()
            Me(Me.m_dtCoating.CreatedDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Nothing in these accessors updates ModifiedDate when other columns change. Callers that
        ''' track edits must assign it themselves.
        ''' </summary>
        Public Property ModifiedDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtCoating.ModifiedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Date)
                Me(Me.m_dtCoating.ModifiedDateColumn) = value
            End Set
        End Property

        Public Function IsModifiedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtCoating.ModifiedDateColumn)
        End Function

        ''' <summary>
        ''' Clearing ModifiedDate leaves CreatedDate untouched, because each date column is nulled
        ''' independently.
        ''' </summary>
        Public Sub SetModifiedDateNull()
            Me(Me.m_dtCoating.ModifiedDateColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Event data passed to handlers of coating row changes. It holds the affected row and what
    ''' happened to it, and is read-only once constructed.
    ''' </summary>
    Friend Class clsDtCoatingRowChangeEventArgs
        Inherits System.EventArgs

        ''' <summary>
        ''' A reference to the live row, not a copy, so handlers read its current values and can
        ''' change it.
        ''' </summary>
        Private eventRow As clsDrCoating
        ''' <summary>
        ''' The DataRowAction value, for example Add, Change, Delete or Commit, as given by whoever
        ''' raises the event.
        ''' </summary>
        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' Neither argument is validated. A Nothing row is stored as is and returned by Row.
        ''' </summary>
        Public Sub New(ByVal row As clsDrCoating, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Returns the same row object passed to the constructor.
        ''' </summary>
        Public ReadOnly Property Row() As clsDrCoating
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Returns the action fixed at construction. It cannot change after the event args are
        ''' created.
        ''' </summary>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

End Class
