' Typed row and change-event data for a non-conformance table. Each row caches its owning table
' once and reaches its columns through it to read, write, test and clear date values. The event
' arguments pair a row with the DataRowAction that changed it.
Option Strict Off
Option Explicit On


Partial Friend NotInheritable Class clsDBNonConformance

#Region "Class Definitions"

    Partial Friend Class clsDrNonConformance
        Inherits System.Data.DataRow
        
        ''' <summary>
        ''' Set once in the constructor, and every accessor below resolves columns through it.
        ''' </summary>
        Private m_dtNonConformance As clsDtNonConformance

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast throws unless the row is built by a clsDtNonConformance table.
            Me.m_dtNonConformance = CType(Me.Table, clsDtNonConformance)
        End Sub

        Public Sub SetCreatedDateNull()
            Me(Me.m_dtNonConformance.CreatedDateColumn) = System.Convert.DBNull
        End Sub
        
        Public Property ModifiedDate() As Date
            Get
                Try 
                    ' A DBNull cell fails this cast. The catch rethrows it as
                    ' StrongTypingException, so callers test IsModifiedDateNull before reading.
                    Return CType(Me(Me.m_dtNonConformance.ModifiedDateColumn),Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dtNonConformance.ModifiedDateColumn) = value
            End Set
        End Property
        
        Public Function IsModifiedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtNonConformance.ModifiedDateColumn)
        End Function
        
        Public Sub SetModifiedDateNull()
            ' After this, IsModifiedDateNull returns True and the ModifiedDate getter throws.
            Me(Me.m_dtNonConformance.ModifiedDateColumn) = System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Friend Class clsDtNonConformanceRowChangeEventArgs
        Inherits System.EventArgs
        
        Private eventRow As clsDrNonConformance
        
        Private eventAction As System.Data.DataRowAction
        
        ''' <summary>
        ''' Keeps both values as given; the read-only properties below return them unchanged.
        ''' </summary>
        Public Sub New(ByVal row As clsDrNonConformance, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As clsDrNonConformance
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
        
    End Class

#End Region

End Class
