Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBmWelder fill: one table, "mWelder".
''' </summary>
Partial Friend Class clsDsmWelder
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "mWelder"
        MyBase.Tables.Add(New clsDBmWelder.clsDtmWelder())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBmWelder

    ''' <summary>
    ''' Typed table over [mWelder]: the columns of the SELECTs in clsDBmWelder,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtmWelder
        Inherits Global.System.Data.TypedTableBase(Of clsDrmWelder)

        Public Sub New()
            MyBase.New()
            Me.TableName = "mWelder"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Private Sub InitClass()
            With MyBase.Columns
                .Add("WelderID", GetType(Guid))
                .Add("WelderName", GetType(String))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrmWelder(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrmWelder)
        End Function

    End Class

    Friend Class clsDrmWelder
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
