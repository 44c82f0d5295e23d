Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBPreDrilling fill: one table, "PreDrilling".
''' </summary>
Partial Friend Class clsDsPreDrilling
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "PreDrilling"
        MyBase.Tables.Add(New clsDBPreDrilling.clsDtPreDrilling())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBPreDrilling

    ''' <summary>
    ''' Typed table over [PreDrilling]: the columns of the SELECTs in clsDBPreDrilling,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtPreDrilling
        Inherits Global.System.Data.TypedTableBase(Of clsDrPreDrilling)

        Public Sub New()
            MyBase.New()
            Me.TableName = "PreDrilling"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Private Sub InitClass()
            With MyBase.Columns
                .Add("PreDrillingID", GetType(Guid))
                .Add("LocationID", GetType(Guid))
                .Add("PileNumber", GetType(String))
                .Add("RigNo", GetType(String))
                .Add("TargetDepth", GetType(String))
                .Add("ActualDepth", GetType(String))
                .Add("AugerDiameter", GetType(String))
                .Add("Spoil", GetType(String))
                .Add("CreatedDate", GetType(Date))
                .Add("ModifiedDate", GetType(Date))
                .Add("Zone", GetType(String))
                .Add("IsActive", GetType(Boolean))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrPreDrilling(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrPreDrilling)
        End Function

    End Class

    Friend Class clsDrPreDrilling
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
