Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBPipeTransaction fill: one table, "PipeTransaction".
''' </summary>
Partial Friend Class clsDsPipeTransaction
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "PipeTransaction"
        MyBase.Tables.Add(New clsDBPipeTransaction.clsDtPipeTransaction())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBPipeTransaction

    ''' <summary>
    ''' Typed table over [PipeTransaction]: the columns of the SELECTs in clsDBPipeTransaction,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtPipeTransaction
        Inherits Global.System.Data.TypedTableBase(Of clsDrPipeTransaction)

        Public Sub New()
            MyBase.New()
            Me.TableName = "PipeTransaction"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Private Sub InitClass()
            With MyBase.Columns
                .Add("PipeTransactionID", GetType(Guid))
                .Add("ConnoteNo", GetType(String))
                .Add("PipeNumber", GetType(String))
                .Add("TransactionType", GetType(String))
                .Add("SourceLocationID", GetType(Guid))
                .Add("DestinationLocationID", GetType(Guid))
                .Add("PipeCondition", GetType(String))
                .Add("TransactionDescription", GetType(String))
                .Add("ModeOfFailure", GetType(String))
                .Add("UserID", GetType(Guid))
                .Add("TransactionDate", GetType(Date))
                .Add("TransactionUTCDate", GetType(Date))
                .Add("SyncedUTCDate", GetType(Date))
                .Add("LocationID", GetType(Guid))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrPipeTransaction(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrPipeTransaction)
        End Function

    End Class

    Friend Class clsDrPipeTransaction
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
