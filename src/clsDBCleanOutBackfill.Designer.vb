Option Strict Off
Option Explicit On

Partial Friend NotInheritable Class clsDBCleanOutBackfill

    ''' <summary>
    ''' Typed table over [CleanOutBackfill]: the columns of the SELECTs in clsDBCleanOutBackfill,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtCleanOutBackfill
        Inherits Global.System.Data.TypedTableBase(Of clsDrCleanOutBackfill)

        Public Sub New()
            MyBase.New()
            Me.TableName = "CleanOutBackfill"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Takes the settings of a table that clsDsCleanOutBackfill reads back; its columns come with
        ''' the data.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' This table keeps no column fields, so there is nothing to bind.
        ''' </summary>
        Friend Sub InitVars()
        End Sub

        Private Sub InitClass()
            With MyBase.Columns
                .Add("CleanOutBackfillID", GetType(Guid))
                .Add("PileNumber", GetType(String))
                .Add("LocationID", GetType(Guid))
                .Add("SpecifiedLength", GetType(String))
                .Add("ActualLength", GetType(String))
                .Add("ProcessDate", GetType(Date))
                .Add("DrillRigNo", GetType(String))
                .Add("Spoil", GetType(String))
                .Add("OperatorName", GetType(String))
                .Add("CreatedDate", GetType(Date))
                .Add("ModifiedDate", GetType(Date))
                .Add("PlugDepthBefore", GetType(String))
                .Add("PlugDepthAfter", GetType(String))
                .Add("Comment", GetType(String))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrCleanOutBackfill(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrCleanOutBackfill)
        End Function

    End Class

    Friend Class clsDrCleanOutBackfill
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

    ''' <summary>
    ''' Event data type named by clsDsCleanOutBackfill's row-change delegate.
    ''' </summary>
    Friend Class clsDtCleanOutBackfillRowChangeEventArgs
        Inherits EventArgs
    End Class

End Class
