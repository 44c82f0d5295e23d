''' <summary>
''' Lets a user pick a pile area and an optional diameter, lists the matching piles in a grid, and
''' moves the grid selection with press-and-hold up and down buttons. Load fills both pickers with a
''' "Select..." row at index 0, and the search treats index 0 as no choice. Holding a button steps
''' once at once, then the button's timer keeps stepping while m_blnMouseDown stays True; releasing
''' clears the flag, and the next tick turns the timer off. After each step ScrollGrid re-centres
''' the view, and subclasses can change the data source by overriding GetAreaList and GetPileList.
''' </summary>
Public Class ucTabletPileList

    Dim m_strPileNumber As String = ""
    Dim m_strPileArea As String = ""
    Public Property PileArea() As String
        Get
            ' The getter reads the combo box rather than m_strPileArea, and returns an empty
            ' string while the grid has no rows.
            If myGrid.RowCount > 0 Then
                Return cboPileArea.Text
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As String)
            m_strPileArea = value
        End Set
    End Property
    Public Property PileNumber() As String
        Get
            If myGrid.RowCount > 0 Then
                ' Reads the "Pile Number" cell of the first selected row, so a row must be
                ' selected whenever the grid has rows.
                Return CStr(myGrid.SelectedRows(0).Cells("Pile Number").Value)
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As String)
            m_strPileNumber = value
        End Set
    End Property

    Private Sub ScrollGrid()
        Dim iMiddleRow As Integer
        ' CInt rounds halves to even, so 9 displayed rows give 4 and 5 rows give 2.
        iMiddleRow = CInt(myGrid.DisplayedRowCount(False) / 2)
        ' Leaves the view alone only when the selection is already in the middle band. With the
        ' first displayed row 10 and 9 rows shown, that band is just row 14.
        If myGrid.FirstDisplayedScrollingRowIndex + iMiddleRow <= myGrid.SelectedRows(0).Index AndAlso myGrid.FirstDisplayedScrollingRowIndex + myGrid.DisplayedRowCount(False) - iMiddleRow > myGrid.SelectedRows(0).Index Then
            Return
        End If
        Dim newFirstRowIndex As Integer = myGrid.SelectedRows(0).Index
        ' Keep the first index >= 0
        newFirstRowIndex = Math.Max(newFirstRowIndex - iMiddleRow, 0)
        myGrid.FirstDisplayedScrollingRowIndex = newFirstRowIndex
    End Sub

    Private Sub ucTabletPileList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblPileDiameterTitle.Text = g_strLabelDiameter

            Dim dtblPileAreaList As DataTable
            Dim rowShow As DataRow
            dtblPileAreaList = GetAreaList()
            rowShow = dtblPileAreaList.NewRow
            ' Column 0 of the placeholder row gets "Select...", so index 0 of the picker is never
            ' a real area.
            rowShow(0) = "Select..."
            dtblPileAreaList.Rows.InsertAt(rowShow, 0)
            cboPileArea.DataSource = dtblPileAreaList
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"

            If dtblPileAreaList.Rows.Count > 0 Then
                cboPileArea.SelectedIndex = 0

                Dim dtblPileDiameterList As DataTable
                Dim iRow As DataRow

                ' The diameter picker gets the same "Select..." placeholder at index 0.
                dtblPileDiameterList = clsDBPileSchedule.GetPileDiameterList

                iRow = dtblPileDiameterList.NewRow
                iRow(0) = "Select..."
                dtblPileDiameterList.Rows.InsertAt(iRow, 0)
                cboPileDiameter.DataSource = dtblPileDiameterList
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"
                cboPileDiameter.SelectedIndex = 0
            End If

        Catch myEx As Exception
            ShowMsg(myEx.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim dtblPileList As DataTable
        Dim strPileNumber As String = ""
        Dim strPileDiameter As String = ""

        ' Each search starts by clearing the stored pile number.
        m_strPileNumber = ""

        strPileNumber = ""
        strPileDiameter = ""

        ' An area is required, because index 0 is the placeholder.
        If cboPileArea.SelectedIndex > 0 Then
            strPileNumber += cboPileArea.Text
        Else
            ShowMsg("Please select at least one area!")
            Exit Sub
        End If


        ' The filter is the area text, then the trimmed typed number, then "%". For example, area
        ' "A" and typed "01" give "A01%".
        strPileNumber += txtPileNumber.Text.Trim

        ' When the diameter placeholder is selected, an empty diameter string is passed to
        ' GetPileList.
        If cboPileDiameter.SelectedIndex > 0 Then
            strPileDiameter = cboPileDiameter.Text
        End If
        strPileNumber += "%"
        dtblPileList = GetPileList(strPileNumber, strPileDiameter)
        myGrid.DataSource = dtblPileList

        ' The up and down buttons work only when the search returned rows.
        If dtblPileList.Rows.Count > 0 Then
            btnUp.Enabled = True
            btnDown.Enabled = True
        Else
            btnUp.Enabled = False
            btnDown.Enabled = False
            ShowMsg("There is no Pile records")
        End If
    End Sub

    ''' <summary>
    ''' Both button pairs and both timers share this flag.
    ''' </summary>
    Private m_blnMouseDown As Boolean = True

    ''' <summary>
    ''' Steps once right away; the timer then repeats the step while the button is held.
    ''' </summary>
    Private Sub btnUp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnUp.MouseDown
        ScrollUp()
        tmrStopScrollUp.Enabled = True
        m_blnMouseDown = True
    End Sub

    Private Sub btnUp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnUp.MouseUp
        m_blnMouseDown = False
    End Sub

    ''' <summary>
    ''' After the button is released, the next tick stops the timer.
    ''' </summary>
    Private Sub tmrStopScrollUp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStopScrollUp.Tick
        If m_blnMouseDown Then
            ScrollUp()
        Else
            tmrStopScrollUp.Enabled = False
        End If
    End Sub

    Private Sub tmrStopScrollDown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStopScrollDown.Tick
        If m_blnMouseDown Then
            ScrollDown()
        Else
            tmrStopScrollDown.Enabled = False
        End If
    End Sub

    Private Sub btnDown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnDown.MouseDown
        ScrollDown()
        tmrStopScrollDown.Enabled = True
        m_blnMouseDown = True
    End Sub

    Private Sub btnDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnDown.MouseUp
        m_blnMouseDown = False
    End Sub


    ''' <summary>
    ''' With no selection, the first row is selected. At row 0 the selection stays where it is.
    ''' </summary>
    Private Sub ScrollUp()
        If myGrid.RowCount > 0 Then
            If myGrid.SelectedRows.Count = 0 Then
                myGrid.Rows(0).Selected = True
                ScrollGrid()
            Else
                Dim iRow As Integer
                iRow = myGrid.SelectedRows(0).Index

                If iRow <> 0 Then
                    myGrid.ClearSelection()
                    myGrid.Rows(iRow - 1).Selected = True
                    ScrollGrid()
                End If
            End If
        End If
    End Sub
    Private Sub ScrollDown()
        If myGrid.RowCount > 0 Then
            If myGrid.SelectedRows.Count = 0 Then
                myGrid.Rows(0).Selected = True
                ScrollGrid()
            Else
                Dim iRow As Integer
                iRow = myGrid.SelectedRows(0).Index

                ' The selection stops at the last row.
                If iRow + 1 < myGrid.RowCount Then
                    myGrid.ClearSelection()
                    myGrid.Rows(iRow + 1).Selected = True
                    ScrollGrid()
                End If
            End If
        End If

        ' Re-centres the view even when the selection did not move.
        ScrollGrid()
    End Sub

    Private Sub txtPileNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPileNumber.Click
        ' Opens the keypad with the current text, and only OK replaces the text.
        Using frm As New frmKeypadAlpha("Enter Pile Number (001, 002, 003...):", txtPileNumber.Text)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtPileNumber.Text = frm.Value
            End If
        End Using
    End Sub

    ''' <summary>The areas offered in the picker; ucTabletDrivenList offers only areas with a driven pile.</summary>
    Protected Overridable Function GetAreaList() As DataTable
        ' Subclasses override this to offer a different set of areas.
        Return clsDBPileSchedule.GetPileAreaList
    End Function

    ''' <summary>The piles listed for a pile number filter and diameter.</summary>
    Protected Overridable Function GetPileList(ByVal strPileNumber As String, ByVal strPileDiameter As String) As DataTable
        ' Receives the built number filter and the diameter, which is empty when no diameter was
        ' chosen.
        Return clsDBPileSchedule.GetPileList(strPileNumber, strPileDiameter)
    End Function

End Class
