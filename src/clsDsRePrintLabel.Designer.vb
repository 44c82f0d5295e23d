Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBRePrintLabel fill: one table, "RePrintLabel".
''' </summary>
Partial Friend Class clsDsRePrintLabel
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "RePrintLabel"
        MyBase.Tables.Add(New clsDBRePrintLabel.clsDtRePrintLabel())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBRePrintLabel

    ''' <summary>
    ''' Typed table over [RePrintLabel]: the columns of the SELECTs in clsDBRePrintLabel,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtRePrintLabel
        Inherits Global.System.Data.TypedTableBase(Of clsDrRePrintLabel)

        Public Sub New()
            MyBase.New()
            Me.TableName = "RePrintLabel"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Private Sub InitClass()
            With MyBase.Columns
                .Add("RePrintLabelID", GetType(Guid))
                .Add("PipeNumber", GetType(String))
                .Add("LocationID", GetType(Guid))
                .Add("OperatorName", GetType(String))
                .Add("ErrorPrinting", GetType(Boolean))
                .Add("CreatedDate", GetType(Date))
                .Add("ModifiedDate", GetType(Date))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrRePrintLabel(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrRePrintLabel)
        End Function

    End Class

    Friend Class clsDrRePrintLabel
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
