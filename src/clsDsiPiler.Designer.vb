Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBiPiler fill: one table, "iPiler".
''' </summary>
Partial Friend Class clsDsiPiler
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "iPiler"
        MyBase.Tables.Add(New clsDBiPiler.clsDtiPiler())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBiPiler

    ''' <summary>
    ''' Typed table over [iPiler]: the columns of the SELECTs in clsDBiPiler,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtiPiler
        Inherits Global.System.Data.TypedTableBase(Of clsDriPiler)

        Public Sub New()
            MyBase.New()
            Me.TableName = "iPiler"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Private Sub InitClass()
            With MyBase.Columns
                .Add("iPilerID", GetType(Guid))
                .Add("JobNumber", GetType(String))
                .Add("JobName", GetType(String))
                .Add("JobPosition", GetType(String))
                .Add("MachineName", GetType(String))
                .Add("HammerWeight", GetType(String))
                .Add("PileNumber", GetType(String))
                .Add("StartTme", GetType(Date))
                .Add("PilingTime", GetType(Date))
                .Add("Length", GetType(String))
                .Add("Diameter", GetType(String))
                .Add("Manufacturer", GetType(String))
                .Add("BlowXMLData", GetType(String))
                .Add("Comment", GetType(String))
                .Add("BlowNro", GetType(String))
                .Add("PileLevel", GetType(String))
                .Add("LocCoordsX", GetType(String))
                .Add("LocCoordsY", GetType(String))
                .Add("CreatedDate", GetType(Date))
                .Add("ModifiedDate", GetType(Date))
                .Add("IsActive", GetType(Boolean))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDriPiler(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDriPiler)
        End Function

    End Class

    Friend Class clsDriPiler
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

End Class
