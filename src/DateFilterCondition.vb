''' <summary>
''' A grid row filter condition on a date column that compares the day only, so a date picked
''' from the filter drop-down (a short date) matches every record of that day whatever its time.
''' </summary>
Public Class DateFilterCondition
    Inherits Infragistics.Win.UltraWinGrid.FilterCondition

    Public Sub New(ByVal source As Infragistics.Win.UltraWinGrid.FilterCondition)
        MyBase.New(source)
    End Sub

    Public Overrides Function MeetsCriteria(ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow) As Boolean
        Dim cellValue As Object = row.Cells(Me.Column.Key).Value

        ' Blank cells and non-date values are left to the ordinary comparison.
        If Not (TypeOf cellValue Is Date AndAlso TypeOf Me.CompareValue Is Date) Then
            Return MyBase.MeetsCriteria(row)
        End If

        Dim isSameDay As Boolean = (CDate(cellValue).Date = CDate(Me.CompareValue).Date)
        If Me.ComparisionOperator = Infragistics.Win.UltraWinGrid.FilterComparisionOperator.NotEquals Then
            Return Not isSameDay
        End If
        Return isSameDay
    End Function

End Class
