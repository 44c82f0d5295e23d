' Provides a typed view of one welding record. The nested row class wraps each column in a typed
' property with an Is…Null test and a Set…Null clearer. Every member reaches its cell through the
' DataRow indexer, using the column object that m_dtWelding exposes. Reads cast the stored object
' to the property's type, so an empty cell raises a StrongTypingException that keeps the failed
' cast as its inner exception. Callers must test the Is…Null member before reading any column that
' may be empty. A small event-args class pairs such a row with the DataRowAction applied to it.
Partial Friend NotInheritable Class clsDBWelding

    Friend Partial Class clsDrWelding
        Inherits DataRow
        ''' <summary>
        ''' Every column in this row uses the same three members: a getter that casts the raw cell,
        ''' a setter that stores the value, and a pair of null helpers. IsSandBlast reads its cell
        ''' as Boolean, so a stored True comes back as True and a DBNull cell fails the cast.
        ''' </summary>
        Public Property IsSandBlast() As Boolean
            Get
                Try
                    ' The indexer is keyed by the DataColumn object rather than a name string, so
                    ' the lookup does not depend on the column's spelling or on its position in
                    ' the table.
                    Return CType(Me(Me.m_dtWelding.IsSandBlastColumn), Boolean)
                Catch e As InvalidCastException
                    ' A DBNull cell makes CType throw InvalidCastException. It is rethrown here as
                    ' StrongTypingException with the original as its inner exception, so a handler
                    ' can still see why the conversion failed.
                    Throw New StrongTypingException("The value for column 'IsSandBlast' in table 'dtDataTable' is DBNull.", _
                                e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' A Boolean argument can never produce DBNull. Once a value is written,
                ' SetIsSandBlastNull is the only member here that makes the cell empty again.
                Me(Me.m_dtWelding.IsSandBlastColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns True only for DBNull. A stored False is a real value and yields False here, so
        ''' this check, not the property's value, separates a flag that is set to False from one
        ''' that is not set at all.
        ''' </summary>
        Public Function IsIsSandBlastNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsSandBlastColumn)
        End Function

        Public Sub SetIsSandBlastNull()
            ' Convert.DBNull is the DBNull.Value that IsNull tests for. After this call,
            ' IsIsSandBlastNull returns True and reading IsSandBlast throws StrongTypingException.
            Me(Me.m_dtWelding.IsSandBlastColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' IsPreheat works like IsSandBlast on its own cell. The two flags are stored
        ''' independently, so each can separately be True, False or DBNull.
        ''' </summary>
        Public Property IsPreheat() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.IsPreheatColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'IsPreheat' in table 'dtDataTable' is DBNull.", _
                                e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsPreheatColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Test this before reading IsPreheat on a row whose preheat flag may never have been
        ''' assigned; otherwise the getter throws instead of returning False.
        ''' </summary>
        Public Function IsIsPreheatNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsPreheatColumn)
        End Function

        Public Sub SetIsPreheatNull()
            Me(Me.m_dtWelding.IsPreheatColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' IsOther is a Boolean flag alongside the free-text PileSurfaceOther column below. Nothing
        ''' in this row ties them together, so setting or clearing one leaves the other unchanged.
        ''' </summary>
        Public Property IsOther() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.IsOtherColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'IsOther' in table 'dtDataTable' is DBNull.", _
                                e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsOtherColumn) = value
            End Set
        End Property

        Public Function IsIsOtherNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsOtherColumn)
        End Function

        Public Sub SetIsOtherNull()
            Me(Me.m_dtWelding.IsOtherColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String columns also convert with CType. VB's conversion of DBNull to String throws
        ''' rather than returning an empty string, so an unset PileSurfaceOther raises
        ''' StrongTypingException instead of giving "".
        ''' </summary>
        Public Property PileSurfaceOther() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.PileSurfaceOtherColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileSurfaceOther' in table 'dtDataTable' is DBNu" & _
                                    "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' An empty string written here is a stored value, not a null. Afterwards
                ' IsPileSurfaceOtherNull returns False and the getter returns "".
                Me(Me.m_dtWelding.PileSurfaceOtherColumn) = value
            End Set
        End Property

        Public Function IsPileSurfaceOtherNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.PileSurfaceOtherColumn)
        End Function

        Public Sub SetPileSurfaceOtherNull()
            Me(Me.m_dtWelding.PileSurfaceOtherColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' WeldProcedure is held as plain text. No format or length check happens here; any string
        ''' the column accepts is written unchanged.
        ''' </summary>
        Public Property WeldProcedure() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WeldProcedureColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WeldProcedure' in table 'dtDataTable' is DBNull.", _
                                e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.WeldProcedureColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' For a text column, this is the only way to tell "never entered" from "entered as empty".
        ''' For example, "" gives False here, while a DBNull cell gives True.
        ''' </summary>
        Public Function IsWeldProcedureNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WeldProcedureColumn)
        End Function

        Public Sub SetWeldProcedureNull()
            Me(Me.m_dtWelding.WeldProcedureColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' WelderName is text with the same conversion and null behaviour as WeldProcedure. A
        ''' caller showing it in a form should branch on IsWelderNameNull first.
        ''' </summary>
        Public Property WelderName() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WelderNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WelderName' in table 'dtDataTable' is DBNull.", _
                                e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.WelderNameColumn) = value
            End Set
        End Property

        Public Function IsWelderNameNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WelderNameColumn)
        End Function

        Public Sub SetWelderNameNull()
            Me(Me.m_dtWelding.WelderNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' WeldDescription follows the same String pattern. Because the getter throws on DBNull,
        ''' code that concatenates it into a report must check IsWeldDescriptionNull or it will stop
        ''' at the first empty description.
        ''' </summary>
        Public Property WeldDescription() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WeldDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WeldDescription' in table 'dtDataTable' is DBNull" & _
                                    ".", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.WeldDescriptionColumn) = value
            End Set
        End Property

        Public Function IsWeldDescriptionNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WeldDescriptionColumn)
        End Function

        Public Sub SetWeldDescriptionNull()
            Me(Me.m_dtWelding.WeldDescriptionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' WeldVisuallyInspected and WeldMeetInspection are separate Boolean cells. A row can hold
        ''' True for the first and DBNull for the second; reading WeldMeetInspection then throws,
        ''' while IsWeldMeetInspectionNull returns True.
        ''' </summary>
        Public Property WeldVisuallyInspected() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WeldVisuallyInspectedColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WeldVisuallyInspected' in table 'dtDataTable' is D" & _
                                    "BNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.WeldVisuallyInspectedColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Use this to distinguish "visual inspection not yet recorded" (True here) from a recorded
        ''' False, which returns False here and False from the property.
        ''' </summary>
        Public Function IsWeldVisuallyInspectedNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WeldVisuallyInspectedColumn)
        End Function

        Public Sub SetWeldVisuallyInspectedNull()
            Me(Me.m_dtWelding.WeldVisuallyInspectedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' WeldMeetInspection is stored independently of WeldVisuallyInspected. Nothing here
        ''' prevents a pass result being recorded while the visual-inspection flag is False or
        ''' empty.
        ''' </summary>
        Public Property WeldMeetInspection() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WeldMeetInspectionColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WeldMeetInspection' in table 'dtDataTable' is DBNu" & _
                                    "ll.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.WeldMeetInspectionColumn) = value
            End Set
        End Property

        Public Function IsWeldMeetInspectionNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WeldMeetInspectionColumn)
        End Function

        Public Sub SetWeldMeetInspectionNull()
            Me(Me.m_dtWelding.WeldMeetInspectionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' InspectionComment is free text. Like the other String columns, an unset comment throws
        ''' on read rather than yielding an empty string.
        ''' </summary>
        Public Property InspectionComment() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.InspectionCommentColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'InspectionComment' in table 'dtDataTable' is DBNul" & _
                                    "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.InspectionCommentColumn) = value
            End Set
        End Property

        Public Function IsInspectionCommentNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.InspectionCommentColumn)
        End Function

        Public Sub SetInspectionCommentNull()
            Me(Me.m_dtWelding.InspectionCommentColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Date columns are converted with CType to Date. A DBNull cell fails the cast, so an unset
        ''' StartDate never comes back as a default such as Date.MinValue.
        ''' </summary>
        Public Property StartDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.StartDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'StartDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                ' No range or ordering check is made against WelderSignDate, InspectorSignDate or
                ' CreatedDate; any Date the column accepts is written.
                Me(Me.m_dtWelding.StartDateColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Check this before reading StartDate on new rows. A row that has not had a start date
        ''' assigned holds DBNull here, and the getter would throw.
        ''' </summary>
        Public Function IsStartDateNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.StartDateColumn)
        End Function


        Public Sub SetStartDateNull()
            Me(Me.m_dtWelding.StartDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' WelderSignature is a String column. Its getter and null helpers behave the same as
        ''' WelderName's, so an unsigned row must be detected with IsWelderSignatureNull.
        ''' </summary>
        Public Property WelderSignature() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WelderSignatureColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WelderSignature' in table 'dtDataTable' is DBNull.", _
                                e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.WelderSignatureColumn) = value
            End Set
        End Property

        Public Function IsWelderSignatureNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WelderSignatureColumn)
        End Function

        Public Sub SetWelderSignatureNull()
            Me(Me.m_dtWelding.WelderSignatureColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' WelderSignDate is stored separately from WelderSignature. Assigning a signature does not
        ''' set this date, and clearing one leaves the other as it was.
        ''' </summary>
        Public Property WelderSignDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WelderSignDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WelderSignDate' in table 'dtDataTable' is DBNull.", _
                                e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtWelding.WelderSignDateColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A signed-but-undated state is possible: WelderSignature holds text while this returns
        ''' True.
        ''' </summary>
        Public Function IsWelderSignDateNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WelderSignDateColumn)
        End Function


        Public Sub SetWelderSignDateNull()
            Me(Me.m_dtWelding.WelderSignDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' InspectorSignature mirrors WelderSignature for the inspector, with the same String
        ''' conversion and null handling.
        ''' </summary>
        Public Property InspectorSignature() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.InspectorSignatureColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'InspectorSignature' in table 'dtDataTable' is DBNul" & _
                                    "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.InspectorSignatureColumn) = value
            End Set
        End Property

        Public Function IsInspectorSignatureNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.InspectorSignatureColumn)
        End Function

        Public Sub SetInspectorSignatureNull()
            Me(Me.m_dtWelding.InspectorSignatureColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' InspectorSignDate mirrors WelderSignDate. It is independent of InspectorSignature, so
        ''' callers keeping both in step must set both.
        ''' </summary>
        Public Property InspectorSignDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.InspectorSignDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'InspectorSignDate' in table 'dtDataTable' is DBNull" & _
                                    ".", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtWelding.InspectorSignDateColumn) = value
            End Set
        End Property

        Public Function IsInspectorSignDateNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.InspectorSignDateColumn)
        End Function


        Public Sub SetInspectorSignDateNull()
            Me(Me.m_dtWelding.InspectorSignDateColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' CreatedDate is a plain settable Date column. Nothing in this row stamps it
        ''' automatically, so the code that builds the row must assign it.
        ''' </summary>
        Public Property CreatedDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.CreatedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtWelding.CreatedDateColumn) = value
            End Set
        End Property

        Public Function IsCreatedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.CreatedDateColumn)
        End Function


        Public Sub SetCreatedDateNull()
            Me(Me.m_dtWelding.CreatedDateColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' ModifiedDate is likewise only changed when a caller assigns it. Editing other properties
        ''' of the row does not update it.
        ''' </summary>
        Public Property ModifiedDate() As Date
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.ModifiedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dtWelding.ModifiedDateColumn) = value
            End Set
        End Property

        Public Function IsModifiedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.ModifiedDateColumn)
        End Function


        Public Sub SetModifiedDateNull()
            Me(Me.m_dtWelding.ModifiedDateColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' WeldBatchNo is a String, so a batch number with leading zeros such as "007" keeps them
        ''' rather than becoming 7.
        ''' </summary>
        Public Property WeldBatchNo() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WeldBatchNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WeldBatchNo' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.WeldBatchNoColumn) = value
            End Set
        End Property

        Public Function IsWeldBatchNoNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WeldBatchNoColumn)
        End Function


        Public Sub SetWeldBatchNoNull()
            Me(Me.m_dtWelding.WeldBatchNoColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' Verticality readings are stored as text. A reading such as "0.5" comes back as the
        ''' string "0.5", and any comparison against a tolerance has to parse it outside this class.
        ''' </summary>
        Public Property WeldVerticalityH() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WeldVerticalityHColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WeldVerticalityH' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.WeldVerticalityHColumn) = value
            End Set
        End Property

        Public Function IsWeldVerticalityHNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WeldVerticalityHColumn)
        End Function

        Public Sub SetWeldVerticalityHNull()
            Me(Me.m_dtWelding.WeldVerticalityHColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' WeldVerticalityV is the text reading for the other axis. Each axis keeps its own null
        ''' state, so one may be entered while the other is still DBNull.
        ''' </summary>
        Public Property WeldVerticalityV() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WeldVerticalityVColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WeldVerticalityV' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.WeldVerticalityVColumn) = value
            End Set
        End Property

        Public Function IsWeldVerticalityVNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WeldVerticalityVColumn)
        End Function


        Public Sub SetWeldVerticalityVNull()
            Me(Me.m_dtWelding.WeldVerticalityVColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' WeldWithInToleranceH is a stored Boolean, not derived from WeldVerticalityH. If only the
        ''' reading is changed, the flag keeps its old value, so the two can disagree.
        ''' </summary>
        Public Property WeldWithInToleranceH() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WeldWithInToleranceHColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WeldWithInToleranceH' in table 'dtDataTable' is DBN" & _
                                    "ull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.WeldWithInToleranceHColumn) = value
            End Set
        End Property


        Public Function IsWeldWithInToleranceHNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WeldWithInToleranceHColumn)
        End Function


        Public Sub SetWeldWithInToleranceHNull()
            Me(Me.m_dtWelding.WeldWithInToleranceHColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' WeldWithInToleranceV pairs with WeldVerticalityV in the same way. Reading it on an unset
        ''' row throws, so check IsWeldWithInToleranceVNull first.
        ''' </summary>
        Public Property WeldWithInToleranceV() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.WeldWithInToleranceVColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WeldWithInToleranceV' in table 'dtDataTable' is DBN" & _
                                    "ull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.WeldWithInToleranceVColumn) = value
            End Set
        End Property


        Public Function IsWeldWithInToleranceVNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.WeldWithInToleranceVColumn)
        End Function


        Public Sub SetWeldWithInToleranceVNull()
            Me(Me.m_dtWelding.WeldWithInToleranceVColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' Splice readings mirror the weld readings. Each axis has a text value plus a separate
        ''' Boolean tolerance flag, and all four cells have independent null states.
        ''' </summary>
        Public Property SpliceVerticalityH() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.SpliceVerticalityHColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SpliceVerticalityH' in table 'dtDataTable' is DBNul" & _
                                    "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.SpliceVerticalityHColumn) = value
            End Set
        End Property


        Public Function IsSpliceVerticalityHNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.SpliceVerticalityHColumn)
        End Function


        Public Sub SetSpliceVerticalityHNull()
            Me(Me.m_dtWelding.SpliceVerticalityHColumn) = System.Convert.DBNull
        End Sub


        Public Property SpliceVerticalityV() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.SpliceVerticalityVColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SpliceVerticalityV' in table 'dtDataTable' is DBNul" & _
                                    "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.SpliceVerticalityVColumn) = value
            End Set
        End Property


        Public Function IsSpliceVerticalityVNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.SpliceVerticalityVColumn)
        End Function


        Public Sub SetSpliceVerticalityVNull()
            Me(Me.m_dtWelding.SpliceVerticalityVColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' SpliceWithInToleranceH is set independently of SpliceVerticalityH. No conversion or
        ''' comparison of the text reading happens in this row.
        ''' </summary>
        Public Property SpliceWithInToleranceH() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.SpliceWithInToleranceHColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SpliceWithInToleranceH' in table 'dtDataTable' is DB" & _
                                    "Null.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.SpliceWithInToleranceHColumn) = value
            End Set
        End Property


        Public Function IsSpliceWithInToleranceHNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.SpliceWithInToleranceHColumn)
        End Function


        Public Sub SetSpliceWithInToleranceHNull()
            Me(Me.m_dtWelding.SpliceWithInToleranceHColumn) = System.Convert.DBNull
        End Sub


        Public Property SpliceWithInToleranceV() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.SpliceWithInToleranceVColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SpliceWithInToleranceV' in table 'dtDataTable' is DB" & _
                                    "Null.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.SpliceWithInToleranceVColumn) = value
            End Set
        End Property


        Public Function IsSpliceWithInToleranceVNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.SpliceWithInToleranceVColumn)
        End Function


        Public Sub SetSpliceWithInToleranceVNull()
            Me(Me.m_dtWelding.SpliceWithInToleranceVColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' IsWeldInspected keeps the Is prefix in its column name. Its null test is therefore
        ''' IsIsWeldInspectedNull, with the doubled prefix produced by the same naming pattern as
        ''' every other column.
        ''' </summary>
        Public Property IsWeldInspected() As Boolean
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.IsWeldInspectedColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'IsWeldInspected' in table 'dtDataTable' is DBNull.", _
                                e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dtWelding.IsWeldInspectedColumn) = value
            End Set
        End Property


        ''' <summary>
        ''' Returns True only for DBNull. Like every flag here, a stored False is a value, so this
        ''' is the check that shows whether inspection status was ever recorded.
        ''' </summary>
        Public Function IsIsWeldInspectedNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.IsWeldInspectedColumn)
        End Function


        Public Sub SetIsWeldInspectedNull()
            Me(Me.m_dtWelding.IsWeldInspectedColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' PipeExtensionID is read as a Guid by unboxing the cell. A DBNull cell fails with
        ''' InvalidCastException, just like the Boolean and Date columns, so an unset ID is never
        ''' returned as Guid.Empty.
        ''' </summary>
        Public Property PipeExtensionID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.PipeExtensionIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PipeExtensionID' in table 'dtDataTable' is DBNull.", _
                                e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' Guid.Empty assigned here is stored as an actual value. Afterwards
                ' IsPipeExtensionIDNull returns False, so the null helpers, not Guid.Empty, mark
                ' "no extension".
                Me(Me.m_dtWelding.PipeExtensionIDColumn) = value
            End Set
        End Property


        Public Function IsPipeExtensionIDNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.PipeExtensionIDColumn)
        End Function


        Public Sub SetPipeExtensionIDNull()
            Me(Me.m_dtWelding.PipeExtensionIDColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' PileLength is text like the verticality readings. Units and number formats are whatever
        ''' the caller writes, and arithmetic on it needs parsing elsewhere.
        ''' </summary>
        Public Property PileLength() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.PileLengthColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileLength' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.PileLengthColumn) = value
            End Set
        End Property


        Public Function IsPileLengthNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.PileLengthColumn)
        End Function


        Public Sub SetPileLengthNull()
            Me(Me.m_dtWelding.PileLengthColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' PileDiameter follows the same String pattern as PileLength. An unset diameter throws on
        ''' read rather than returning "".
        ''' </summary>
        Public Property PileDiameter() As String
            Get
                Try
                    Return CType(Me(Me.m_dtWelding.PileDiameterColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileDiameter' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtWelding.PileDiameterColumn) = value
            End Set
        End Property


        Public Function IsPileDiameterNull() As Boolean
            Return Me.IsNull(Me.m_dtWelding.PileDiameterColumn)
        End Function


        Public Sub SetPileDiameterNull()
            Me(Me.m_dtWelding.PileDiameterColumn) = System.Convert.DBNull
        End Sub

    End Class


    ''' <summary>
    ''' Carries a typed welding row and the DataRowAction describing what happened to it (for
    ''' example Add, Change or Delete), so a handler can read the row's columns without casting a
    ''' plain DataRow.
    ''' </summary>
    Friend Class clsDtWeldingRowChangeEventArgs
        Inherits EventArgs
        Private eventRow As clsDrWelding
        Private eventAction As DataRowAction
        ''' <summary>
        ''' Both values are captured once here. They are exposed only through read-only properties,
        ''' so an instance cannot be pointed at another row or action after construction.
        ''' </summary>
        Public Sub New(ByVal row As clsDrWelding, ByVal action As DataRowAction)
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        ''' <summary>
        ''' Returns the row passed to the constructor. Its column getters still throw
        ''' StrongTypingException on DBNull cells, so handlers should use the Is…Null checks before
        ''' reading.
        ''' </summary>
        Public ReadOnly Property Row() As clsDrWelding
            Get
                Return Me.eventRow
            End Get
        End Property
        ''' <summary>
        ''' Returns the action given at construction. A handler can branch on it, for instance to
        ''' skip reading columns when the action is Delete.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
