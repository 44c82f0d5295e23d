' Lets the user pick a pile number, lists that pile's coating records in a grid, and opens, adds
' or deletes them. The constructor sets the mode. In multi mode, Edit and Add New store the pile
' number and coating GUID in the public properties and close the form with DialogResult OK so the
' caller can read them. Otherwise they open frmTabletCoating modally for that record and then
' close this form. LoadData re-queries by the pile text box and rebinds the grid after a pile is
' picked or records are deleted.
Imports System.Data.SqlClient

Public Class frmTabletCoatingSearch_bk
    Dim m_formParent As Form = Nothing
    Dim m_form As Form
    ''' <summary>
    ''' When True, the chosen record is returned through PileNumber and CoatingGUID instead of being
    ''' opened in the coating form.
    ''' </summary>
    Dim m_btnMultiMode As Boolean = False

    Dim m_strPileNumber As String
    Dim m_guidCoating As Guid = New Guid

    ''' <summary>
    ''' Holds the last query result and is the grid's data source, so row checks after LoadData look
    ''' at fresh data.
    ''' </summary>
    Dim m_dtCoating As DataTable = New DataTable

    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        m_formParent = frm
    End Sub

    Public Sub New(ByVal frm As Form, ByVal btnMultiMode As Boolean)
        InitializeComponent()
        m_formParent = frm
        m_btnMultiMode = btnMultiMode
    End Sub

    ''' <summary>
    ''' The caller reads this after an OK result in multi mode.
    ''' </summary>
    Public Property PileNumber() As String
        Get
            Return m_strPileNumber
        End Get
        Set(ByVal value As String)
            m_strPileNumber = value
        End Set
    End Property

    Public Property CoatingGUID() As Guid
        Get
            Return m_guidCoating
        End Get
        Set(ByVal value As Guid)
            m_guidCoating = value
        End Set
    End Property

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Add"
                Case "Edit"
                    ' Edit needs exactly one record, so a missing active row or more than one
                    ' selected row is rejected.
                    If dgPileRecord.ActiveRow Is Nothing OrElse dgPileRecord.Selected.Rows.Count > 1 Then
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    Else
                        Dim guidBrakeReleaseTestGUID As Guid = CType(dgPileRecord.ActiveRow.Cells("CoatingID").Value, Guid)

                        Dim strPileNumber As String = CStr(dgPileRecord.ActiveRow.Cells("PileNumber").Value)

                        If m_btnMultiMode Then
                            m_strPileNumber = strPileNumber
                            m_guidCoating = guidBrakeReleaseTestGUID

                            ' Setting DialogResult on a form shown modally closes it and returns
                            ' OK to the caller.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        Else
                            ' The editor runs modally, so Dispose and Close only happen after the
                            ' user leaves it.
                            m_form = New frmTabletCoating(guidBrakeReleaseTestGUID, strPileNumber)
                            m_form.ShowDialog()
                            m_form.Dispose()
                            Me.Close()
                        End If
                    End If
                Case "Remove"
                    If Not dgPileRecord.ActiveRow Is Nothing Then
                        If (clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", "Confirm...", Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then

                            ' With zero or one selected rows only the active row is deleted. With
                            ' several rows, every selected row is deleted and the grid is reloaded
                            ' once at the end.
                            If Me.dgPileRecord.Selected.Rows.Count <= 1 Then
                                Dim guid As Guid = CType(dgPileRecord.ActiveRow.Cells("CoatingID").Value, Guid)

                                clsDBCoating.Delete(guid)

                                'Reload data
                                Me.LoadData()
                            Else
                                For Each dgrow As Infragistics.Win.UltraWinGrid.UltraGridRow In dgPileRecord.Selected.Rows
                                    Dim guid As Guid = CType(dgrow.Cells("CoatingID").Value, Guid)
                                    clsDBCoating.Delete(guid)
                                Next
                                Me.LoadData()
                            End If


                            ' Raises the modified flag only after a confirmed delete, not when the
                            ' user answers No.
                            clsGeneralMethods.SetDataMofified(True)
                        End If

                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If

                Case "Close"
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Select

        Catch ex As Exception
            ' Any failure, including a failed delete partway through a multi-row loop, is only
            ' shown as a message, and the form stays open.
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LoadData()
    End Sub

    Private Sub frmTabletPileExtSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.lblLocation.Text = g_strCurrentLocationName & " Site"
            lblUserName.Text = g_strLogonShortName
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub txtPileNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPileNumber.Click
        ' The Using block disposes the pile list whether or not a pile was chosen.
        Using frm As frmTabletPileList = New frmTabletPileList
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Me.txtPileNumber.Text = frm.PileNumber

                Me.LoadData()

                'Check data
                If m_dtCoating.Rows.Count = 0 Then
                    clsGeneralMethods.ShowMsg("There is no record for this Pile #. Please click 'Add New' to add new record for this Pile")
                End If

            End If
        End Using
    End Sub

    Private Sub LoadData()
        Dim strPileNumber As String = Me.txtPileNumber.Text.Trim

        ' Filters by the trimmed text, so " P12 " searches for "P12".
        m_dtCoating = clsDBCoating.GetDataTable(New SqlParameter() {New SqlParameter("@PileNumber", strPileNumber)})
        dgPileRecord.DataSource = m_dtCoating

        ' The ID columns stay in the data so Edit and Remove can read CoatingID, but they are
        ' hidden from the user.
        Me.dgPileRecord.DisplayLayout.Bands(0).Columns("CoatingID").Hidden = True
        Me.dgPileRecord.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        m_strPileNumber = Me.txtPileNumber.Text.Trim

        ' A blank or whitespace-only pile number stops before anything is inserted.
        If m_strPileNumber.Length = 0 Then
            clsGeneralMethods.ShowMsg("Please enter a Pile #:")
            txtPileNumber.Focus()
            Exit Sub
        End If

        'we just add new one
        m_guidCoating = clsDBCoating.InsertCoating(New Guid(g_strCurrentLocationID), m_strPileNumber, DateTime.Now, False, False, False, False, "", "", DateTime.Now, DateTime.Now, DateTime.Now)

        clsGeneralMethods.SetDataMofified(True)

        ' Follows the same two paths as Edit, using the newly inserted record.
        If m_btnMultiMode Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            m_form = New frmTabletCoating(m_guidCoating, m_strPileNumber)
            m_form.ShowDialog()
            m_form.Dispose()
            Me.Close()
        End If
    End Sub
End Class
