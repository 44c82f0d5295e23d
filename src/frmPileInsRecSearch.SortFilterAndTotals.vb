' Supplies the sorting, filtering and totals behaviour of a pile record search grid and its area
' controls. MySortComparer orders grid cells by the PileNo text of their rows. The filter handlers
' wrap date filter conditions and rebuild the date drop-down with one entry per day, and
' lblTotalRecord shows the count of rows left after filtering. The area checklist treats item 0 as
' a toggle for all items, and the show-total handler compares each area's verified count with the
' schedule's pile count.
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmPileInsRecSearch
    Inherits System.Windows.Forms.Form


    Private Class MySortComparer
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As [Object], ByVal y As [Object]) As Integer Implements System.Collections.IComparer.Compare

            'reference for the sort customization : http://objectmix.com/vb/348868-custom-sorting-infragistics-grid.html


            Dim xCell As Infragistics.Win.UltraWinGrid.UltraGridCell = DirectCast(x, Infragistics.Win.UltraWinGrid.UltraGridCell)
            Dim yCell As Infragistics.Win.UltraWinGrid.UltraGridCell = DirectCast(y, Infragistics.Win.UltraWinGrid.UltraGridCell)
            ' Whichever column's cells are passed in, the comparison always uses the PileNo cell
            ' of the same row.
            xCell = xCell.Row.Cells("PileNo")
            yCell = yCell.Row.Cells("PileNo")

            Dim xValue As String
            Dim yValue As String

            xValue = xCell.Value.ToString()
            yValue = yCell.Value.ToString()

            ' This is a plain case-insensitive text comparison, not a numeric one, so "p10" sorts
            ' before "P2" because '1' comes before '2'.
            Return String.Compare(xValue, yValue, True)
            'True = ignore case.

        End Function

    End Class 'End of MySortComparer


    Private Sub dgView_BeforeRowFilterChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowFilterChangedEventArgs)
        ' Only date columns are changed. The conditions are taken as an array before Clear, then
        ' each one is re-added as a DateFilterCondition in the same order.
        If e.NewColumnFilter.Column.DataType Is GetType(Date) Then
            Dim conditions As Object() = e.NewColumnFilter.FilterConditions.All
            e.NewColumnFilter.FilterConditions.Clear()
            For i As Integer = 0 To conditions.Length - 1
                Dim condition As FilterCondition = DirectCast(conditions(i), FilterCondition)
                e.NewColumnFilter.FilterConditions.Add(New DateFilterCondition(condition))
            Next
        End If
    End Sub


    Private Sub dgView_AfterRowFilterDropDownPopulate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterRowFilterDropDownPopulateEventArgs)
        If e.Column.DataType Is GetType(Date) Then
            ' The items are copied out, the list is cleared, and the list is rebuilt from the
            ' copy.
            Dim origItems(e.ValueList.ValueListItems.Count - 1) As Infragistics.Win.ValueListItem
            e.ValueList.ValueListItems.CopyTo(origItems, 0)
            e.ValueList.ValueListItems.Clear()

            For i As Integer = 0 To origItems.Length - 1

                ' Items at indexes 0 to 3 are kept unchanged. Later items become date-only values
                ' shown as dd/MM/yyyy, so 05/03/2021 08:00 and 05/03/2021 14:00 collapse into one
                ' entry.
                If i > 3 Then
                    'Insert items above index 3, skipping duplicates

                    Dim dateText As String = DirectCast(origItems(i).DataValue, Date).ToString("dd/MM/yyyy")
                    Dim newItem As New Infragistics.Win.ValueListItem(DirectCast(origItems(i).DataValue, Date).Date, dateText)

                    ' The duplicate check compares display text against every item already added,
                    ' including the first four.
                    If e.ValueList.ValueListItems.All.Where(Function(item) DirectCast(item, Infragistics.Win.ValueListItem).DisplayText.Equals(dateText)).Count = 0 Then
                        e.ValueList.ValueListItems.Add(newItem)
                    End If
                Else
                    e.ValueList.ValueListItems.Add(origItems(i))
                End If
            Next
        End If
    End Sub


    Private Sub dgView_AfterRowFilterChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterRowFilterChangedEventArgs)

        ' FilteredInRowCount counts only the rows that pass the current filters.
        lblTotalRecord.Text = gridView.Rows.FilteredInRowCount.ToString()

    End Sub


    ''' <summary>
    ''' Handle the click all event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboPileArea_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Clicking item 0 reverses its current check state and copies the new state to every other
        ' item. Clicking any other item unchecks item 0.
        Dim selectedIndex As Integer = cboPileArea.SelectedIndex
        If selectedIndex = 0 Then
            Dim setCheckState As CheckState = cboPileArea.GetItemCheckState(selectedIndex)
            If setCheckState = CheckState.Checked Then
                setCheckState = CheckState.Unchecked
            Else
                setCheckState = CheckState.Checked
            End If

            For i As Integer = 1 To cboPileArea.Items.Count - 1
                cboPileArea.SetItemCheckState(i, setCheckState)
            Next

        Else
            cboPileArea.SetItemCheckState(0, CheckState.Unchecked)
        End If


    End Sub

    Private Sub btnShowTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Each entry is "area=verified" and matches the lvAreaSummary item at the same index.
        ' Entries without '=' are skipped.
        If m_listAreaSummary.Count > 0 Then
            Dim dtTableData As DataTable = clsDBPileSchedule.GetAllPileNumberList()

            If dtTableData.Rows.Count > 0 Then
                For i As Integer = 0 To m_listAreaSummary.Count - 1
                    Dim str = m_listAreaSummary(i)

                    Dim items() As String = str.Split(New Char() {"="c})
                    If items.Count > 1 Then


                        lvAreaSummary.Items(i).ForeColor = System.Drawing.Color.Black

                        Dim strArea = items(0)
                        Dim strVerify As String = items(1)

                        ' Quotes are doubled for the filter expression, so O'Neil becomes
                        ' 'O''Neil'. The result is the number of schedule rows in that area.
                        Dim strNo As String = CStr(dtTableData.Compute("Count(PileArea)", "PileArea = '" & strArea.Replace("'", "''") & "'"))

                        lvAreaSummary.Items(i).Text = strArea & "=" & strVerify & " of " & strNo

                        ' The check compares trimmed text, so with "5" of "7" the item is shown in
                        ' red.
                        If Not strVerify.Trim = strNo.Trim Then
                            lvAreaSummary.Items(i).ForeColor = System.Drawing.Color.Red
                        End If

                    End If
                Next
            End If
        End If

    End Sub

    Private Sub chkIndicatorPile_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' While the indicator box is checked, the area, total, summary and driven-type controls
        ' are all disabled.
        cboPileArea.Enabled = Not chkIndicatorPile.Checked
        btnShowTotal.Enabled = Not chkIndicatorPile.Checked
        lvAreaSummary.Enabled = Not chkIndicatorPile.Checked
        cboDrivenType.Enabled = Not chkIndicatorPile.Checked

    End Sub
End Class
