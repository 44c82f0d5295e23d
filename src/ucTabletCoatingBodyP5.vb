Imports System.Data.SqlClient
''' <summary>
''' Page 5 of a coating touch-up, one per pile: the start and finish times of the second coat.
''' </summary>
Public Class ucTabletCoatingBodyP5

#Region "Class Variables"
    ''' <summary>
    ''' New Guid() is Guid.Empty. PopulateForm's comparison with Nothing, which for a Guid means
    ''' Guid.Empty, skips loading for this value.
    ''' </summary>
    Private m_guidID As New Guid()
    Private m_strPileNo As String = ""
    ' The day of each time, so a record saved again keeps the day its times were taken on.
    Private m_datStart2 As Date = Date.Today
    Private m_datFinish2 As Date = Date.Today
#End Region

#Region "Constructor"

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
    ''' A time not stored yet shows the current time, as on page 4.
    ''' </summary>
    Private Sub PopulateForm()
        Try
            ' An empty ID, or a record that is not found, leaves the current time that Load has
            ' already put in the boxes.
            If m_guidID <> Nothing Then
                Dim param(0) As SqlParameter
                param(0) = New SqlParameter("@CoatingID", m_guidID)
                Dim dt As DataTable = clsDBCoating.GetDataTable(param)

                If dt.Rows.Count > 0 Then
                    Dim row As DataRow = dt.Rows(0)

                    Dim dtStart2 As Date = Date.Now
                    ' When the column holds DBNull, the current time is kept.
                    If Not row("PaintingStartTime2") Is DBNull.Value Then dtStart2 = CDate(row("PaintingStartTime2"))
                    ' Only the day is kept here. SaveData joins it with the hour and minute boxes.
                    m_datStart2 = dtStart2.Date
                    cboStartHour.Text = dtStart2.ToString("HH")
                    cboStartMin.Text = dtStart2.ToString("mm")

                    Dim dtFinish2 As Date = Date.Now
                    If Not row("PaintingFinishTime2") Is DBNull.Value Then dtFinish2 = CDate(row("PaintingFinishTime2"))
                    m_datFinish2 = dtFinish2.Date
                    cboFinishHour.Text = dtFinish2.ToString("HH")
                    cboFinishMin.Text = dtFinish2.ToString("mm")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region " Form Events "

    Private Sub ucTabletCoatingBodyP5_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Both times are first set to now. PopulateForm then replaces them with the stored ones
        ' when the record is found, so this order is what gives new records the current time.
        btnSelectStartTime_Click(Nothing, Nothing)
        btnSelectFinishTime_Click(Nothing, Nothing)
        PopulateForm()
    End Sub

#End Region

#Region "Save data"

    Public Sub SaveData()

        ' The time is built as text from the kept day and the two boxes. For example, a kept day
        ' of the 14th with "09" and "05" gives 09:05 on the 14th, with no seconds. Text that
        ' cannot be parsed makes Date.Parse throw out of SaveData to its caller.
        Dim dtNowS As Date = Date.Parse(m_datStart2.ToShortDateString & " " & cboStartHour.Text & ":" & cboStartMin.Text)
        Dim dtNowF As Date = Date.Parse(m_datFinish2.ToShortDateString & " " & cboFinishHour.Text & ":" & cboFinishMin.Text)

        Dim params As New List(Of SqlParameter)
        params.Add(New SqlParameter("@PaintingStartTime2", dtNowS))
        params.Add(New SqlParameter("@PaintingFinishTime2", dtNowF))

        ' Only the two second-coat times are written to the coating record.
        clsDBCoating.Update(m_guidID, params.ToArray)
        clsGeneralMethods.SetDataMofified(True)

    End Sub

#End Region

#Region "Combo Box"
    Private Sub cbo_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinishMin.DropDown, cboStartMin.DropDown, cboStartHour.DropDown, cboFinishHour.DropDown
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        ' The Static font is created once and shared by all four boxes. It enlarges a box only
        ' while its list is open.
        Static fntLarge As New System.Drawing.Font("Microsoft Sans Serif", 30)
        cbo.Font = fntLarge
    End Sub

    Private Sub cbo_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinishMin.DropDownClosed, cboStartMin.DropDownClosed, cboStartHour.DropDownClosed, cboFinishHour.DropDownClosed
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        ' The normal size is restored when the list closes, again with one shared Static font.
        Static fntNormal As New System.Drawing.Font("Microsoft Sans Serif", 14)
        cbo.Font = fntNormal
    End Sub
#End Region

#Region "Buttons"

    Private Sub btnSelectStartTime_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectStartTime.Click
        Dim dt As Date = Date.Now
        ' This also resets the kept day to today. A record from an earlier day is then saved with
        ' today's date.
        m_datStart2 = dt.Date
        cboStartHour.Text = dt.ToString("HH")
        cboStartMin.Text = dt.ToString("mm")
    End Sub

    Private Sub btnSelectFinishTime_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectFinishTime.Click
        Dim dt As Date = Date.Now
        m_datFinish2 = dt.Date
        cboFinishHour.Text = dt.ToString("HH")
        cboFinishMin.Text = dt.ToString("mm")
    End Sub

#End Region

End Class
