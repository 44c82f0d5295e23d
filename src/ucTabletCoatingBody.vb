' Edits one tablet coating record for a pile. On load it shows the pile number and, when an id was
' given, reads the record through clsDBCoating and fills the date, tool check boxes, solvent and
' defect choices and the start and finish times. Each time is held as hour and minute combo boxes
' plus a separate day field, and SaveData joins these back into full date-times. SaveData inserts
' when no id is set and keeps the returned id, so a later save updates the same record. Either way
' it then calls clsGeneralMethods.SetDataMofified.
Imports System.Data.SqlClient

Public Class ucTabletCoatingBody

#Region "Declarations"
    Private m_form As Form
    ''' <summary>
    ''' Id of the coating record. It stays Nothing for a new record until SaveData stores the id
    ''' returned by InsertCoating.
    ''' </summary>
    Private m_guidID As New Guid
    Private m_strPileNo As String = ""
    Private m_btnSolventCleaning As Boolean = False
    ' The day of each time, so a record saved again keeps the day its times were taken on.
    Private m_datStartDay As Date = Date.Today
    Private m_datFinishDay As Date = Date.Today
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The id may be Nothing, in which case PopulateForm only shows the pile number and the default
    ''' choices.
    ''' </summary>
    Public Sub New(ByVal guidID As Guid, ByVal strPileNo As String)

        InitializeComponent()
        m_guidID = guidID
        m_strPileNo = strPileNo

    End Sub
#End Region

#Region "Methods"

    Private Sub PopulateForm()

        Dim sqlParam(0) As SqlParameter
        Dim dt As DataTable
        Dim dr As DataRow
        Dim datOldStartDateTime As Date
        Dim datOldFinishDateTime As Date

        txtPileNo.Text = m_strPileNo
        ' Defaults are set first, so a new record shows index 0 and the selection handler disables
        ' the surface defects box.
        cboSolventCleaning.SelectedIndex = 0
        cboSurfaceDefects.SelectedIndex = 0

        If m_guidID <> Nothing Then

            sqlParam(0) = New SqlParameter("@CoatingID", m_guidID)
            dt = clsDBCoating.GetDataTable(sqlParam)

            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                dtpDate.Value = dr("CoatingDate")
                chkBristleBlaster.Checked = dr("UsedBristleBlaster")
                chkPaintBrush.Checked = dr("UsedPaintBrush")
                chkPaintRoller.Checked = dr("UsedPaintRoller")
                chkPaintSprayer.Checked = dr("UsedPaintSprayer")
                ' Solvent cleaning is set before surface defects. If its value selects index 0,
                ' the handler resets surface defects, and the next line then puts the stored value
                ' back.
                cboSolventCleaning.Text = dr("SolventCleaning")
                cboSurfaceDefects.Text = dr("SurfaceDefects")
                datOldStartDateTime = dr("SolventStartTime")
                m_datStartDay = datOldStartDateTime.Date
                ' HH is a two-digit 24-hour value, so 14:05 shows as "14" and "05", the same form
                ' SaveData joins back together.
                cboStartHour.Text = datOldStartDateTime.ToString("HH")
                cboStartMin.Text = datOldStartDateTime.ToString("mm")
                datOldFinishDateTime = dr("SolventFinishTime")
                m_datFinishDay = datOldFinishDateTime.Date
                cboFinishHour.Text = datOldFinishDateTime.ToString("HH")
                cboFinishMin.Text = datOldFinishDateTime.ToString("mm")

                dr = Nothing
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows the current location name, then fills the form.
    ''' </summary>
    Private Sub frmTabletCoating_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        lblLocation.Text = g_strCurrentLocationName
        PopulateForm()

    End Sub

    Public Sub SaveData()

        Dim sqlParam(10) As SqlParameter
        ' The times keep the day they were loaded with (today for a new record or a time set with
        ' its button), not dtpDate. For example, hour "07" and minute "30" become "<day> 07:30".
        ' ToShortDateString and Parse both use the current culture, so the date part parses back.
        ' If an hour or minute is still unselected, Parse throws.
        Dim strStartDateTime As String = m_datStartDay.ToShortDateString & " " & cboStartHour.Text & ":" & cboStartMin.Text
        Dim strFinishDateTime As String = m_datFinishDay.ToShortDateString & " " & cboFinishHour.Text & ":" & cboFinishMin.Text

        Dim datStartDateTime As DateTime = DateTime.Parse(strStartDateTime)
        Dim datFinishDateTime As DateTime = DateTime.Parse(strFinishDateTime)

        If m_guidID = Nothing Then

            ' New Guid throws if the current location id string is not in a valid GUID format.
            m_guidID = clsDBCoating.InsertCoating(New Guid(g_strCurrentLocationID), m_strPileNo, _
                dtpDate.Value, _
                chkBristleBlaster.Checked, _
                chkPaintBrush.Checked, _
                chkPaintRoller.Checked, _
                chkPaintSprayer.Checked, _
                cboSolventCleaning.Text, _
                cboSurfaceDefects.Text, _
                datStartDateTime, datFinishDateTime, DateTime.Now)

            clsGeneralMethods.SetDataMofified(True)
        Else

            ' Parameter names must match what clsDBCoating.Update expects. The pile number is not
            ' among them.
            sqlParam(0) = New SqlParameter("@LocationID", New Guid(g_strCurrentLocationID))
            sqlParam(1) = New SqlParameter("@CoatingDate", dtpDate.Value)
            sqlParam(2) = New SqlParameter("@UsedBristleBlaster", chkBristleBlaster.Checked)
            sqlParam(3) = New SqlParameter("@UsedPaintBrush", chkPaintBrush.Checked)
            sqlParam(4) = New SqlParameter("@UsedPaintRoller", chkPaintRoller.Checked)
            sqlParam(5) = New SqlParameter("@UsedPaintSprayer", chkPaintSprayer.Checked)
            sqlParam(6) = New SqlParameter("@SolventCleaning", cboSolventCleaning.Text)
            sqlParam(7) = New SqlParameter("@SurfaceDefects", cboSurfaceDefects.Text)
            sqlParam(8) = New SqlParameter("@SolventStartTime", datStartDateTime)
            sqlParam(9) = New SqlParameter("@SolventFinishTime", datFinishDateTime)
            sqlParam(10) = New SqlParameter("@CreatedDate", Date.Now)

            clsDBCoating.Update(m_guidID, sqlParam)
            clsGeneralMethods.SetDataMofified(True)
        End If

    End Sub

    Private Sub cboSolventCleaning_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSolventCleaning.SelectionChanged

        ' When solvent cleaning is at its first entry, surface defects is forced to its first
        ' entry too and stays locked until another solvent choice is made.
        If cboSolventCleaning.SelectedIndex = 0 Then
            cboSurfaceDefects.SelectedIndex = 0
            cboSurfaceDefects.Enabled = False
        Else
            cboSurfaceDefects.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Shows an enabled time button in the highlight colour and a disabled one in the normal
    ''' control colour. The sender must be a Button or the cast throws.
    ''' </summary>
    Private Sub btnTime_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ctrlTime As Button
        ctrlTime = CType(sender, Button)

        If ctrlTime.Enabled = True Then
            ctrlTime.BackColor = SystemColors.Highlight
        Else
            ctrlTime.BackColor = SystemColors.Control
        End If

    End Sub

    Private Sub ucTabletCoatingBody_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call PopulateForm()

    End Sub

    Private Sub cbo_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStartHour.DropDownClosed, cboStartMin.DropDownClosed, cboFinishHour.DropDownClosed, cboFinishMin.DropDownClosed
        Dim cbo As ComboBox = CType(sender, ComboBox)
        ' Static, so this font is created once per control instance and shared by all four time
        ' combo boxes. It restores the normal size once the enlarged list closes.
        Static fntNormal As New Font("Microsoft Sans Serif", 14)
        cbo.Font = fntNormal
    End Sub

    Private Sub cbo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStartHour.DropDown, cboStartMin.DropDown, cboFinishHour.DropDown, cboFinishMin.DropDown
        Dim cbo As ComboBox = CType(sender, ComboBox)
        ' Enlarges the hour or minute combo box while its list is open, reusing one Static font
        ' per control instance.
        Static fntLarge As New Font("Microsoft Sans Serif", 30)
        cbo.Font = fntLarge
    End Sub

    Private Sub btnSelectFinishTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFinishTime.Click

        ' A single Now value feeds the day, the hour and the minute, so they can't straddle
        ' midnight or a minute change between reads.
        Dim dtm As DateTime = DateTime.Now
        m_datFinishDay = dtm.Date

        cboFinishHour.Text = dtm.ToString("HH")
        cboFinishMin.Text = dtm.ToString("mm")

    End Sub

    Private Sub btnSelectStartTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectStartTime.Click

        ' As with the finish button, the day is recorded so that SaveData joins these times with
        ' today rather than with the day loaded from the record.
        Dim dtm As DateTime = DateTime.Now
        m_datStartDay = dtm.Date

        cboStartHour.Text = dtm.ToString("HH")
        cboStartMin.Text = dtm.ToString("mm")

    End Sub

#End Region

End Class
