Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBNonConformance fill: one table, "NonConformance".
''' </summary>
Partial Friend Class clsDsNonConformance
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "NonConformance"
        MyBase.Tables.Add(New clsDBNonConformance.clsDtNonConformance())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBNonConformance

    ''' <summary>
    ''' Typed table over [NonConformance]: the columns of the SELECTs in clsDBNonConformance,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtNonConformance
        Inherits Global.System.Data.TypedTableBase(Of clsDrNonConformance)

        Public Sub New()
            MyBase.New()
            Me.TableName = "NonConformance"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Friend ReadOnly Property CreatedDateColumn() As DataColumn
            Get
                Return MyBase.Columns("CreatedDate")
            End Get
        End Property

        Friend ReadOnly Property ModifiedDateColumn() As DataColumn
            Get
                Return MyBase.Columns("ModifiedDate")
            End Get
        End Property

        Private Sub InitClass()
            With MyBase.Columns
                .Add("NCRID", GetType(Guid))
                .Add("LocationID", GetType(Guid))
                .Add("PileNumber", GetType(String))
                .Add("NCRRefPre", GetType(String))
                .Add("NCRRefSuf", GetType(String))
                .Add("NCRCategory", GetType(String))
                .Add("NCRDescription", GetType(String))
                .Add("NCRPhotoPath", GetType(String))
                .Add("RemedialType", GetType(String))
                .Add("RemedialDetails", GetType(String))
                .Add("RootCause", GetType(String))
                .Add("PreventativeDetails", GetType(String))
                .Add("NCRBy", GetType(String))
                .Add("NCRSignature", GetType(String))
                .Add("NCRDate", GetType(Date))
                .Add("NCRCloseOutBy", GetType(String))
                .Add("NCRCloseOutSignature", GetType(String))
                .Add("NCRCloseOutDate", GetType(Date))
                .Add("CreatedDate", GetType(Date))
                .Add("ModifiedDate", GetType(Date))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrNonConformance(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrNonConformance)
        End Function

    End Class

End Class
