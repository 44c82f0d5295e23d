''' <summary>
''' Lists the pile sections of one installation record in a grid and lets the user add or edit a
''' section or move on to final driving. On load, PopulateData reads the record by its ID and turns
''' the three numbered column groups of its first row into rows of a local table. It then binds the
''' grid and disables Add once the section limit is reached. Add and Edit open frmTabletSectionAdd
''' with a 1-based position taken from the grid and reload the data when that dialog returns OK. The
''' final drive button opens frmTabletFinalDrive and sets this form's result to OK unless that
''' dialog was cancelled.
''' </summary>
Public Class frmTabletSectionView

    Private m_strPileNo As String = ""
    Private m_strRigNo As String = ""
    Private m_strPlatformRL As String = ""
    Private m_currInstallRecordID As Guid
    Private m_Form As Form
    Private m_dtSource As DataTable
    ''' <summary>
    ''' Most section rows the grid may hold before Add is disabled; for example, three loaded rows
    ''' gives 3 &gt;= 3, so Add turns off.
    ''' </summary>
    Private m_intSectionLimited As Integer = 3

    ''' <summary>
    ''' Every column is a string so the cast date is stored as preformatted text; each call builds a
    ''' fresh table, so a reload never duplicates rows.
    ''' </summary>
    Private Sub CreateDataTable()
        m_dtSource = New DataTable("PileSection")
        m_dtSource.Columns.Add("Section Title", GetType(String))
        m_dtSource.Columns.Add("Section No", GetType(String))
        m_dtSource.Columns.Add("Section Cast Date", GetType(String))
        m_dtSource.Columns.Add("Section Length", GetType(String))
    End Sub

    Public Sub New(ByVal guidPipeRecordID As Guid, _
                   ByVal strPileNo As String, _
                   ByVal strRigNo As String, _
                   ByVal strPlatformRL As String)
        InitializeComponent()
        m_currInstallRecordID = guidPipeRecordID
        m_strPileNo = strPileNo
        m_strRigNo = strRigNo
        m_strPlatformRL = strPlatformRL
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            ' "Previous Page" closes at once, "Close" asks for confirmation first, and any other
            ' item key does nothing.
            Case "Previous Page"
                Me.Close()
            Case "Close"
                If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Me.Close()
                End If

        End Select
    End Sub

    Private Sub frmTabletSectionView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        ' A failure while loading is only shown as a message; the form still opens, with whatever
        ' the grid holds at that point.
        Try
            Call PopulateData()
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub PopulateData()
        'populate the data for the pile
        Dim params(0) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@PipeRecordID", m_currInstallRecordID)
        Dim dt As DataTable = clsDBPileInstallationRecord.GetDataTable(params)
        CreateDataTable()
        ' With no matching record, the grid is bound to an empty table and Add stays enabled.
        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)

            Dim strSection1Length As String = ""
            Dim datSection1CastDate As DateTime
            Dim strSection2Length As String = ""
            Dim datSection2CastDate As DateTime
            Dim strSection3Length As String = ""
            Dim datSection3CastDate As DateTime

            ' Appending "" turns a DBNull value into an empty string, so the blank-number checks
            ' below work on null columns too.
            Dim strSection1No As String = dr("SectionNo") & ""
            strSection1Length = dr("PitchedLength") & ""
            ' Section 1 is added whenever the record exists, so its date is read without the guard
            ' used for the later sections.
            datSection1CastDate = dr("SectionCastDate")

            Dim strSection2No As String = dr("SectionNo2") & ""
            strSection2Length = dr("PitchedLength2") & ""

            ' A null cast date for section 2 or 3 cannot be assigned to a DateTime; it is shown
            ' blank.
            Try
                datSection2CastDate = dr("SectionCastDate2")

            Catch ex As Exception

            End Try

            Dim strSection3No As String = dr("SectionNo3") & ""
            strSection3Length = dr("PitchedLength3") & ""

            Try
                datSection3CastDate = dr("SectionCastDate3")
            Catch ex As Exception

            End Try

            ' Dates are shown as a two-digit day, an abbreviated month name and a four-digit year.
            m_dtSource.Rows.Add("1st Section", strSection1No, datSection1CastDate.ToString("dd-MMM-yyyy"), strSection1Length)

            ' Sections 2 and 3 are listed only when their number is not blank; the IsDBNull test
            ' shows an empty date instead of the default DateTime left behind when the guarded
            ' read failed.
            If strSection2No.Trim.Length > 0 Then
                m_dtSource.Rows.Add("2nd Section", strSection2No, If(IsDBNull(dr("SectionCastDate2")), "", datSection2CastDate.ToString("dd-MMM-yyyy")), strSection2Length)
            End If

            If strSection3No.Trim.Length > 0 Then
                m_dtSource.Rows.Add("3rd Section", strSection3No, If(IsDBNull(dr("SectionCastDate3")), "", datSection3CastDate.ToString("dd-MMM-yyyy")), strSection3Length)
            End If

            dr = Nothing

        End If

        dgSection.DataSource = m_dtSource

        'UPDATE FORM STATE
        If m_dtSource.Rows.Count >= m_intSectionLimited Then
            btnAdd.Enabled = False
        End If
    End Sub

    Private Sub btnStartDriving_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalDriving.Click
        Try

            ' The modal dialog is disposed right after ShowDialog, because closing a form shown
            ' with ShowDialog does not dispose it.
            m_Form = New frmTabletFinalDrive("", m_strPileNo, m_currInstallRecordID, m_strRigNo, m_strPlatformRL, False)
            Dim dlgResult As DialogResult = m_Form.ShowDialog
            m_Form.Dispose()
            ' Cancel leaves this form open; any other result sets this form's DialogResult to OK.
            If dlgResult = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub btnFinalDriving_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinalDriving.EnabledChanged
        ' Green marks the final drive button as available; when disabled it goes back to the
        ' normal control colour.
        If btnFinalDriving.Enabled Then
            btnFinalDriving.BackColor = Color.Green
        Else
            btnFinalDriving.BackColor = SystemColors.Control
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Using frm As New frmTabletSectionAdd(m_currInstallRecordID, False)
            ' The new section goes one past the current rows; with two rows, position 3 is passed,
            ' matching the "3rd Section" slot.
            Dim intPosition As Integer = dgSection.Rows.Count + 1
            frm.SectionPosition = intPosition
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Call PopulateData()
            End If
        End Using
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' Editing needs an active row and at most one selected row; the position is the row index
        ' plus one, so the top grid row is section 1.
        If dgSection.ActiveRow IsNot Nothing AndAlso dgSection.Selected.Rows.Count <= 1 Then
            'update
            Dim intPosition As Integer = dgSection.ActiveRow.Index + 1
            Using frm As New frmTabletSectionAdd(m_currInstallRecordID, True)
                frm.SectionPosition = intPosition
                frm.SectionNo = dgSection.ActiveRow.Cells("Section No").Value
                ' The cast date is passed back as the "dd-MMM-yyyy" text shown in the grid; a blank
                ' one is not passed, so the edit form's picker keeps today.
                If dgSection.ActiveRow.Cells("Section Cast Date").Value & "" <> "" Then
                    frm.SectionCastDate = dgSection.ActiveRow.Cells("Section Cast Date").Value
                End If
                frm.SectionLength = dgSection.ActiveRow.Cells("Section Length").Value
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Call PopulateData()
                End If
            End Using
        End If
    End Sub


End Class
