''' <summary>
''' A touch-screen user control that shows one coating record for editing and writes it back. The
''' Load handler calls PopulateForm, which sets default picks and then, if a record id was given,
''' reads the row through clsDBCoating.GetDataTable into the controls. The public SaveData builds
''' SQL parameters from the controls, passes them to clsDBCoating.Update and then flags the data as
''' modified. The selection handlers copy listed product and mixing-ratio choices into
''' txtProductOther and txtMixingRatioOther, and SaveData reads those boxes, not the combos.
''' m_dtmFinishDate holds only the date of the mixing finish time, and SaveData adds the hour and
''' minute combos to it.
''' </summary>
Public Class ucTabletCoatingBodyP3

    Private m_form As Form
    ''' <summary>
    ''' Key of the coating record. Empty means nothing is read on load, though SaveData still passes
    ''' it to Update.
    ''' </summary>
    Private m_guidID As Guid = System.Guid.Empty
    Private m_strPileNo As String = ""
    ''' <summary>
    ''' Midnight of the finish day. It is set from the record or by the finish-time button, and
    ''' defaults to today.
    ''' </summary>
    Private m_dtmFinishDate As DateTime = Date.Today

    ''' <summary>
    ''' Only stores the id and pile number. The controls are filled later, when Load runs
    ''' PopulateForm.
    ''' </summary>
    Sub New(ByVal guidID As Guid, ByVal strPileNo As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_guidID = guidID
        m_strPileNo = strPileNo
    End Sub

    Private Sub PopulateForm()

        Try
            ' Defaults are set before the id check, so a control with no record still starts on
            ' the first item of each list.
            cboProduct.SelectedIndex = 0
            cboMixingRatio.SelectedIndex = 0
            cboTypeOfTouchUp.SelectedIndex = 0
            cboThinnerUsed.SelectedIndex = 0

            If m_guidID = Guid.Empty Then Exit Sub
            Dim pSqlPara(0) As SqlClient.SqlParameter

            pSqlPara(0) = New SqlClient.SqlParameter("@CoatingID", m_guidID)
            Dim tblData As DataTable = clsDBCoating.GetDataTable(pSqlPara)

            If tblData.Rows.Count > 0 Then
                Dim drRow As DataRow = tblData.Rows(0)
                ' Appending an empty string turns DBNull into "" so the empty check below treats
                ' null and blank alike.
                Dim strProduct As String = drRow.Item("CoatingProduct") & ""
                If strProduct <> "" Then
                    ' A value missing from the list is shown as Other, with the raw text in the
                    ' free-text box. For example, a stored product not in the list shows "Other"
                    ' with that text beside it.
                    If Not cboProduct.IsItemInList(strProduct) Then
                        cboProduct.Text = "Other"
                        txtProductOther.Text = strProduct
                    Else
                        cboProduct.Text = strProduct
                    End If
                End If

                txtBatchNo.Text = drRow.Item("ProducBatchNo") & ""

                Dim dtmExpDate As DateTime
                ' A null expiry date shows the current time, and SaveData will later write that
                ' value back.
                If drRow.Item("ProductExpDate") Is DBNull.Value = True Then
                    dtmExpDate = Date.Now
                Else
                    dtmExpDate = drRow.Item("ProductExpDate")
                End If
                dtpExpDate.Value = dtmExpDate
                ' A null ThinnerUsed is read as No.
                Dim isThinnerUsed As Boolean = drRow.Item("ThinnerUsed") IsNot DBNull.Value AndAlso CBool(drRow.Item("ThinnerUsed"))
                ' Index 1 has to be the Yes item, because SaveData decides ThinnerUsed by
                ' comparing the text with "Yes".
                If isThinnerUsed = True Then
                    cboThinnerUsed.SelectedIndex = 1
                Else
                    cboThinnerUsed.SelectedIndex = 0
                End If

                txtQtyThinner.Text = drRow.Item("QuantityOfThinner") & ""
                txtQtyMixed.Text = drRow.Item("QuantityMixed") & ""
                Dim strMixingRatio As String = drRow.Item("MixingRatio") & ""

                If strMixingRatio <> "" Then
                    If Not cboMixingRatio.IsItemInList(strMixingRatio) Then
                        cboMixingRatio.Text = "Other"
                        txtMixingRatioOther.Text = strMixingRatio
                    Else
                        cboMixingRatio.Text = strMixingRatio
                    End If
                End If

                txtPaintTemp.Text = drRow.Item("PaintTemp") & ""
                txtPaintPotLife.Text = drRow.Item("PaintPotLife") & ""
                cboTypeOfTouchUp.Text = drRow.Item("TouchUpType") & ""

                Dim dtmFinishTIme As DateTime
                ' A null finish time falls back to now, like the expiry date above.
                If drRow.Item("MixingFinishTime") Is DBNull.Value = True Then
                    dtmFinishTIme = Date.Now
                Else
                    dtmFinishTIme = drRow.Item("MixingFinishTime")
                End If
                ' The time is split. A stored 14:05 keeps the date at midnight in the field and
                ' shows "14" and "05" in the combos.
                m_dtmFinishDate = dtmFinishTIme.Date
                cboFinishHour.Text = dtmFinishTIme.ToString("HH")
                cboFinishMin.Text = dtmFinishTIme.ToString("mm")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub ucTabletCoatingBodyP3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call PopulateForm()
    End Sub

    Public Sub SaveData()

        Dim isThinnerUsed As Boolean = False
        ' Any text other than "Yes", including an empty one, saves ThinnerUsed as False.
        If cboThinnerUsed.Text = "Yes" Then
            isThinnerUsed = True
        End If

        Dim gParam As New List(Of SqlClient.SqlParameter)
        ' Takes the product from the free-text box, which holds the combo text for listed items
        ' and the typed text for Other.
        gParam.Add(New SqlClient.SqlParameter("@CoatingProduct", txtProductOther.Text))
        gParam.Add(New SqlClient.SqlParameter("@ProducBatchNo", txtBatchNo.Text))
        gParam.Add(New SqlClient.SqlParameter("@ProductExpDate", dtpExpDate.Value))
        gParam.Add(New SqlClient.SqlParameter("@ThinnerUsed", isThinnerUsed))
        ' Quantities, temperature and pot life go to the database as raw text, exactly as entered
        ' on the keypads.
        gParam.Add(New SqlClient.SqlParameter("@QuantityOfThinner", txtQtyThinner.Text))
        gParam.Add(New SqlClient.SqlParameter("@QuantityMixed", txtQtyMixed.Text))
        gParam.Add(New SqlClient.SqlParameter("@MixingRatio", txtMixingRatioOther.Text))
        gParam.Add(New SqlClient.SqlParameter("@PaintTemp", txtPaintTemp.Text))
        gParam.Add(New SqlClient.SqlParameter("@PaintPotLife", txtPaintPotLife.Text))
        gParam.Add(New SqlClient.SqlParameter("@TouchUpType", cboTypeOfTouchUp.Text))
        ' The finish time is sent only when both hour and minute are filled in. Otherwise the
        ' parameter is left out of the update.
        If cboFinishHour.Text <> "" AndAlso cboFinishMin.Text <> "" Then
            ' For example, midnight of the finish day plus 14 hours and 5 minutes gives 14:05. Val
            ' gives 0 for text that does not start with a number.
            gParam.Add(New SqlClient.SqlParameter("@MixingFinishTime", m_dtmFinishDate.AddHours(Val(cboFinishHour.Text)).AddMinutes(Val(cboFinishMin.Text))))
        End If

        clsDBCoating.Update(m_guidID, gParam.ToArray)
        ' Set only after Update returns. If Update throws, the flag stays as it was.
        clsGeneralMethods.SetDataMofified(True)
    End Sub

    Private Sub cbo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cbo As ComboBox = sender
        ' A Static local is created on the first call and then shared by every combo that uses
        ' this handler, so no new font is made per drop-down.
        Static fntLarge As New Font("Microsoft Sans Serif", 30)
        cbo.Font = fntLarge
    End Sub

    Private Sub cbo_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cbo As ComboBox = sender
        ' Puts back the normal 14-point size once the list closes.
        Static fntNormal As New Font("Microsoft Sans Serif", 14)
        cbo.Font = fntNormal
    End Sub

    Private Sub cboProduct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProduct.SelectionChanged
        ' When Other is chosen, the box stays visible with whatever text it held. Any other choice
        ' copies the combo text into the hidden box, so SaveData always reads the product from it.
        If cboProduct.Text = "Other" Then
            txtProductOther.Visible = True
        Else
            txtProductOther.Text = Me.cboProduct.Text
            txtProductOther.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Also runs when the touch-up type changes, but in both cases it only reads cboMixingRatio.
    ''' </summary>
    Private Sub cboMixingRatio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeOfTouchUp.SelectionChanged, cboMixingRatio.SelectionChanged
        If cboMixingRatio.Text = "Other" Then
            txtMixingRatioOther.Visible = True
        Else
            txtMixingRatioOther.Text = cboMixingRatio.Text
            txtMixingRatioOther.Visible = False
        End If
    End Sub


    Private Sub cboThinnerUsed_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboThinnerUsed.SelectionChanged
        ' Choosing anything but Yes hides the quantity and clears it, so SaveData then sends an
        ' empty string.
        If cboThinnerUsed.Text = "Yes" Then
            txtQtyThinner.Visible = True
            lblQtyThinner.Visible = True
            lblQtyThinnerUnit.Visible = True
        Else
            txtQtyThinner.Visible = False
            lblQtyThinner.Visible = False
            lblQtyThinnerUnit.Visible = False
            txtQtyThinner.Text = ""
        End If
    End Sub

    Private Sub txtProductOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductOther.Click
        Dim txt As TextBox = sender
        ' Opens a text keypad seeded with the current value. The box changes only if the dialog
        ' returns OK, and Using disposes the dialog either way.
        Using NumKeypad As New frmKeypadAlpha("Enter Product:")
            NumKeypad.Value = txt.Text
            If NumKeypad.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = NumKeypad.Value
            End If
        End Using
    End Sub

    Private Sub txtBatchNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBatchNo.Click
        Dim txt As TextBox = sender
        Using NumKeypad As New frmKeypadAlpha("Enter Batch No:")
            NumKeypad.Value = txt.Text
            If NumKeypad.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = NumKeypad.Value
            End If
        End Using
    End Sub

    Private Sub txtQuantityMixed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQtyMixed.Click
        Dim txt As TextBox = sender
        ' The numeric keypad takes its starting value through its constructor instead of the Value
        ' property.
        Using NumKeypad As New frmKeypadNumeric("Enter Quantity Mixed:", txt.Text, False)
            If NumKeypad.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = NumKeypad.Value
            End If
        End Using
    End Sub

    Private Sub txtMixingRatioOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMixingRatioOther.Click
        Dim txt As TextBox = sender
        Using NumKeypad As New frmKeypadAlpha("Enter Mixing Ratios:")
            NumKeypad.Value = txt.Text
            If NumKeypad.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = NumKeypad.Value
            End If
        End Using
    End Sub

    Private Sub txtPaintTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaintTemp.Click
        Dim txt As TextBox = sender
        Using NumKeypad As New frmKeypadNumeric("Enter Paint Temperature:", txt.Text, False)
            If NumKeypad.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = NumKeypad.Value
            End If
        End Using
    End Sub

    Private Sub txtPaintPotLife_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaintPotLife.Click
        Dim txt As TextBox = sender
        Using NumKeypad As New frmKeypadNumeric("Enter Paint Pot Life:", txt.Text, False)
            If NumKeypad.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = NumKeypad.Value
            End If
        End Using
    End Sub

    Private Sub txtQtyThinner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQtyThinner.Click
        Dim txt As TextBox = sender
        Using NumKeypad As New frmKeypadNumeric("Enter Quantity Of Thinners:", txt.Text, False)
            If NumKeypad.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = NumKeypad.Value
            End If
        End Using
    End Sub

    Private Sub btnSelectFinishTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFinishTime.Click
        ' Uses the current date as well as the time, so a record opened on an earlier day is saved
        ' with today's date.
        Dim CurrentTime As DateTime = Date.Now
        m_dtmFinishDate = CurrentTime.Date
        cboFinishHour.Text = CurrentTime.ToString("HH")
        cboFinishMin.Text = CurrentTime.ToString("mm")
    End Sub

End Class
