Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBmWeldBatch fill: one table, "mWeldBatch".
''' </summary>
Partial Friend Class clsDsmWeldBatch
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "mWeldBatch"
        MyBase.Tables.Add(New clsDBmWeldBatch.clsDtmWeldBatch())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBmWeldBatch

    ''' <summary>
    ''' Typed table over [mWeldBatch]: the columns of the SELECTs in clsDBmWeldBatch,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtmWeldBatch
        Inherits Global.System.Data.TypedTableBase(Of clsDrmWeldBatch)

        Public Sub New()
            MyBase.New()
            Me.TableName = "mWeldBatch"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Private Sub InitClass()
            With MyBase.Columns
                .Add("WeldBatchID", GetType(Guid))
                .Add("WeldBatchName", GetType(String))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrmWeldBatch(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrmWeldBatch)
        End Function

    End Class

    Friend Class clsDrmWeldBatch
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
