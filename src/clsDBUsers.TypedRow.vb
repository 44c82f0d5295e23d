' Strongly typed access to user-table rows: clsDrUsers wraps each column of a DataRow in a typed
' property, and clsDtUsersRowChangeEventArgs carries a changed row together with its
' DataRowAction. Each column follows the same pattern: a getter that casts the cell, a setter that
' writes through the DataRow indexer, an Is...Null test and a Set...Null method. The column
' objects all come from the row's m_dtUsers table, so that reference must be set before any
' property is used.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data

Partial Friend NotInheritable Class clsDBUsers

#Region " Class clsDrUsers "

    Partial Friend Class clsDrUsers
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Get or set the position description
        ''' </summary>
        Public Property PositionDescription() As String
            Get
                ' If the cast fails with InvalidCastException, which a DBNull cell causes, it is
                ' rethrown as StrongTypingException with the original exception as inner
                ' exception. The message blames DBNull for any cast failure and names the table
                ' 'dtDataTable'.
                Try
                    Return CType(Me(Me.m_dtUsers.PositionDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PositionDescription' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                ' Writing through the DataRow indexer lets the DataTable track the edit, so an
                ' Unchanged row becomes Modified and the old value stays available as the Original
                ' version.
                Me(Me.m_dtUsers.PositionDescriptionColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Callers should check this before reading PositionDescription, because the getter throws
        ''' on a null cell instead of returning Nothing.
        ''' </summary>
        Public Function IsPositionDescriptionNull() As Boolean
            Return Me.IsNull(Me.m_dtUsers.PositionDescriptionColumn)
        End Function

        Public Sub SetPositionDescriptionNull()
            ' Convert.DBNull is DBNull.Value, so the cell holds a database null; after this call
            ' the Is...Null method returns True and the getter throws.
            Me(Me.m_dtUsers.PositionDescriptionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Get or set the is active flag
        ''' </summary>
        Public Property IsActive() As Boolean
            Get
                Try
                    ' Same pattern as PositionDescription; a null flag makes the getter throw
                    ' rather than return False, so test IsIsActiveNull first when the column may
                    ' be empty.
                    Return CType(Me(Me.m_dtUsers.IsActiveColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'IsActive' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_dtUsers.IsActiveColumn) = Value
            End Set
        End Property

        Public Function IsIsActiveNull() As Boolean
            Return Me.IsNull(Me.m_dtUsers.IsActiveColumn)
        End Function

        Public Sub SetIsActiveNull()
            Me(Me.m_dtUsers.IsActiveColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Get or set the date and time the record was created.
        ''' </summary>
        Public Property CreatedDate() As Date
            Get
                Try
                    ' A null date throws here too; there is no fallback value such as
                    ' Date.MinValue.
                    Return CType(Me(Me.m_dtUsers.CreatedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_dtUsers.CreatedDateColumn) = Value
            End Set
        End Property

        Public Function IsCreatedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtUsers.CreatedDateColumn)
        End Function

        Public Sub SetCreatedDateNull()
            Me(Me.m_dtUsers.CreatedDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Get or set the date and time the record was last changed.
        ''' </summary>
        Public Property ModifiedDate() As Date
            Get
                Try
                    ' ModifiedDate is set only by whoever calls this setter; nothing in this class
                    ' updates it on edits.
                    Return CType(Me(Me.m_dtUsers.ModifiedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ModifiedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_dtUsers.ModifiedDateColumn) = Value
            End Set
        End Property

        Public Function IsModifiedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtUsers.ModifiedDateColumn)
        End Function

        Public Sub SetModifiedDateNull()
            Me(Me.m_dtUsers.ModifiedDateColumn) = System.Convert.DBNull
        End Sub

    End Class

#End Region

#Region " Class clsDtUsersRowChangeEvent "

    ''' <summary>
    ''' Row changes
    ''' </summary>
    Friend Class clsDtUsersRowChangeEventArgs
        Inherits EventArgs
        Private eventRow As clsDrUsers
        Private eventAction As DataRowAction

        ''' <summary>
        ''' The row and action are fixed at construction and exposed only through read-only
        ''' properties, so handlers cannot swap them.
        ''' </summary>
        Public Sub New(ByVal row As clsDrUsers, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Get the row
        ''' </summary>
        Public ReadOnly Property Row() As clsDrUsers
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Get the data row action
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                ' Tells handlers what happened to the row, for example Add, Change or Delete.
                Return Me.eventAction
            End Get
        End Property
    End Class

#End Region

End Class
