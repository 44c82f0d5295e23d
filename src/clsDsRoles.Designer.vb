Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBRoles fill: one table, "Roles".
''' </summary>
Partial Friend Class clsDsRoles
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "Roles"
        MyBase.Tables.Add(New clsDBRoles.clsDtRoles())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBRoles

    ''' <summary>
    ''' Typed table over [Roles]: the columns of the SELECTs in clsDBRoles,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtRoles
        Inherits Global.System.Data.TypedTableBase(Of clsDrRoles)

        Public Sub New()
            MyBase.New()
            Me.TableName = "Roles"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Private Sub InitClass()
            With MyBase.Columns
                .Add("RoleID", GetType(Guid))
                .Add("Description", GetType(String))
                .Add("SortOrder", GetType(Short))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrRoles(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrRoles)
        End Function

    End Class

    Friend Class clsDrRoles
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
