''' <summary>
''' Shows the coating records for one pile number in a grid and lets the user pick one to edit or
''' delete. On load, LoadData fills the grid by pile number, and the explorer bar items act on the
''' active row. Edit stores that row's CoatingID in CoatingGUID. In multi mode it then closes with
''' OK, so the caller can read the ID. Otherwise it opens frmTabletCoating for that ID and closes
''' this form afterwards. Remove asks for confirmation, deletes the record and reloads the grid.
''' </summary>
Public Class frmTabletCoatingHis
    Private m_form As Form
    Private m_strPileNo As String = ""
    Private m_guidCoating As Guid
    Private m_decSpecifiedLength, m_decDepthToSoilPlug As Decimal
    Private m_btnMultiMode As Boolean = False
#Region "PROPERTY DECLARATION"
    ''' <summary>
    ''' The pile number filters LoadData, and btnMultiMode decides whether Edit hands the selection
    ''' back or opens the editor here.
    ''' </summary>
    Public Sub New(ByVal strPileNo As String, ByVal btnMultiMode As Boolean)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_strPileNo = strPileNo
        m_btnMultiMode = btnMultiMode
    End Sub
    Public Property PileNumber() As String
        Get
            Return m_strPileNo
        End Get
        Set(ByVal value As String)
            m_strPileNo = value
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
#End Region

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Edit"
                    If dgPileRecord.ActiveRow IsNot Nothing Then
                        ' The cast needs the hidden CoatingID cell to hold a Guid; otherwise the
                        ' exception goes to the Catch below.
                        m_guidCoating = CType(dgPileRecord.ActiveRow.Cells("CoatingID").Value, Guid)
                        clsGeneralMethods.SetDataMofified(True)

                        ' Return the selected row
                        If (m_btnMultiMode) Then
                            ' Setting DialogResult on a form shown with ShowDialog closes it and
                            ' returns OK to the caller.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        Else
                            m_form = New frmTabletCoating(m_guidCoating, m_strPileNo)
                            m_form.ShowDialog()
                            ' A form shown modally is not disposed when it closes, so it is
                            ' disposed here.
                            m_form.Dispose()
                            Me.Close()
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Remove"
                    If dgPileRecord.ActiveRow IsNot Nothing Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Dim guidCoatingID As Guid
                            guidCoatingID = CType(dgPileRecord.ActiveRow.Cells("CoatingID").Value, Guid)
                            clsDBCoating.Delete(guidCoatingID)
                            ' Rebinding the grid drops the deleted row and clears the old
                            ' selection.
                            LoadData()
                            clsGeneralMethods.SetDataMofified(True)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            ' Any failure from the cast, the delete or the reload is shown as a message, and the
            ' form stays open.
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub LoadData()
        Dim dt As DataTable
        Dim strPileNo As String = m_strPileNo
        Dim sqlParam() As SqlClient.SqlParameter = {New SqlClient.SqlParameter("@PileNumber", strPileNo)}
        dt = clsDBCoating.GetDataTable(sqlParam)
        dgPileRecord.DataSource = dt
        ' These columns stay in the bound table for Edit and Remove to read but are hidden from
        ' view; the names must exist in the returned table.
        dgPileRecord.DisplayLayout.Bands(0).Columns("CoatingID").Hidden = True
        dgPileRecord.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
    End Sub
    Private Sub frmTabletCoatingHis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblLocation.Text = g_strCurrentLocationName + " Site"
        lblPileNo.Text = m_strPileNo
        lblUserName.Text = g_strLogonShortName
        LoadData()
    End Sub
End Class
