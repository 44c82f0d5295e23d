' Lets a tablet user pick a driven pile and then open either its extension history or the weld
' screen for one of its extension pieces. The constructor's title sets the mode: it becomes the
' caption and group box text, and it is compared with "Pile Extension" to choose a path. Picking a
' pile through the driven-list dialog fills the piece combo box and enables or disables Process.
' Process looks up the pile's installation record by current location and pile number, then shows
' the chosen child dialog modally and disposes it before returning.
Imports System.Data.SqlClient
''' <summary>
''' Search screen: a pile is picked from the driven list. "Pile Extension" then opens the pile's
''' extension pieces; "Pile Welding" needs one of its recorded pieces and opens that piece's weld.
''' </summary>
Public Class frmTabletPileExtSearch
    ''' <summary>
    ''' Mode selector; only the exact text "Pile Extension" takes the extension path, and any other
    ''' title takes the welding path.
    ''' </summary>
    Dim m_strTitle As String = ""
    ''' <summary>
    ''' Holds the most recently opened child dialog, which is disposed as soon as its ShowDialog
    ''' returns.
    ''' </summary>
    Dim m_frm As Form
    Public Sub New(ByVal strTitle As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strTitle = strTitle
        Me.Text = strTitle
        Me.GroupBox1.Text = strTitle

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Try

            Select Case e.Item.Key

                Case "Close"


                    ' Setting DialogResult on a modally shown form closes it, so Close needs no
                    ' further call.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel

            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try

    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click

        Dim dtPileInstallationRecords As DataTable

        Dim LocationID As Guid = New Guid(g_strCurrentLocationID)
        Dim PileNumber As String = Me.txtPileNumber.Text.Trim

        dtPileInstallationRecords = clsDBPileInstallationRecord.GetPileInstallationRecord(LocationID, PileNumber)

        If dtPileInstallationRecords.Rows.Count > 0 Then
            ' Only the first matching installation row is used; its PipeRecordID keys the
            ' extension-piece lookup below.
            Dim myPileRecordID As Guid = dtPileInstallationRecords.Rows(0)("PipeRecordID")
            Dim myPileNumber As String = dtPileInstallationRecords.Rows(0)("PileNumber")
            ' Appending an empty string turns a DBNull pipe number into "" instead of failing the
            ' string assignment.
            Dim myFirstPipeNumber As String = dtPileInstallationRecords.Rows(0)("PipeNumber") & ""

            ' The extension path ignores the combo box, so it works even for a pile with no pieces
            ' yet.
            If m_strTitle = "Pile Extension" Then
                m_frm = New frmTabletPileExtHis(myFirstPipeNumber, myPileNumber, myPileRecordID)
                m_frm.ShowDialog()
                m_frm.Dispose()
                Exit Sub
            End If

            ' Because the combo's DisplayMember and ValueMember are both PipeNumber, its text is
            ' the piece number itself.
            Dim myPipeNumber As String = Me.cboPileExtNo.Text.Trim
            If myPipeNumber.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please select Pipe Extension Piece #:")
                Me.cboPileExtNo.Focus()
                Exit Sub
            End If

            ' Dim Params(1) declares two slots, indices 0 and 1, for the record ID and piece
            ' number.
            Dim Params(1) As SqlParameter
            Params(0) = New SqlParameter("@PipeRecordID", myPileRecordID)
            Params(1) = New SqlParameter("@PipeNumber", myPipeNumber)

            Dim dt As DataTable
            Dim myPipeExtensionID As Guid

            dt = clsDBPipeExtension.GetDataTable(Params)


            If dt.Rows.Count > 0 Then

                myPipeExtensionID = dt.Rows(0)("PipeExtensionID")

                ' The piece's weld is edited when one is recorded; otherwise a new one is started.
                Dim myWeldingID As Guid = Guid.Empty
                Dim dtWelding As DataTable = clsDBWelding.GetDataTable(New SqlParameter("@PipeExtensionID", myPipeExtensionID))
                If dtWelding.Rows.Count > 0 Then myWeldingID = dtWelding.Rows(0)("WeldingID")

                ' Length values pass through the same DBNull-to-empty-string conversion;
                ' CreatedDate is passed unchanged.
                m_frm = New frmTabletWelding(myWeldingID, myPipeExtensionID, myPileNumber, myFirstPipeNumber, myPipeNumber, _
                                             dt.Rows(0)("Length") & "", dt.Rows(0)("LengthTrimmedForWeldPrep") & "", dt.Rows(0)("CreatedDate"))

                m_frm.ShowDialog()
                m_frm.Dispose()
            Else
                clsGeneralMethods.ShowMsg("This Pipe is not recored as an extension piece for this Pile number. Please go to Select Extension Piece to record it")
            End If

        Else
            clsGeneralMethods.ShowMsg("This pile has not been driven.")
        End If

    End Sub

    Private Sub frmTabletPileExtSearch_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            Me.lblLocation.Text = g_strCurrentLocationName + " Site"
            Me.lblUserName.Text = g_strLogonShortName
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)

        End Try
    End Sub

    Private Sub txtPileNumber_Click(sender As System.Object, e As System.EventArgs) Handles txtPileNumber.Click
        Using frm As New frmTabletPileDrivenList

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtPileNumber.Text = frm.Value


                Dim dt As DataTable

                ' A single-element array holding only the pile number, unlike the two-parameter
                ' lookup in btnSearch_Click.
                Dim params(0) As SqlParameter
                params(0) = New SqlParameter("@PileNumber", Me.txtPileNumber.Text)


                dt = clsDBPipeExtension.GetDataTable(params)
                ' Rebinding replaces any pieces listed for a previously picked pile.
                Me.cboPileExtNo.DataSource = dt
                Me.cboPileExtNo.DisplayMember = "PipeNumber"
                Me.cboPileExtNo.ValueMember = "PipeNumber"

                ' Process is enabled only while the last picked pile has at least one extension
                ' piece; extension pieces are added for any picked pile.
                If dt.Rows.Count > 0 Or m_strTitle = "Pile Extension" Then
                    Me.cboPileExtNo.Enabled = True
                    Me.btnSearch.Enabled = True
                Else
                    clsGeneralMethods.ShowMsg("There is no pile extension pieces for this Pile")
                    Me.cboPileExtNo.Enabled = False
                    Me.btnSearch.Enabled = False
                End If


            End If
        End Using
    End Sub



    ''' <summary>
    ''' Keeps the Process button's colour in step with the enabled state set after each pile pick.
    ''' </summary>
    Private Sub btnSearch_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles btnSearch.EnabledChanged
        If Me.btnSearch.Enabled = True Then
            Me.btnSearch.BackColor = SystemColors.Highlight

        Else
            Me.btnSearch.BackColor = SystemColors.Control

        End If


    End Sub

    Private Sub cboPileExtNo_DropDown(sender As Object, e As System.EventArgs) Handles cboPileExtNo.DropDown
        ' A Static local is created on the first drop-down of this form instance and then reused,
        ' so each opening does not allocate a new font.
        Static fntLarge As New System.Drawing.Font("Microsoft Sans Serif", 30.0!)
        Me.cboPileExtNo.Font = fntLarge
    End Sub

    ''' <summary>
    ''' Restores the normal size when the list closes; the large font applies only while the list is
    ''' open.
    ''' </summary>
    Private Sub cboPileExtNo_DropDownClosed(sender As Object, e As System.EventArgs) Handles cboPileExtNo.DropDownClosed
        Static fntNormal As New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cboPileExtNo.Font = fntNormal
    End Sub


End Class
