Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBPipe fill: one table, "Pipe".
''' </summary>
Partial Friend Class clsDsPipe
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "Pipe"
        MyBase.Tables.Add(New clsDBPipe.clsDtPipe())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBPipe

    ''' <summary>
    ''' Typed table over [Pipe]: the columns of the SELECTs in clsDBPipe,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtPipe
        Inherits Global.System.Data.TypedTableBase(Of clsDrPipe)

        Public Sub New()
            MyBase.New()
            Me.TableName = "Pipe"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Private Sub InitClass()
            With MyBase.Columns
                .Add("PipeID", GetType(Guid))
                .Add("PipeNumber", GetType(String))
                .Add("ConnoteNo", GetType(String))
                .Add("HeatNo", GetType(String))
                .Add("CoilNo", GetType(String))
                .Add("PipeDiameter", GetType(String))
                .Add("WallThickness", GetType(String))
                .Add("Length", GetType(String))
                .Add("Remark", GetType(String))
                .Add("CoatingLength", GetType(String))
                .Add("DrivingBands", GetType(Boolean))
                .Add("ProductionDate", GetType(String))
                .Add("ManufacturedBy", GetType(String))
                .Add("CreatedDate", GetType(Date))
                .Add("ModifiedDate", GetType(Date))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrPipe(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrPipe)
        End Function

    End Class

    Friend Class clsDrPipe
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
