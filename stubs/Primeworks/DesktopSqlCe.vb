' Stand-in for Primeworks.DesktopSqlCe, which reaches a SQL Server CE database on a Windows Mobile
' device from the desktop. Its licence check stays in force: this stand-in accepts no licence
' key, so a connection never opens and every call that needs one fails.
Namespace Primeworks.DesktopSqlCe

    Public Class License
        Private ReadOnly m_strLicensee As String

        Public Sub New(ByVal licensee As String, ByVal key As String)
            m_strLicensee = licensee
        End Sub

        ''' <summary>No key is accepted: the reason why, for the refusal.</summary>
        Friend ReadOnly Property Refusal As String
            Get
                Return "The DesktopSqlCe licence key given for '" & m_strLicensee & "' is not valid. A valid licence is needed to open a connection."
            End Get
        End Property
    End Class

    Public Class SqlCeException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements IDisposable

        Public Sub New(ByVal connectionString As String)
        End Sub

        Public Property License As License

        ''' <summary>Refuses without a valid licence, which no key gives.</summary>
        Public Sub Open()
            If License Is Nothing Then Throw New SqlCeException("No DesktopSqlCe licence was given. A valid licence is needed to open a connection.")
            Throw New SqlCeException(License.Refusal)
        End Sub

        Public ReadOnly Property SqlCeDatabase As SqlCeDatabase
            Get
                Throw NotOpen()
            End Get
        End Property

        ''' <summary>Open never succeeds, so nothing that needs an open connection can run.</summary>
        Friend Shared Function NotOpen() As SqlCeException
            Return New SqlCeException("The connection is not open: it opens only with a valid DesktopSqlCe licence.")
        End Function

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeDatabase
        Friend Sub New()
        End Sub
        Public Sub Open()
        End Sub
        Public Sub LoadSchema()
        End Sub
        Public Sub Close()
        End Sub
    End Class

    Public Class SqlCeCommand
        Implements IDisposable

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Property CommandText As String
        Public Property Connection As SqlCeConnection

        Public Function ExecuteNonQuery() As Integer
            Throw SqlCeConnection.NotOpen()
        End Function

        Public Function ExecuteScalar() As Object
            Throw SqlCeConnection.NotOpen()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Public Sub New(ByVal selectCommandText As String, ByVal connection As SqlCeConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Throw SqlCeConnection.NotOpen()
        End Function
    End Class

    Public Class SqlCeBatchInsert
        Implements IDisposable

        Public Sub New(ByVal database As SqlCeDatabase)
        End Sub
        Public Sub Open(ByVal tableName As String)
            Throw SqlCeConnection.NotOpen()
        End Sub
        Public Sub Execute(ByVal reader As IDataReader)
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
