Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet that the GetDataSet/GetRecord members of clsDBPileInstallationRecord fill: one table, "PileInstallationRecord".
''' </summary>
Partial Friend Class clsDsPileInstallationRecord
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "PileInstallationRecord"
        MyBase.Tables.Add(New clsDBPileInstallationRecord.clsDtPileInstallationRecord())
        Me.EndInit()
    End Sub

End Class

Partial Friend NotInheritable Class clsDBPileInstallationRecord

    ''' <summary>
    ''' Typed table over [PileInstallationRecord]: the columns of the SELECTs in clsDBPileInstallationRecord,
    ''' typed as its Insert/Update parameters.
    ''' </summary>
    Friend Class clsDtPileInstallationRecord
        Inherits Global.System.Data.TypedTableBase(Of clsDrPileInstallationRecord)

        Public Sub New()
            MyBase.New()
            Me.TableName = "PileInstallationRecord"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Friend ReadOnly Property RigPlantNumberColumn() As DataColumn
            Get
                Return MyBase.Columns("RigPlantNumber")
            End Get
        End Property

        Friend ReadOnly Property TotalDropCountColumn() As DataColumn
            Get
                Return MyBase.Columns("TotalDropCount")
            End Get
        End Property

        Friend ReadOnly Property DepthToTopOfSoilColumn() As DataColumn
            Get
                Return MyBase.Columns("DepthToTopOfSoil")
            End Get
        End Property

        Friend ReadOnly Property IsCompletedColumn() As DataColumn
            Get
                Return MyBase.Columns("IsCompleted")
            End Get
        End Property

        Friend ReadOnly Property IsOriginalPipeColumn() As DataColumn
            Get
                Return MyBase.Columns("IsOriginalPipe")
            End Get
        End Property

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

        Friend ReadOnly Property PlatformRLColumn() As DataColumn
            Get
                Return MyBase.Columns("PlatformRL")
            End Get
        End Property

        Friend ReadOnly Property TerminationCommentColumn() As DataColumn
            Get
                Return MyBase.Columns("TerminationComment")
            End Get
        End Property

        Friend ReadOnly Property PitchedLengthColumn() As DataColumn
            Get
                Return MyBase.Columns("PitchedLength")
            End Get
        End Property

        Friend ReadOnly Property PitchedLength2Column() As DataColumn
            Get
                Return MyBase.Columns("PitchedLength2")
            End Get
        End Property

        Friend ReadOnly Property PitchedLength3Column() As DataColumn
            Get
                Return MyBase.Columns("PitchedLength3")
            End Get
        End Property

        Friend ReadOnly Property SectionCastDateColumn() As DataColumn
            Get
                Return MyBase.Columns("SectionCastDate")
            End Get
        End Property

        Friend ReadOnly Property SectionCastDate2Column() As DataColumn
            Get
                Return MyBase.Columns("SectionCastDate2")
            End Get
        End Property

        Friend ReadOnly Property SectionCastDate3Column() As DataColumn
            Get
                Return MyBase.Columns("SectionCastDate3")
            End Get
        End Property

        Friend ReadOnly Property SectionNoColumn() As DataColumn
            Get
                Return MyBase.Columns("SectionNo")
            End Get
        End Property

        Friend ReadOnly Property SectionNo2Column() As DataColumn
            Get
                Return MyBase.Columns("SectionNo2")
            End Get
        End Property

        Friend ReadOnly Property SectionNo3Column() As DataColumn
            Get
                Return MyBase.Columns("SectionNo3")
            End Get
        End Property

        Friend ReadOnly Property TempCompressionColumn() As DataColumn
            Get
                Return MyBase.Columns("TempCompression")
            End Get
        End Property

        Friend ReadOnly Property ZoneColumn() As DataColumn
            Get
                Return MyBase.Columns("Zone")
            End Get
        End Property

        Friend ReadOnly Property IsActiveColumn() As DataColumn
            Get
                Return MyBase.Columns("IsActive")
            End Get
        End Property

        Private Sub InitClass()
            With MyBase.Columns
                .Add("PipeRecordID", GetType(Guid))
                .Add("LocationID", GetType(Guid))
                .Add("PipeNumber", GetType(String))
                .Add("PileNumber", GetType(String))
                .Add("FinalSetPer10Blows", GetType(String))
                .Add("FinalSet", GetType(String))
                .Add("VerticalityX", GetType(String))
                .Add("VerticalityY", GetType(String))
                .Add("PipeOffsetX", GetType(String))
                .Add("PipeOffsetY", GetType(String))
                .Add("Comment", GetType(String))
                .Add("OperatorName", GetType(String))
                .Add("Signature", GetType(String))
                .Add("HammerDrop", GetType(String))
                .Add("PipeLength", GetType(String))
                .Add("DrivenLength", GetType(String))
                .Add("RigPlantNumber", GetType(String))
                .Add("TotalDropCount", GetType(String))
                .Add("DepthToTopOfSoil", GetType(String))
                .Add("IsCompleted", GetType(Boolean))
                .Add("IsOriginalPipe", GetType(Boolean))
                .Add("CreatedDate", GetType(Date))
                .Add("ModifiedDate", GetType(Date))
                .Add("PlatformRL", GetType(String))
                .Add("TerminationComment", GetType(String))
                .Add("PitchedLength", GetType(String))
                .Add("PitchedLength2", GetType(String))
                .Add("PitchedLength3", GetType(String))
                .Add("SectionCastDate", GetType(Date))
                .Add("SectionCastDate2", GetType(Date))
                .Add("SectionCastDate3", GetType(Date))
                .Add("SectionNo", GetType(String))
                .Add("SectionNo2", GetType(String))
                .Add("SectionNo3", GetType(String))
                .Add("TempCompression", GetType(String))
                .Add("Zone", GetType(String))
                .Add("IsActive", GetType(Boolean))
            End With
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrPileInstallationRecord(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrPileInstallationRecord)
        End Function

    End Class

End Class
