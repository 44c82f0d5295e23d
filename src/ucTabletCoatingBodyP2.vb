' Loads one coating record's surface-preparation fields into combos and text boxes, lets the
' operator edit them, and writes them back. The Load event calls PopulateForm, which reads the row
' for the coating GUID through clsDBCoating.GetDataTable. A stored value that is not in a combo's
' list shows as "Other", with the value kept in a companion text box. Clicks on the text boxes
' open keypad dialogs, and the combo handlers keep the "Other" boxes in step with the selection.
' SaveData rebuilds both times from the saved day fields plus the hour and minute combos, sends
' every field to clsDBCoating.Update, and then flags the data as modified.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data
Imports Infragistics.Win.UltraWinGrid

Public Class ucTabletCoatingBodyP2
	Inherits System.Windows.Forms.UserControl

	#Region "Constructor / Destructor"
	Private m_form As Form
	''' <summary>
	''' Comparing this Guid with Nothing in PopulateForm tests for Guid.Empty, so a control built
	''' with an empty GUID skips the read and keeps its defaults.
	''' </summary>
	Private m_guidID As Guid = Nothing
	Private m_strPileNo As String = ""
	' The day of each time, so a record saved again keeps the day its times were taken on.
	Private m_datStartDay As Date = Date.Today
	Private m_datFinishDay As Date = Date.Today

	''' <summary>
	''' The fields are set after InitializeComponent but before Load, and Load is when m_guidID is
	''' used to fetch the record.
	''' </summary>
	Public Sub New(ByVal guidID As Guid, ByVal strPileNo As String)
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		m_guidID = guidID

		m_strPileNo = strPileNo
	End Sub
	#End Region

	#Region "Properties"
	Public Property PileNumber() As String
		Get
			Return m_strPileNo
		End Get
		Set(ByVal Value As String)
			m_strPileNo = Value
		End Set
	End Property

	''' <summary>
	''' PopulateForm runs only from the Load handler, so changing the GUID after Load does not
	''' reload the fields.
	''' </summary>
	Public Property CoatingGUID() As Guid
		Get
			Return m_guidID
		End Get
		Set(ByVal Value As Guid)
			m_guidID = Value
		End Set
	End Property
	#End Region

	#Region "Form Events"
	Private Sub PopulateForm()
		Try
			' Starting each combo at its first entry gives an empty GUID, a missing row or a null
			' column a defined selection.
			cboMethod.SelectedIndex = 0
			cboActualCleanliness.SelectedIndex = 0
			cboProfileTestEquip.SelectedIndex = 0


			Dim params() As SqlParameter
			Dim dtCoating As DataTable
			' With an empty GUID no query runs and the fields keep the defaults above.
			If m_guidID <> Nothing Then
				ReDim params(0)
				params(0) = New SqlParameter("@CoatingID", m_guidID)

				dtCoating = clsDBCoating.GetDataTable(params)

				' Only the first returned row is used, and with no rows every field stays at its
				' default.
				If dtCoating.Rows.Count > 0 Then
					Dim drCoating As DataRow
					drCoating = dtCoating.Rows(0)

					' Appending "" turns DBNull into an empty string, which skips the combo
					' entirely. A value missing from the list, such as a free-typed method,
					' selects "Other" and is placed in txtMethodOther instead.
					Dim strMethod As String = drCoating("SurPreMethod") & ""
					If strMethod <> "" Then
						If Not cboMethod.IsItemInList(strMethod) Then
							cboMethod.Text = "Other"
							txtMethodOther.Text = strMethod
						Else
							cboMethod.Text = strMethod
						End If
					End If

					txtAbrasiveSize.Text = drCoating("AbrasiveSize") & ""
					Dim strActualClean As String = drCoating("ActualCleanliness") & ""
					If strActualClean <> "" Then
						If Not cboActualCleanliness.IsItemInList(strActualClean) Then
							cboActualCleanliness.Text = "Other"
							txtActualCleanlinessOther.Text = strActualClean
						Else
							cboActualCleanliness.Text = strActualClean
						End If
					End If

					txtActualProfile.Text = drCoating("ActualProfile") & ""

					' Unlike the method and cleanliness combos, this one gets no "Other" fallback;
					' the text is assigned as stored.
					cboProfileTestEquip.Text = drCoating("ProfileTestingEquip") & ""

					txtDryBulbTemp.Text = drCoating("SurPreDryBulbTemp") & ""
					txtWetBulbTemp.Text = drCoating("SurPreWetBulbTemp") & ""
					txtRelativeHumidity.Text = drCoating("SurPreRelHumidity") & ""
					txtDewPoint.Text = drCoating("SurPreDewPoint") & ""
					txtTempOfSteel.Text = drCoating("SurPreTempOfSteel") & ""

					Dim dtStartTime As Date
					' A null start time is shown as the current time, so saving without touching
					' the combos stores the load time.
					If drCoating("SurPreStartTime") Is DBNull.Value Then
						dtStartTime = Date.Now
					Else
						dtStartTime = CDate(drCoating("SurPreStartTime"))
					End If
					' Only the date is kept here, because the combos hold just hour and minute and
					' SaveData joins the two back together.
					m_datStartDay = dtStartTime.Date
					cboStartHour.Text = dtStartTime.ToString("HH")
					cboStartMin.Text = dtStartTime.ToString("mm")

					Dim dtFinishTime As Date
					If drCoating("SurPreFinishTime") Is DBNull.Value Then
						dtFinishTime = Date.Now
					Else
						dtFinishTime = CDate(drCoating("SurPreFinishTime"))
					End If
					m_datFinishDay = dtFinishTime.Date
					cboFinishHour.Text = dtFinishTime.ToString("HH")
					cboFinishMin.Text = dtFinishTime.ToString("mm")

				End If
			End If
		Catch ex As Exception
			' Any failure in the lookup or a conversion only shows a message, and fields already
			' filled keep their values.
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Private Sub ucTabletCoatingBodyP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		PopulateForm()
	End Sub

	''' <summary>
	''' Shows a button in the highlight colour while it is enabled and in the normal control colour
	''' while it is disabled. The sender must be a Button, or CType throws.
	''' </summary>
	Private Sub btnTime_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim btn As Button = CType(sender, Button)
		If btn.Enabled Then
			btn.BackColor = SystemColors.Highlight
		Else
			btn.BackColor = SystemColors.Control
		End If
	End Sub

	Public Sub SaveData()
		Dim dtStartTime, dtFinishTime As Date
		' The date part is the day the record was loaded with (today for a time not stored yet or
		' set with its button); only hour and minute come from the combos. For example, "14" and
		' "05" give that day at 14:05. The string is built and parsed in the current culture's
		' short date format. If a combo is still empty, the text has nothing around the colon
		' and Parse throws. SaveData has no handler of its own, so that exception reaches the
		' caller.
		dtStartTime = DateTime.Parse(m_datStartDay.ToShortDateString & " " & cboStartHour.Text & ":" & cboStartMin.Text)
		dtFinishTime = DateTime.Parse(m_datFinishDay.ToShortDateString & " " & cboFinishHour.Text & ":" & cboFinishMin.Text)

		Dim lstParams As New List(Of SqlParameter)
		lstParams.Add(New SqlParameter("@SurPreStartTime", dtStartTime))
		lstParams.Add(New SqlParameter("@SurPreFinishTime", dtFinishTime))
		' The method is read from txtMethodOther, not from the combo. The selection handler copies
		' any non-"Other" choice into that box, so the box always carries the value to save;
		' @ActualCleanliness works the same way.
		lstParams.Add(New SqlParameter("@SurPreMethod", txtMethodOther.Text))
		lstParams.Add(New SqlParameter("@AbrasiveSize", txtAbrasiveSize.Text))
		lstParams.Add(New SqlParameter("@SpecifiedCleanliness", txtSpecifiedCleanliness.Text))
		lstParams.Add(New SqlParameter("@ActualCleanliness", txtActualCleanlinessOther.Text))
		lstParams.Add(New SqlParameter("@SpecifiedProfile", txtSpecifiedProfile.Text))
		lstParams.Add(New SqlParameter("@ActualProfile", txtActualProfile.Text))
		lstParams.Add(New SqlParameter("@ProfileTestingEquip", cboProfileTestEquip.Text))

		' The readings are sent as the text box strings, not as numbers.
		lstParams.Add(New SqlParameter("@SurPreDryBulbTemp", txtDryBulbTemp.Text))
		lstParams.Add(New SqlParameter("@SurPreWetBulbTemp", txtWetBulbTemp.Text))
		lstParams.Add(New SqlParameter("@SurPreRelHumidity", txtRelativeHumidity.Text))
		lstParams.Add(New SqlParameter("@SurPreDewPoint", txtDewPoint.Text))
		lstParams.Add(New SqlParameter("@SurPreTempOfSteel", txtTempOfSteel.Text))

		' The modified flag is set only after Update returns; if Update throws, the exception
		' propagates and the flag is left unchanged.
		clsDBCoating.Update(m_guidID, lstParams.ToArray)
		clsGeneralMethods.SetDataMofified(True)
	End Sub
	#End Region

	#Region "Edit Boxes and Combo Boxes"
	''' <summary>
	''' The "Other" box is shown only for "Other"; any other choice overwrites the box with the
	''' combo text. Abrasive size is editable only for "Shot Blast", but its text is not cleared
	''' when disabled, so SaveData still sends it.
	''' </summary>
	Private Sub cboMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMethod.SelectionChanged
		If cboMethod.Text = "Other" Then
			txtMethodOther.Visible = True
		Else
			txtMethodOther.Text = cboMethod.Text
			txtMethodOther.Visible = False
		End If

		If cboMethod.Text = "Shot Blast" Then
			txtAbrasiveSize.Enabled = True
		Else
			txtAbrasiveSize.Enabled = False
		End If
	End Sub

	Private Sub cboActualCleanliness_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActualCleanliness.SelectionChanged
		If cboActualCleanliness.Text = "Other" Then
			txtActualCleanlinessOther.Visible = True
		Else
			txtActualCleanlinessOther.Text = cboActualCleanliness.Text
			txtActualCleanlinessOther.Visible = False
		End If
	End Sub

	''' <summary>
	''' Static makes one 30-point font, created on the first drop-down and shared by all four time
	''' combos. It enlarges the combo while its list is open, and the DropDownClosed handler sets it
	''' back to 14 points.
	''' </summary>
	Private Sub cbo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStartHour.DropDown, cboStartMin.DropDown, cboFinishHour.DropDown, cboFinishMin.DropDown
		Dim cbo As ComboBox = CType(sender, ComboBox)
		Static fntLarge As New Font("Microsoft Sans Serif", 30)
		cbo.Font = fntLarge
	End Sub

	Private Sub cbo_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStartHour.DropDownClosed, cboStartMin.DropDownClosed, cboFinishHour.DropDownClosed, cboFinishMin.DropDownClosed
		Dim cbo As ComboBox = CType(sender, ComboBox)
		Static fntNormal As New Font("Microsoft Sans Serif", 14)
		cbo.Font = fntNormal
	End Sub

	Private Sub txtMethodOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMethodOther.Click
		Dim txt As TextBox = CType(sender, TextBox)

		' The keypad starts from the current text, and the box changes only when the dialog
		' returns OK; Using disposes the dialog either way.
		Using frm As New frmKeypadAlpha("Enter Method:")
			frm.Value = txt.Text
			If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
				txt.Text = frm.Value
			End If
		End Using


	End Sub

	Private Sub txtAbrasiveSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAbrasiveSize.Click
		Dim txt As TextBox = CType(sender, TextBox)

		Using frm As New frmKeypadAlpha("Enter Abrasive Size:")
			frm.Value = txt.Text
			If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
				txt.Text = frm.Value
			End If
		End Using
	End Sub

	Private Sub txtActualCleanlinessOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActualCleanlinessOther.Click
		Dim txt As TextBox = CType(sender, TextBox)

		Using frm As New frmKeypadAlpha("Enter Actual Cleanliness:")
			frm.Value = txt.Text
			If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
				txt.Text = frm.Value
			End If
		End Using
	End Sub

	Private Sub txtActualProfileOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActualProfile.Click
		Dim txt As TextBox = CType(sender, TextBox)

		' Besides the text passed to the constructor, this keypad also gets a decimal Value when
		' the text parses as numeric. A non-numeric text such as "" leaves Value as the dialog
		' sets it.
		Using frm As New frmKeypadNumeric("Enter Actual Profile:", txt.Text, False)

			If IsNumeric(txt.Text) Then
				frm.Value = CDec(txt.Text)
			End If
			If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
				txt.Text = CStr(frm.Value)
			End If
		End Using
	End Sub

	Private Sub txtDryBulbTemp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDryBulbTemp.Click
		Dim txt As TextBox = CType(sender, TextBox)

		' Unlike the profile keypad, the temperature and humidity keypads receive only the text;
		' the result comes back through CStr on Value when the dialog returns OK.
		Using frm As New frmKeypadNumeric("Enter Dry Bulb Temp:", txt.Text, False)

			If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
				txt.Text = CStr(frm.Value)
			End If
		End Using
	End Sub

	Private Sub txtWetBulbTemp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWetBulbTemp.Click
		Dim txt As TextBox = CType(sender, TextBox)

		Using frm As New frmKeypadNumeric("Enter Wet Bulb Temp:", txt.Text, False)

			If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
				txt.Text = CStr(frm.Value)
			End If
		End Using
	End Sub

	Private Sub txtRelativeHumidity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRelativeHumidity.Click
		Dim txt As TextBox = CType(sender, TextBox)

		Using frm As New frmKeypadNumeric("Enter Relative Humidity:", txt.Text, False)

			If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
				txt.Text = CStr(frm.Value)
			End If
		End Using
	End Sub

	Private Sub txtDewPoint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDewPoint.Click
		Dim txt As TextBox = CType(sender, TextBox)

		Using frm As New frmKeypadNumeric("Enter Dew Point:", txt.Text, False)

			If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
				txt.Text = CStr(frm.Value)
			End If
		End Using
	End Sub

	Private Sub txtTempOfSteel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempOfSteel.Click
		Dim txt As TextBox = CType(sender, TextBox)

		Using frm As New frmKeypadNumeric("Enter Surface Temp Of Steel:", txt.Text, False)
			If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
				txt.Text = CStr(frm.Value)
			End If
		End Using
	End Sub

	''' <summary>
	''' Stamps the current hour and minute and moves the stored day to today, so SaveData writes
	''' today's date with these combo values.
	''' </summary>
	Private Sub btnSelectFinishTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFinishTime.Click
		Dim dtCurTime As Date = DateTime.Now
		m_datFinishDay = dtCurTime.Date
		cboFinishHour.Text = dtCurTime.ToString("HH")
		cboFinishMin.Text = dtCurTime.ToString("mm")
	End Sub

	''' <summary>
	''' Same as the finish button; the start and finish days are kept separately, so one can change
	''' without affecting the other.
	''' </summary>
	Private Sub btnSelectStartTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectStartTime.Click
		Dim dtCurTime As Date = DateTime.Now
		m_datStartDay = dtCurTime.Date
		cboStartHour.Text = dtCurTime.ToString("HH")
		cboStartMin.Text = dtCurTime.ToString("mm")
	End Sub

	#End Region
End Class
