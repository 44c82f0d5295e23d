Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBPileReStrike fill: one table, "PileReStrike".
''' </summary>
Partial Friend Class clsDsPileReStrike
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "PileReStrike"
        MyBase.Tables.Add(New clsDBPileReStrike.clsDtPileReStrike())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBPileReStrike

    ''' <summary>
    ''' Typed table over [PileReStrike]: the columns of the SELECTs in clsDBPileReStrike,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtPileReStrike
        Inherits Global.System.Data.TypedTableBase(Of clsDrPileReStrike)

        Public Sub New()
            MyBase.New()
            Me.TableName = "PileReStrike"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Private Sub InitClass()
            With MyBase.Columns
                .Add("PileReStrikeID", GetType(Guid))
                .Add("PileNumber", GetType(String))
                .Add("LocationID", GetType(Guid))
                .Add("RigPlantNumber", GetType(String))
                .Add("HammerDrop", GetType(String))
                .Add("TotalDropCount", GetType(String))
                .Add("ReStrikeMovement", GetType(String))
                .Add("OperatorName", GetType(String))
                .Add("OperationDate", GetType(Date))
                .Add("CreatedDate", GetType(Date))
                .Add("ModifiedDate", GetType(Date))
                .Add("Zone", GetType(String))
                .Add("IsActive", GetType(Boolean))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrPileReStrike(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrPileReStrike)
        End Function

    End Class

    Friend Class clsDrPileReStrike
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
