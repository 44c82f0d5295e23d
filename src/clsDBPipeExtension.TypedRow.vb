' Typed row for the pipe extension table. It exposes four columns as properties that read and
' write the row's cells through column objects taken from the owning clsDtPipeExtension table.
' Each column also has an Is...Null check and a Set...Null clear. Callers should test Is...Null
' before reading, because a getter throws StrongTypingException when its cell cannot be cast. A
' nested event-args class pairs one such row with the DataRowAction applied to it.
Partial Friend NotInheritable Class clsDBPipeExtension
    Partial Friend Class clsDrPipeExtension
        Inherits DataRow
#Region "Properties"
        Private m_dtPipeExtension As clsDtPipeExtension

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table cast to its typed class so that every accessor can reach its
            ' column objects; if the row belongs to any other table type, this cast throws and
            ' construction fails.
            Me.m_dtPipeExtension = CType(Me.Table, clsDtPipeExtension)
        End Sub

        Public Property ModifiedDate() As Date
            Get
                Try
                    ' A DBNull cell cannot be cast to Date, so the InvalidCastException is
                    ' rethrown as StrongTypingException with the original as its inner exception;
                    ' the message names 'dtDataTable' whatever the table is actually called.
                    Return CType(Me(Me.m_dtPipeExtension.ModifiedDateColumn),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                ' Date is a value type and cannot carry a null, so clearing this column goes
                ' through SetModifiedDateNull instead of this setter.
                Me(Me.m_dtPipeExtension.ModifiedDateColumn) = value
            End Set
        End Property
        
        Public Function IsModifiedDateNull() As Boolean
            ' Use this as the guard before reading ModifiedDate, since the getter throws rather
            ' than returning a default value.
            Return Me.IsNull(Me.m_dtPipeExtension.ModifiedDateColumn)
        End Function
        
        Public Sub SetModifiedDateNull()
            ' System.Convert.DBNull is DBNull.Value, the marker that IsNull and IsModifiedDateNull
            ' detect.
            Me(Me.m_dtPipeExtension.ModifiedDateColumn) = System.Convert.DBNull
        End Sub
        
        Public Property LengthTrimmedForWeldPrep() As String
            Get
                Try
                    ' Follows the same cast-and-rethrow pattern as ModifiedDate, so a failed cast
                    ' surfaces as StrongTypingException rather than InvalidCastException.
                    Return CType(Me(Me.m_dtPipeExtension.LengthTrimmedForWeldPrepColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'LengthTrimmedForWeldPrep' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtPipeExtension.LengthTrimmedForWeldPrepColumn) = value
            End Set
        End Property
        
        Public Function IsLengthTrimmedForWeldPrepNull() As Boolean
            Return Me.IsNull(Me.m_dtPipeExtension.LengthTrimmedForWeldPrepColumn)
        End Function
        
        Public Sub SetLengthTrimmedForWeldPrepNull()
            Me(Me.m_dtPipeExtension.LengthTrimmedForWeldPrepColumn) = System.Convert.DBNull
        End Sub
        
        Public Property OperatorName() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPipeExtension.OperatorNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'OperatorName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtPipeExtension.OperatorNameColumn) = value
            End Set
        End Property
        
        Public Function IsOperatorNameNull() As Boolean
            Return Me.IsNull(Me.m_dtPipeExtension.OperatorNameColumn)
        End Function
        
        Public Sub SetOperatorNameNull()
            Me(Me.m_dtPipeExtension.OperatorNameColumn) = System.Convert.DBNull
        End Sub
        
        Public Property FirstPipeNumber() As String
            Get
                Try
                    Return CType(Me(Me.m_dtPipeExtension.FirstPipeNumberColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'FirstPipeNumber' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtPipeExtension.FirstPipeNumberColumn) = value
            End Set
        End Property
        
        Public Function IsFirstPipeNumberNull() As Boolean
            Return Me.IsNull(Me.m_dtPipeExtension.FirstPipeNumberColumn)
        End Function
        
        Public Sub SetFirstPipeNumberNull()
            Me(Me.m_dtPipeExtension.FirstPipeNumberColumn) = System.Convert.DBNull
        End Sub
#End Region
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Friend Class clsDtPipeExtensionRowChangeEventArgs
        Inherits EventArgs
        
        Private eventRow As clsDrPipeExtension
        
        Private eventAction As DataRowAction
        
        ''' <summary>
        ''' Captures the row and action once at construction; both are exposed only through
        ''' read-only properties, so handlers cannot replace them.
        ''' </summary>
        Public Sub New(ByVal row As clsDrPipeExtension, ByVal action As DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As clsDrPipeExtension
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
End Class
