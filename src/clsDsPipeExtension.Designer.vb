Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBPipeExtension fill: one table, "PipeExtension".
''' </summary>
Partial Friend Class clsDsPipeExtension
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "PipeExtension"
        MyBase.Tables.Add(New clsDBPipeExtension.clsDtPipeExtension())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBPipeExtension

    ''' <summary>
    ''' Typed table over [PipeExtension]: the columns of the SELECTs in clsDBPipeExtension,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtPipeExtension
        Inherits Global.System.Data.TypedTableBase(Of clsDrPipeExtension)

        Public Sub New()
            MyBase.New()
            Me.TableName = "PipeExtension"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Friend ReadOnly Property ModifiedDateColumn() As DataColumn
            Get
                Return MyBase.Columns("ModifiedDate")
            End Get
        End Property

        Friend ReadOnly Property LengthTrimmedForWeldPrepColumn() As DataColumn
            Get
                Return MyBase.Columns("LengthTrimmedForWeldPrep")
            End Get
        End Property

        Friend ReadOnly Property OperatorNameColumn() As DataColumn
            Get
                Return MyBase.Columns("OperatorName")
            End Get
        End Property

        Friend ReadOnly Property FirstPipeNumberColumn() As DataColumn
            Get
                Return MyBase.Columns("FirstPipeNumber")
            End Get
        End Property

        Private Sub InitClass()
            With MyBase.Columns
                .Add("PipeExtensionID", GetType(Guid))
                .Add("PipeRecordID", GetType(Guid))
                .Add("PileNumber", GetType(String))
                .Add("PipeNumber", GetType(String))
                .Add("LocationID", GetType(Guid))
                .Add("Length", GetType(String))
                .Add("Signature", GetType(String))
                .Add("CreatedDate", GetType(Date))
                .Add("ModifiedDate", GetType(Date))
                .Add("LengthTrimmedForWeldPrep", GetType(String))
                .Add("OperatorName", GetType(String))
                .Add("FirstPipeNumber", GetType(String))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrPipeExtension(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrPipeExtension)
        End Function

    End Class

End Class
