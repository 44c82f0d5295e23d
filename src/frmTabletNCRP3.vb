Imports System.Data.SqlClient
''' <summary>
''' Page 3 of a non-conformance report: the signature of whoever raises it or, in review mode,
''' closes it out. Signing saves the page and returns OK.
''' </summary>
Public Class frmTabletNCRP3

    Private m_guidID As Guid
    ''' <summary>
    ''' Chooses the field prefix: "NCR" when the report is raised and "NCRCloseOut" when it is
    ''' closed out, so one page serves both signatures.
    ''' </summary>
    Private m_blnReviewMode As Boolean

    Public Sub New(ByVal guid As Guid, ByVal blnReviewMode As Boolean)
        InitializeComponent()
        m_guidID = guid
        m_blnReviewMode = blnReviewMode
    End Sub

    ''' <summary>
    ''' Closing here saves nothing and leaves the dialog result as Cancel, so the caller can tell
    ''' the page was left unsigned.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Previous Page"
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' In review mode this reads NCRCloseOutDate, NCRCloseOutSignature and NCRCloseOutBy; otherwise
    ''' it reads NCRDate, NCRSignature and NCRBy from the first row.
    ''' </summary>
    Private Sub PopulateForm()
        Dim dt As DataTable = clsDBNonConformance.GetDataTable(New SqlParameter("@NCRID", m_guidID))
        If dt.Rows.Count > 0 Then
            Dim strPrefix As String = "NCR"
            If m_blnReviewMode Then strPrefix = "NCRCloseOut"
            With dt.Rows(0)
                ' A NULL date leaves the picker at its default value.
                If Not IsDBNull(.Item(strPrefix & "Date")) Then Me.dtpDate.Value = CDate(.Item(strPrefix & "Date"))
                Dim strSignature As String = .Item(strPrefix & "Signature") & ""
                ' The name and signature are filled only when a signature is stored, so an
                ' unsigned report keeps the logged-on user's name set in Load.
                If strSignature.Length > 0 Then
                    Me.txtName.Text = .Item(strPrefix & "By") & ""
                    Me.InkSecureSignature1.Value = strSignature
                    ' Marking the signature complete shows the stored ink as a finished signature.
                    Me.InkSecureSignature1.SignatureComplete = True
                End If
            End With
        End If
    End Sub

    Private Sub frmTabletNCRP3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
            Me.lblUserName.Text = g_strLogonShortName
            Me.txtName.Text = g_strLogonFullName
            Me.InkSecureSignature1.SignersName = g_strLogonFullName
            If m_blnReviewMode Then
                Me.GroupBox1.Text = "Closed Out By"
            End If
            ' The stored values are loaded after the defaults so that they overwrite them.
            PopulateForm()
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub InkSecureSignature1_Signed(ByVal sender As Object, ByVal e As System.EventArgs) Handles InkSecureSignature1.Signed
        Try
            ' These parameter names must match the column names read in PopulateForm, with "@"
            ' added in front.
            Dim strPrefix As String = "@NCR"
            If m_blnReviewMode Then strPrefix = "@NCRCloseOut"
            clsDBNonConformance.Update(m_guidID, New SqlParameter() { _
                                      New SqlParameter(strPrefix & "By", g_strLogonFullName), _
                                      New SqlParameter(strPrefix & "Signature", Me.InkSecureSignature1.Value), _
                                      New SqlParameter(strPrefix & "Date", Me.dtpDate.Value), _
                                      New SqlParameter("@ModifiedDate", Date.Now)})
            ' The data-modified flag is raised after each successful save in these forms.
            clsGeneralMethods.SetDataMofified(True)
            ' Setting OK also closes the modal page.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
            ' On a failed save the pad is cleared so the user can sign again.
            btnReset_Click(Nothing, Nothing)
        End Try
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Reset clears the ink and restores the logged-on user as the name and signer.
        Me.InkSecureSignature1.Reset()
        Me.txtName.Text = g_strLogonFullName
        Me.InkSecureSignature1.SignersName = g_strLogonFullName
    End Sub
End Class
