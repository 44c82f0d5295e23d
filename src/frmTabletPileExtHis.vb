' Shows the splice history for one pile's pipe and lets the user add, edit or remove splice
' records. The constructor stores the pipe number, pile number and install record ID. The Load
' handler fills the header labels and calls LoadPipeExtension. Each explorer-bar action calls it
' again after its dialog closes or its deletions finish, so the grid and length totals stay
' current. The final length is the pipe's recorded length plus all splice lengths, minus all
' trimmed lengths.
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Public Class frmTabletPileExtHis
    Dim m_pipeNo As String = ""
    Dim m_pileNo As String = ""
    Dim m_strSignature As String = ""
    Dim m_installRecordID As Guid = Guid.Empty
    ''' <summary>
    ''' Holds whichever child dialog is open. It is disposed right after ShowDialog returns, so it
    ''' refers to a disposed form between actions.
    ''' </summary>
    Dim m_frm As Form

    Public Sub New(ByVal pipeNo As String, ByVal pileNo As String, ByVal installRecordID As Guid)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_pipeNo = pipeNo
        m_pileNo = pileNo
        m_installRecordID = installRecordID
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            ' Matched against the explorer-bar item keys. An item whose key is not listed here
            ' does nothing.
            Select Case e.Item.Key
                Case "Add"
                    m_frm = New frmTabletPileExt(m_pipeNo, m_pileNo, m_installRecordID)
                    m_frm.ShowDialog()
                    m_frm.Dispose()
                    LoadPipeExtension()
                Case "Edit"
                    ' Edit needs an active row and at most one selected row. Otherwise the user is
                    ' asked to choose a record.
                    If Me.dgPileExt.ActiveRow IsNot Nothing AndAlso Me.dgPileExt.Selected.Rows.Count <= 1 Then
                        ' The cell value must convert to a Guid. If it does not, the exception is
                        ' caught below and its message is shown.
                        Dim id As Guid = CType(dgPileExt.ActiveRow.Cells("PipeExtensionID").Value, Guid)
                        m_frm = New frmTabletPileExt(id, m_pipeNo, m_pileNo, m_installRecordID)
                        m_frm.ShowDialog()
                        m_frm.Dispose()
                        LoadPipeExtension()
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Remove"
                    If Me.dgPileExt.ActiveRow IsNot Nothing Then

                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' With zero or one selected rows, only the active row is deleted. With
                            ' more, each selected row is deleted, and the active row is deleted
                            ' only if it is among them.
                            If dgPileExt.Selected.Rows.Count <= 1 Then
                                Dim id As Guid = CType(dgPileExt.ActiveRow.Cells("PipeExtensionID").Value, Guid)
                                clsDBPipeExtension.Delete(id)
                            Else
                                For Each row As UltraGridRow In dgPileExt.Selected.Rows
                                    Dim id As Guid = CType(row.Cells("PipeExtensionID").Value, Guid)
                                    clsDBPipeExtension.Delete(id)
                                Next
                            End If
                            ' Flags the data as modified only after deletions. Add and edit leave
                            ' this flag to the child dialog.
                            clsGeneralMethods.SetDataMofified(True)
                            LoadPipeExtension()
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()
            End Select

        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletPileExtHis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUserName.Text = g_strLogonShortName
        lblLocation.Text = g_strCurrentLocationName & " Site"
        lblPileNumber.Text = m_pileNo
        lblFirstPipeNo.Text = m_pipeNo
        LoadPipeExtension()
    End Sub

    Private Sub LoadPipeExtension()
        Dim pipeSplicesLength As Decimal = 0
        Dim pipeLength As Decimal = 0
        Dim trimmedLength As Decimal = 0
        Dim finalLength As Decimal = 0

        Dim sqlParam(0) As SqlParameter

        ''' LOAD LENGTH
        sqlParam(0) = New SqlParameter("@PipeNumber", m_pipeNo)
        Dim dtPipe As DataTable = clsDBPipe.GetDataTable(sqlParam)
        ' If no pipe matches, the grid is not reloaded and every total stays zero, so the labels
        ' show 0.000. The original-length label keeps its earlier text.
        If dtPipe.Rows.Count > 0 Then
            Dim drPipe As DataRow
            drPipe = dtPipe.Rows(0)
            pipeLength = CType(drPipe("Length"), Decimal)
            lblOriginalLength.Text = pipeLength.ToString("N3")

            sqlParam = New SqlParameter(0) {}
            sqlParam(0) = New SqlParameter("@PipeRecordID", m_installRecordID)
            Dim dtPipeExtension As DataTable = clsDBPipeExtension.GetPileExtension(sqlParam)
            For Each dr As DataRow In dtPipeExtension.Rows
                pipeSplicesLength += dr("Length")
                trimmedLength += dr("Length Trimmed")
            Next

            Me.dgPileExt.DataSource = dtPipeExtension
            ' Hides the first column of the first band after each rebind, because binding a new
            ' table rebuilds the columns.
            Me.dgPileExt.DisplayLayout.Bands(0).Columns(0).Hidden = True

            drPipe = Nothing
        End If

        ' Example: a 12.000 pipe with splices of 3.500 and 2.000, each trimmed 0.250, gives (12 +
        ' 5.5) - 0.5 = 17.000.
        finalLength = (pipeLength + pipeSplicesLength) - trimmedLength

        lblTrimmedLength.Text = trimmedLength.ToString("N3")
        lblSpliceLength.Text = pipeSplicesLength.ToString("N3")
        lblFinalLength.Text = finalLength.ToString("N3")
    End Sub

End Class
