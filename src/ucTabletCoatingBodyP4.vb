' A user control that shows one coating record's painting weather readings and its painting start
' and finish times, then writes them back. On load the weather time is set to the current time,
' and PopulateForm then overwrites the fields from the record found by the coating ID. Each time
' is held in two parts: the day is kept in a field and the hour and minute are kept as combo box
' text. SaveData joins the two parts again and sends every value to the coating update, then marks
' the data as modified. Buttons stamp a time with the current moment, and numeric fields are
' edited through a keypad dialog.
Imports System.Data.SqlClient
Public Class ucTabletCoatingBodyP4

#Region "Class Variables"
    Private m_form As Form
    ''' <summary>
    ''' Key of the coating record, used both to load and to update it. It stays Guid.Empty unless
    ''' the constructor supplies an ID.
    ''' </summary>
    Private m_guidID As New Guid()
    Private m_strPileNo As String = ""
    ' The day of each time, so a record saved again keeps the day its times were taken on.
    Private m_datWeatherRec As Date = Date.Today
    ''' <summary>
    ''' Start and stop days default to today, so a time chosen without any loaded record is saved on
    ''' the current day.
    ''' </summary>
    Private m_datStart1 As Date = Date.Today
    Private m_datStop1 As Date = Date.Today
#End Region

#Region "Constructor"

    ''' <summary>
    ''' Only stores the ID and pile number. The database is not read until the Load event calls
    ''' PopulateForm.
    ''' </summary>
    Public Sub New(ByVal guidID As Guid, ByVal strPileNo As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_guidID = guidID
        m_strPileNo = strPileNo

    End Sub

#End Region

#Region "Populate Form"

    ''' <summary>
    ''' Fills the controls from the first row returned for m_guidID. A missing time falls back to
    ''' the current moment, and a missing reading becomes empty text.
    ''' </summary>
    Private Sub PopulateForm()
        Try

            ' For a Guid, comparing with Nothing means comparing with Guid.Empty, so an empty ID
            ' skips the query and leaves the values set by Load.
            If m_guidID <> Nothing Then

                Dim param(0) As SqlParameter
                param(0) = New SqlParameter("@CoatingID", m_guidID)
                Dim dt As DataTable = DigitalPilingSystem.clsDBCoating.GetDataTable(param)

                ' With no rows nothing changes, and the weather time set by Load stays in the
                ' combos.
                If dt.Rows.Count > 0 Then

                    Dim row As DataRow
                    row = dt.Rows(0)

                    'W
                    Dim dtWeatherRec As Date
                    ' A null time shows the current time and also takes today's day, so a save
                    ' writes the current time rather than a null.
                    If row("PaintingWeatherRecTime") Is DBNull.Value Then
                        dtWeatherRec = Date.Now
                    Else
                        dtWeatherRec = CDate(row("PaintingWeatherRecTime"))
                    End If
                    ' Only the day is kept here, because the combos hold the time of day. For
                    ' example, 14:05 on some day stores that day here and puts "14" and "05" in
                    ' the combos.
                    m_datWeatherRec = dtWeatherRec.Date
                    cboWeatherRecHour.Text = dtWeatherRec.ToString("HH")
                    cboWeatherRecMin.Text = dtWeatherRec.ToString("mm")

                    ' Joining with "" turns DBNull into an empty string, so CStr never sees a
                    ' null.
                    txtDryBulbTemp.Text = CStr(row("PaintingDryBulbTemp") & "")
                    txtWetBulbTemp.Text = CStr(row("PaintingWetBulbTemp") & "")
                    txtRelativeHumidity.Text = CStr(row("PaintingRelHumidity") & "")
                    txtDewPoint.Text = CStr(row("PaintingDewPoint") & "")
                    txtTempOfSteel.Text = CStr(row("PaintingTempOfSteel") & "")

                    'Start Time
                    Dim dtStart1 As Date
                    If row("PaintingStartTime1") Is DBNull.Value Then
                        dtStart1 = Date.Now
                    Else
                        dtStart1 = CDate(row("PaintingStartTime1"))
                    End If
                    m_datStart1 = dtStart1.Date
                    cboStartHour.Text = dtStart1.ToString("HH")
                    cboStartMin.Text = dtStart1.ToString("mm")

                    'Stop Time
                    Dim dtStop1 As Date
                    If row("PaintingFinishTime1") Is DBNull.Value Then
                        dtStop1 = Date.Now
                    Else
                        dtStop1 = CDate(row("PaintingFinishTime1") & "")
                    End If
                    m_datStop1 = dtStop1.Date

                    cboFinishHour.Text = dtStop1.ToString("HH")
                    cboFinishMin.Text = dtStop1.ToString("mm")

                    row = Nothing

                End If 'dt.Rows.Count > 0 

            End If 'm_guidID <> Nothing

        Catch ex As Exception
            ' Any error stops the fill partway, so some controls may keep the values set by Load.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region " Form Events "

    ''' <summary>
    ''' The weather time is set before PopulateForm runs, so it shows the current time when no
    ''' record or no stored time exists.
    ''' </summary>
    Private Sub ucTabletCoatingBodyP4_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'W
        Dim dtW As Date = Date.Now
        cboWeatherRecHour.Text = dtW.ToString("HH")
        cboWeatherRecMin.Text = dtW.ToString("mm")

        PopulateForm()

    End Sub

#End Region

#Region "Save data"

    ''' <summary>
    ''' Rebuilds each time from its stored day plus the combo text, and reparses it with Date.Parse.
    ''' ToShortDateString and Date.Parse both use the current culture. Empty or non-numeric combo
    ''' text makes Parse throw, and this method does not catch that, so the exception reaches the
    ''' caller.
    ''' </summary>
    Public Sub SaveData()

        'W
        Dim dtNowW As Date = Date.Parse(m_datWeatherRec.ToShortDateString & " " & cboWeatherRecHour.Text & ":" & cboWeatherRecMin.Text)

        Dim dtNowS As Date = Date.Parse(m_datStart1.ToShortDateString & " " & cboStartHour.Text & ":" & cboStartMin.Text)

        Dim dtNowF As Date = Date.Parse(m_datStop1.ToShortDateString & " " & cboFinishHour.Text & ":" & cboFinishMin.Text)

        Dim params As New List(Of SqlParameter)
        params.Add(New SqlParameter("@PaintingWeatherRecTime", dtNowW))
        params.Add(New SqlParameter("@PaintingStartTime1", dtNowS))
        params.Add(New SqlParameter("@PaintingFinishTime1", dtNowF))

        ' The readings are sent as the raw text from the keypad fields, with no numeric conversion
        ' here.
        params.Add(New SqlParameter("@PaintingDryBulbTemp", txtDryBulbTemp.Text))
        params.Add(New SqlParameter("@PaintingWetBulbTemp", txtWetBulbTemp.Text))
        params.Add(New SqlParameter("@PaintingRelHumidity", txtRelativeHumidity.Text))
        params.Add(New SqlParameter("@PaintingDewPoint", txtDewPoint.Text))
        params.Add(New SqlParameter("@PaintingTempOfSteel", txtTempOfSteel.Text))

        DigitalPilingSystem.clsDBCoating.Update(m_guidID, params.ToArray)
        ' The modified flag is set only after Update returns, so an exception from Update leaves
        ' the flag unchanged.
        DigitalPilingSystem.clsGeneralMethods.SetDataMofified(True)

    End Sub

#End Region

#Region "Combo Box"
    ''' <summary>
    ''' All six time combos share this handler. The Static font is created once and reused, and it
    ''' enlarges the list while it is open.
    ''' </summary>
    Private Sub cbo_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinishMin.DropDown, cboWeatherRecHour.DropDown, cboStartMin.DropDown, cboStartHour.DropDown, cboWeatherRecMin.DropDown, cboFinishHour.DropDown
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        Static fntLarge As New System.Drawing.Font("Microsoft Sans Serif", 30)
        cbo.Font = fntLarge
    End Sub

    ''' <summary>
    ''' Restores the normal size when the list closes, using its own single Static font.
    ''' </summary>
    Private Sub cbo_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinishMin.DropDownClosed, cboWeatherRecHour.DropDownClosed, cboStartMin.DropDownClosed, cboStartHour.DropDownClosed, cboWeatherRecMin.DropDownClosed, cboFinishHour.DropDownClosed
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        Static fntNormal As New System.Drawing.Font("Microsoft Sans Serif", 14)
        cbo.Font = fntNormal
    End Sub
#End Region

#Region "Keypad"
    ''' <summary>
    ''' The keypad starts from the current text. Only OK replaces the text, and Using disposes the
    ''' dialog on every path. The other reading fields below follow the same pattern with their own
    ''' prompts.
    ''' </summary>
    Private Sub txtDryBulbTemp_Click(sender As System.Object, e As System.EventArgs) Handles txtDryBulbTemp.Click
        Dim txt As TextBox = DirectCast(sender, TextBox)

        Using frm As frmKeypadNumeric = New frmKeypadNumeric("Enter Dry Bulb Temp:", txt.Text, False)
            If frm.ShowDialog = DialogResult.OK Then
                txt.Text = frm.Value
            End If
        End Using
    End Sub

    Private Sub txtWetBulbTemp_Click(sender As System.Object, e As System.EventArgs) Handles txtWetBulbTemp.Click
        Dim txt As TextBox = DirectCast(sender, TextBox)

        Using frm As frmKeypadNumeric = New frmKeypadNumeric("Enter Wet Bulb Temp:", txt.Text, False)
            If frm.ShowDialog = DialogResult.OK Then
                txt.Text = frm.Value
            End If
        End Using
    End Sub

    Private Sub txtRelativeHumidity_Click(sender As System.Object, e As System.EventArgs) Handles txtRelativeHumidity.Click
        Dim txt As TextBox = DirectCast(sender, TextBox)

        Using frm As frmKeypadNumeric = New frmKeypadNumeric("Enter Relative Humidity:", txt.Text, False)
            If frm.ShowDialog = DialogResult.OK Then
                txt.Text = frm.Value
            End If
        End Using
    End Sub

    Private Sub txtDewPoint_Click(sender As System.Object, e As System.EventArgs) Handles txtDewPoint.Click
        Dim txt As TextBox = DirectCast(sender, TextBox)

        Using frm As frmKeypadNumeric = New frmKeypadNumeric("Enter Dew Point:", txt.Text, False)
            If frm.ShowDialog = DialogResult.OK Then
                txt.Text = frm.Value
            End If
        End Using
    End Sub

    Private Sub txtTempOfSteel_Click(sender As System.Object, e As System.EventArgs) Handles txtTempOfSteel.Click
        Dim txt As TextBox = DirectCast(sender, TextBox)

        Using frm As frmKeypadNumeric = New frmKeypadNumeric("Enter Surface Temp Of Steel:", txt.Text, False)
            If frm.ShowDialog = DialogResult.OK Then
                txt.Text = frm.Value
            End If
        End Using
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Stamps the day as well as the hour and minute, so a time taken after midnight saves with the
    ''' new day.
    ''' </summary>
    Private Sub btnWeatherRecTime_Click(sender As System.Object, e As System.EventArgs) Handles btnWeatherRecTime.Click
        Dim dt As Date = Date.Now
        m_datWeatherRec = dt.Date
        cboWeatherRecHour.Text = dt.ToString("HH")
        cboWeatherRecMin.Text = dt.ToString("mm")
    End Sub

    Private Sub btnSelectFinishTime_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectFinishTime.Click
        Dim dt As Date = Date.Now
        m_datStop1 = dt.Date
        cboFinishHour.Text = dt.ToString("HH")
        cboFinishMin.Text = dt.ToString("mm")
    End Sub

    Private Sub btnSelectStartTime_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectStartTime.Click
        Dim dt As Date = Date.Now
        m_datStart1 = dt.Date
        cboStartHour.Text = dt.ToString("HH")
        cboStartMin.Text = dt.ToString("mm")
    End Sub

#End Region


End Class
