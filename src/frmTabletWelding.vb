' Records, from a touch screen, the welding of a pipe extension onto a pile, and saves it as a new
' or an existing welding row. A constructor fixes the welding ID and the extension details. Load
' then fills the lookup combos, works out the current pile length from the first pipe and the
' earlier extensions, and, for an existing ID, fills the controls from the stored row. The combo
' SelectionChanged handlers copy each pick into a text box or into m_strWeldProcedure, and
' SaveData reads those values, checks the required fields and either inserts or updates. An empty
' m_guidID means no row exists yet; the first insert replaces it, so every later save updates that
' row.
Imports Infragistics.Win.UltraWinEditors
Imports System.Data.SqlClient
Public Class frmTabletWelding

    ''' <summary>
    ''' Pile the extension belongs to; shown in txtPileNo and, together with
    ''' m_preparedExtensionDate, used to find the pile's earlier extensions.
    ''' </summary>
    Private m_strPileNo As String = ""
    ''' <summary>
    ''' Pipe number of the pile's first pipe; Load looks it up to get the diameter and the starting
    ''' length.
    ''' </summary>
    Private m_strOriginalPipeNo As String = ""
    Private m_strPipeExtNo As String = ""
    ''' <summary>
    ''' Held as text and parsed with Decimal.Parse in Load, so it must hold a number whenever the
    ''' pipe row is found.
    ''' </summary>
    Private m_strPipeExtLength As String = ""
    ''' <summary>
    ''' Also parsed with Decimal.Parse in Load and subtracted from the original pipe length.
    ''' </summary>
    Private m_strLengthTrimmed As String = ""
    ''' <summary>
    ''' Stays Guid.Empty until the first insert. Load and SaveData compare it with Nothing, which
    ''' for a Guid means Guid.Empty, to decide whether to load stored values and whether to insert
    ''' or update.
    ''' </summary>
    Private m_guidID As Guid = Guid.Empty
    Private m_pipeExtensionID As Guid = Guid.Empty
    ''' <summary>
    ''' The procedure picked in cboWeldProcedure, which SaveData saves; empty for "Select...".
    ''' </summary>
    Private m_strWeldProcedure As String = ""
    ''' <summary>
    ''' Creation date of the extension; earlier extensions of the same pile are fetched against this
    ''' date when the pile length is worked out.
    ''' </summary>
    Private m_preparedExtensionDate As Date

    ''' <summary>
    ''' Holds the inspection dialog while it is shown; it is disposed once that dialog closes.
    ''' </summary>
    Private m_form As Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Takes only the welding ID. Pile number, extension fields and trimmed length are read from
    ''' the record's extension piece, as the search screen gives them to the other constructor.
    ''' </summary>
    Public Sub New(ByVal guidID As Guid)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        m_guidID = guidID
        ' If no welding row matches, every extension field keeps its empty default and
        ' m_pipeExtensionID stays Guid.Empty.
        Dim dtWelding As DataTable = clsDBWelding.GetDataTable(guidID)
        If dtWelding.Rows.Count > 0 Then
            m_pipeExtensionID = dtWelding.Rows(0)("PipeExtensionID")
            ' The extension row must exist once the welding row points to it, because Rows(0) of
            ' an empty table throws.
            With clsDBPipeExtension.GetDataTable(m_pipeExtensionID).Rows(0)
                ' Appending "" turns a DBNull column into an empty string instead of failing the
                ' conversion.
                m_strPileNo = .Item("PileNumber") & ""
                m_strOriginalPipeNo = .Item("FirstPipeNumber") & ""
                m_strPipeExtNo = .Item("PipeNumber") & ""
                m_strPipeExtLength = .Item("Length") & ""
                m_strLengthTrimmed = .Item("LengthTrimmedForWeldPrep") & ""
                m_preparedExtensionDate = .Item("CreatedDate")
            End With
        End If
    End Sub

    ''' <summary>
    ''' Used when the caller already holds the extension details, so no lookup is done and the
    ''' values are kept exactly as given.
    ''' </summary>
    Public Sub New(ByVal guidID As Guid, ByVal pipeExtensionID As Guid, ByVal strPileNo As String, ByVal strOriginalPipeNo As String, _
                   ByVal strPipeExtNo As String, ByVal strPipeExtLength As String, _
                   ByVal strLengthTrimmed As String, ByVal preparedExtensionDate As Date)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        m_guidID = guidID
        m_pipeExtensionID = pipeExtensionID

        m_strPileNo = strPileNo
        m_strPipeExtNo = strPipeExtNo
        m_strPipeExtLength = strPipeExtLength
        m_strLengthTrimmed = strLengthTrimmed
        m_strOriginalPipeNo = strOriginalPipeNo
        m_preparedExtensionDate = preparedExtensionDate

    End Sub

#End Region

    ''' <summary>
    ''' Routes clicks by item key; any key not listed here does nothing.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim str As String = e.Item.Key

        Select Case str
            Case "Inspection"
                ' Saving first gives a new record a real ID before the inspection form opens with
                ' it; if validation fails, the user stays on this form.
                If SaveData() = True Then
                    m_form = New frmTabletWeldingInspection(m_guidID)
                    ' An OK result from the inspection form closes this form as well; any other
                    ' result returns the user here.
                    If m_form.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    End If
                    m_form.Dispose()
                End If
            Case "Save & Close"
                If SaveData() = True Then
                    ' The question is asked only after a successful save, so answering No leaves
                    ' the form open with its data already written.
                    If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Me.Close()
                    End If
                End If

            Case "Close"
                ' Closes without saving, so nothing changed since the last save is written.
                If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Me.Close()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Fills the controls from the stored welding row for m_guidID; if no row matches, the controls
    ''' keep what Load set. It selects rows in the combos, so it runs only after they are loaded.
    ''' </summary>
    Private Sub PopulateForm()

        Dim dt As DataTable
        Dim args(0) As SqlParameter

        args(0) = New SqlParameter("@WeldingID", m_guidID)
        dt = clsDBWelding.GetDataTable(args)
        If dt.Rows.Count > 0 Then
            Dim datarow As DataRow

            datarow = dt.Rows(0)

            ' CDate and CBool need non-null columns here; only the text columns are protected with
            ' & "".
            dtpDate.Value = CDate(datarow("StartDate"))

            chkVerticalitySquare.Checked = CBool(datarow("IsVerticalitySquare"))
            chkSunny.Checked = CBool(datarow("IsSunny"))
            chkOvercast.Checked = CBool(datarow("IsOvercast"))
            chkCold.Checked = CBool(datarow("IsCold"))
            chkWet.Checked = CBool(datarow("IsWet"))
            chkRaining.Checked = CBool(datarow("IsRaining"))

            chkCleanWBrush.Checked = CBool(datarow("IsCleanWithBrush"))
            chkCleanUseGrinder.Checked = CBool(datarow("IsCleanUseGrinder"))
            chkSandblast.Checked = CBool(datarow("IsSandBlast"))
            chkPreheat.Checked = CBool(datarow("IsPreheat"))
            chkOther.Checked = CBool(datarow("IsOther"))
            txtOther.Text = datarow("PileSurfaceOther") & ""

            Dim strWeldername As String

            strWeldername = CStr(datarow("WelderName") & "")
            cboWelderName.Text = strWeldername
            ' SelectedIndex is -1 when the stored name is not in the list and 0 when it matched
            ' "Select...". Either way the last row, "Other", is chosen, so a name typed in under
            ' Other last time comes back under Other.
            If cboWelderName.SelectedIndex <= 0 Then
                cboWelderName.SelectedIndex = cboWelderName.Items.Count - 1
            End If
            ' Writing the text box after the combo means it holds the stored name, which SaveData
            ' reads, whatever selecting a row wrote into it.
            txtWelderNameOther.Text = strWeldername

            Dim strWeldBatchNo As String
            strWeldBatchNo = CStr(datarow("WeldBatchNo") & "")
            cboWeldBatchNo.Text = strWeldBatchNo
            If cboWeldBatchNo.SelectedIndex <= 0 Then
                cboWeldBatchNo.SelectedIndex = cboWeldBatchNo.Items.Count - 1
            End If
            txtWeldBatchOther.Text = strWeldBatchNo

            Dim strWeldProcedure As String
            strWeldProcedure = CStr(datarow("WeldProcedure") & "")
            ' There is no fallback row here; SaveData reads m_strWeldProcedure, which only
            ' cboWeldProcedure_SelectionChanged sets.
            cboWeldProcedure.Text = strWeldProcedure

            txtWeldVerticalityH.Text = datarow("WeldVerticalityH") & ""
            txtWeldVerticalityV.Text = datarow("WeldVerticalityV") & ""

            chkWeldVerticalityHYes.Checked = CBool(datarow("WeldWithInToleranceH"))
            ' Each No box is set from its Yes box, so exactly one box of each pair is checked
            ' after loading.
            chkWeldVerticalityHNo.Checked = Not chkWeldVerticalityHYes.Checked
            chkWeldVerticalityVYes.Checked = CBool(datarow("WeldWithInToleranceV"))
            chkWeldVerticalityVNo.Checked = Not chkWeldVerticalityVYes.Checked

            datarow = Nothing

        End If
        Return

    End Sub

    ''' <summary>
    ''' The combos are loaded before PopulateForm runs, so stored values can be matched against
    ''' their rows.
    ''' </summary>
    Private Sub frmTabletWelding_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUserName.Text = g_strLogonShortName
        txtPileNo.Text = m_strPileNo
        txtSpliceSegLength.Text = m_strPipeExtLength

        LoadWelderName()
        LoadWeldBatchNo()
        LoadWeldProcedure()

        Dim dt As DataTable
        Dim args(0) As SqlParameter
        args(0) = New SqlParameter("@PipeNumber", m_strOriginalPipeNo)
        dt = clsDBPipe.GetDataTable(args)

        If dt.Rows.Count > 0 Then
            Dim dr As DataRow
            dr = dt.Rows(0)
            txtPileDiameter.Text = dr("PipeDiameter") & ""

            Dim originalLength As Decimal
            ' Decimal.Parse of the pipe's Length needs a numeric value in that column.
            originalLength = Decimal.Parse(dr("Length"))

            Dim lengthTrimmed As Decimal
            lengthTrimmed = Decimal.Parse(m_strLengthTrimmed)

            Dim lengthExtened As Decimal
            lengthExtened = Decimal.Parse(m_strPipeExtLength)

            Dim previousLength As Decimal
            previousLength = 0.0

            Dim previousLengthTrimmed As Decimal
            previousLengthTrimmed = 0.0

            Dim rows As DataTable
            ' Sums the length and the trimmed length of the pile's earlier extensions; with no
            ' earlier extensions both totals stay 0.
            rows = clsDBPipeExtension.GetPreviousPileExtension(m_strPileNo, m_preparedExtensionDate)
            For Each datarow As DataRow In rows.Rows
                previousLength += datarow("Length")
                previousLengthTrimmed += datarow("Length Trimmed")
            Next

            Dim currentLength As Decimal
            ' Example: a pipe of 12.000 trimmed by 0.250, with earlier extensions of 6.000 and
            ' 5.500 trimmed by 0.100 and 0.150, gives 12 - 0.25 - 0.25 + 11.5 = 23.000, shown with
            ' three decimals.
            currentLength = originalLength - lengthTrimmed - previousLengthTrimmed + previousLength
            txtPileLength.Text = currentLength.ToString("N3")

            dr = Nothing
        Else
            ' Exit Sub also skips PopulateForm, so an existing record opens without its stored
            ' values when the pipe is missing.
            clsGeneralMethods.ShowMsg("There is no Pile record, please sync data to Headquarters.")
            Exit Sub

        End If

        ' Only a record that already exists has stored values to load; a new one keeps the
        ' defaults.
        If m_guidID <> Nothing Then
            PopulateForm()
        End If

    End Sub

    ''' <summary>
    ''' Putting "Select..." at index 0 and "Other" at the last index sets the rules used elsewhere:
    ''' SaveData rejects index 0, and SelectionChanged opens the free-text box for the last index.
    ''' </summary>
    Private Sub LoadWelderName()

        Dim datarow As DataRow
        Dim dt As DataTable
        dt = clsDBmWelder.GetWelderList()

        datarow = dt.NewRow()
        datarow(0) = "Select..."
        dt.Rows.InsertAt(datarow, 0)

        datarow = dt.NewRow()
        datarow(0) = "Other"
        dt.Rows.Add(datarow)

        cboWelderName.DataSource = dt
        If dt.Rows.Count > 0 Then
            cboWelderName.DisplayMember = "WelderName"
            cboWelderName.ValueMember = "WelderName"
            ' Starting on "Select..." means an untouched combo fails SaveData's check.
            cboWelderName.SelectedIndex = 0
        End If

    End Sub

    Private Sub LoadWeldBatchNo()

        Dim datarow As DataRow
        Dim dt As DataTable
        dt = clsDBmWeldBatch.GetWeldBatchList()

        datarow = dt.NewRow()
        datarow(0) = "Select..."
        dt.Rows.InsertAt(datarow, 0)

        datarow = dt.NewRow()
        datarow(0) = "Other"
        dt.Rows.Add(datarow)

        ' The same layout as the welder list: "Select..." first and "Other" last, which the batch
        ' checks in SaveData and cboWeldBatchNo_SelectionChanged rely on.
        cboWeldBatchNo.DataSource = dt
        If dt.Rows.Count > 0 Then
            cboWeldBatchNo.DisplayMember = "WeldBatchName"
            cboWeldBatchNo.ValueMember = "WeldBatchName"
            cboWeldBatchNo.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Only "Select..." is added here; there is no "Other" row for procedures.
    ''' </summary>
    Private Sub LoadWeldProcedure()

        Dim datarow As DataRow
        Dim dt As DataTable
        dt = clsDBmWeldProcedure.GetWeldProcedureList()

        datarow = dt.NewRow()
        datarow(0) = "Select..."
        dt.Rows.InsertAt(datarow, 0)

        cboWeldProcedure.DataSource = dt
        If dt.Rows.Count > 0 Then
            cboWeldProcedure.DisplayMember = "WeldProcedure"
            cboWeldProcedure.ValueMember = "WeldProcedure"
            cboWeldProcedure.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Checks run in order. The first failure shows a message, focuses the control when one is
    ''' named and returns False with nothing written. True means the row was inserted or updated.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim dateStart As Date
        Dim strWeldBal As String
        Dim strWelderName As String
        Dim strWeldBatchNo As String
        Dim strWeldProcedure As String
        Dim strVerticalityH As String
        Dim strVerticalityV As String
        Dim strOther As String

        dateStart = dtpDate.Value

        ' The welder name and batch number come from the text boxes. SelectionChanged fills these
        ' from the combo, or leaves them for free text when "Other" is picked. The procedure is the
        ' one cboWeldProcedure_SelectionChanged kept.
        strWelderName = txtWelderNameOther.Text.Trim
        strWeldBatchNo = txtWeldBatchOther.Text.Trim
        strWeldProcedure = m_strWeldProcedure.Trim

        strVerticalityH = txtWeldVerticalityH.Text.Trim
        strVerticalityV = txtWeldVerticalityV.Text.Trim
        strOther = txtOther.Text.Trim
        strWeldBal = ""

        ' The Other text is required only while its box is ticked.
        If chkOther.Checked = True And strOther.Length = 0 Then
            clsGeneralMethods.ShowMsg("Please enter Pile Surface Preparation Other!")
            txtOther.Focus()
            Return False
        End If

        ' Index 0 is "Select...". The empty-text test catches "Other" being picked but left blank.
        If strWelderName.Length = 0 Or cboWelderName.SelectedIndex = 0 Then
            clsGeneralMethods.ShowMsg("Please select Welder Name!")
            cboWelderName.Focus()
            Return False
        End If

        If strWeldBatchNo.Length = 0 Or cboWeldBatchNo.SelectedIndex = 0 Then
            clsGeneralMethods.ShowMsg("Please select Weld Consumable Batch No!")
            cboWeldBatchNo.Focus()
            Return False
        End If

        If strWeldProcedure.Length = 0 Or cboWeldProcedure.SelectedIndex = 0 Then
            clsGeneralMethods.ShowMsg("Please select Weld Procedure!")
            cboWeldProcedure.Focus()
            Return False
        End If

        If strVerticalityH.Length = 0 Then
            clsGeneralMethods.ShowMsg("Please select Verticality Measurement - H:")
            txtWeldVerticalityH.Focus()
            Return False
        End If

        ' One box of the tolerance pair must be ticked; the paired handlers keep the two boxes
        ' opposite once either one changes.
        If chkWeldVerticalityHYes.Checked = False And chkWeldVerticalityHNo.Checked = False Then
            clsGeneralMethods.ShowMsg("Please specify Within Tolerance - H:")
            Return False
        End If

        If strVerticalityV.Length = 0 Then
            clsGeneralMethods.ShowMsg("Please select Verticality Measurement - V:")
            txtWeldVerticalityV.Focus()
            Return False
        End If

        If chkWeldVerticalityVYes.Checked = False And chkWeldVerticalityVNo.Checked = False Then
            clsGeneralMethods.ShowMsg("Please specify Within Tolerance - V:")
            Return False
        End If

        If m_guidID = Nothing Then

            ' InsertWelding returns the new ID, which is kept so the next save, such as one made
            ' before opening the inspection form, updates this row rather than inserting it again.
            m_guidID = clsDBWelding.InsertWelding( _
                                                m_strPileNo, _
                                                txtPileLength.Text, _
                                                txtPileDiameter.Text, _
                                                m_strPipeExtNo, _
                                                chkVerticalitySquare.Checked, _
                                                chkSunny.Checked, _
                                                chkOvercast.Checked, _
                                                chkCold.Checked, _
                                                chkWet.Checked, _
                                                chkRaining.Checked, _
                                                chkCleanWBrush.Checked, _
                                                chkCleanUseGrinder.Checked, _
                                                chkSandblast.Checked, _
                                                chkPreheat.Checked, _
                                                chkOther.Checked, _
                                                strOther, _
                                                strWeldProcedure, _
                                                strWelderName, _
                                                strWeldBal, _
                                                strWeldBatchNo, _
                                                strVerticalityH, _
                                                chkWeldVerticalityHYes.Checked, _
                                                strVerticalityV, _
                                                chkWeldVerticalityVYes.Checked, _
                                                dateStart, _
                                                DateTime.Now, _
                                                m_pipeExtensionID _
                                                )

            clsGeneralMethods.SetDataMofified(True)
        Else
            ' The update sends no pile or extension number; the row is found by m_guidID alone.
            Dim args As SqlParameter()
            Dim collectionParams As New List(Of SqlParameter)

            collectionParams.Add(New SqlParameter("@PileLength", txtPileLength.Text))
            collectionParams.Add(New SqlParameter("@PileDiameter", txtPileDiameter.Text))
            collectionParams.Add(New SqlParameter("@IsVerticalitySquare", chkVerticalitySquare.Checked))
            collectionParams.Add(New SqlParameter("@IsSunny", chkSunny.Checked))
            collectionParams.Add(New SqlParameter("@IsOvercast", chkOvercast.Checked))
            collectionParams.Add(New SqlParameter("@IsCold", chkCold.Checked))
            collectionParams.Add(New SqlParameter("@IsWet", chkWet.Checked))
            collectionParams.Add(New SqlParameter("@IsRaining", chkRaining.Checked))

            collectionParams.Add(New SqlParameter("@IsCleanWithBrush", chkCleanWBrush.Checked))
            collectionParams.Add(New SqlParameter("@IsCleanUseGrinder", chkCleanUseGrinder.Checked))
            collectionParams.Add(New SqlParameter("@IsSandBlast", chkSandblast.Checked))
            collectionParams.Add(New SqlParameter("@IsPreheat", chkPreheat.Checked))
            collectionParams.Add(New SqlParameter("@IsOther", chkOther.Checked))
            collectionParams.Add(New SqlParameter("@PileSurfaceOther", strOther))

            collectionParams.Add(New SqlParameter("@WeldProcedure", strWeldProcedure))
            collectionParams.Add(New SqlParameter("@WelderName", strWelderName))
            collectionParams.Add(New SqlParameter("@WeldBatchNo", strWeldBatchNo))

            collectionParams.Add(New SqlParameter("@WeldVerticalityH", strVerticalityH))
            collectionParams.Add(New SqlParameter("@WeldVerticalityV", strVerticalityV))

            collectionParams.Add(New SqlParameter("@WeldWithInToleranceH", chkWeldVerticalityHYes.Checked))
            collectionParams.Add(New SqlParameter("@WeldWithInToleranceV", chkWeldVerticalityVYes.Checked))

            collectionParams.Add(New SqlParameter("@StartDate", dtpDate.Value))
            collectionParams.Add(New SqlParameter("@PipeExtensionID", m_pipeExtensionID))

            args = collectionParams.ToArray
            clsDBWelding.Update(m_guidID, args)

            clsGeneralMethods.SetDataMofified(True)
        End If

        Return True

    End Function

    Private Sub chkOther_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOther.CheckedChanged
        ' Hiding the box keeps its text, and SaveData still saves that text even when the box is
        ' unticked.
        txtOther.Visible = chkOther.Checked
    End Sub

    Private Sub cboDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmb As ComboBox = CType(sender, ComboBox)
        ' Static creates the font once, on the first call, and reuses it on every later call.
        Static fntLarge As New Font("Microsoft Sans Serif", 30)
        cmb.Font = fntLarge
    End Sub

    Private Sub cboDropDownClosed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmb As ComboBox = CType(sender, ComboBox)
        Static fntNormal As New Font("Microsoft Sans Serif", 12)
        cmb.Font = fntNormal
    End Sub

    Private Sub txtOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOther.Click
        ' The keypad starts from the current text, and the text is replaced only when the keypad
        ' returns OK.
        Using frm As New frmKeypadAlpha("Other:")
            frm.Value = txtOther.Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtOther.Text = frm.Value
            End If
        End Using
    End Sub

    Private Sub chkWeldVerticalityHYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWeldVerticalityHYes.CheckedChanged
        ' Setting one box to the opposite of the other keeps the H pair opposite whichever box the
        ' user taps.
        chkWeldVerticalityHNo.Checked = Not chkWeldVerticalityHYes.Checked
    End Sub

    Private Sub chkWeldVerticalityHNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWeldVerticalityHNo.CheckedChanged
        chkWeldVerticalityHYes.Checked = Not chkWeldVerticalityHNo.Checked
    End Sub

    Private Sub chkWeldVerticalityVYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWeldVerticalityVYes.CheckedChanged
        ' The same rule as the H pair, applied to the V pair.
        chkWeldVerticalityVNo.Checked = Not chkWeldVerticalityVYes.Checked
    End Sub

    Private Sub chkWeldVerticalityVNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWeldVerticalityVNo.CheckedChanged
        chkWeldVerticalityVYes.Checked = Not chkWeldVerticalityVNo.Checked
    End Sub

    Private Sub txtWeldVerticalityH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWeldVerticalityH.Click
        Dim txt As TextBox = CType(sender, TextBox)

        Using frm As New frmKeypadNumeric("Verticality Measurement H:", txt.Text)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' N3 formats to three decimals, so 1.5 becomes "1.500" and 1234.5 becomes
                ' "1,234.500" under a culture that uses comma separators.
                txt.Text = frm.Value.ToString("N3")
            End If
        End Using
    End Sub

    Private Sub txtWeldVerticalityV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWeldVerticalityV.Click
        Dim txt As TextBox = CType(sender, TextBox)

        Using frm As New frmKeypadNumeric("Verticality Measurement V:", txt.Text)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = frm.Value.ToString("N3")
            End If
        End Using
    End Sub

    Private Sub txtWelderNameOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWelderNameOther.Click
        Using frm As New frmKeypadAlpha("Welder Name:")
            ' The sender is this text box, so the keypad edits the same control that was clicked.
            Dim txt As TextBox = CType(sender, TextBox)
            frm.Value = txt.Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = frm.Value
            End If
        End Using
    End Sub

    Private Sub txtWeldBatchOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWeldBatchOther.Click
        Using frm As New frmKeypadAlpha("Weld Batch No:")
            Dim txt As TextBox = CType(sender, TextBox)
            frm.Value = txt.Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = frm.Value
            End If
        End Using
    End Sub

    Private Sub cboWelderName_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWelderName.SelectionChanged
        Dim count As Integer
        count = cboWelderName.Items.Count
        ' The last row is "Other". Picking it clears the text box and shows it for free entry, and
        ' SaveData then requires something to be typed there.
        If cboWelderName.SelectedIndex = count - 1 Then
            txtWelderNameOther.Text = ""
            txtWelderNameOther.Visible = True
        Else
            ' For any other row the visible name is copied into the hidden text box, which is the
            ' value SaveData saves.
            txtWelderNameOther.Text = cboWelderName.Text
            txtWelderNameOther.Visible = False
        End If
    End Sub

    Private Sub cboWeldBatchNo_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWeldBatchNo.SelectionChanged
        Dim count As Integer
        count = cboWeldBatchNo.Items.Count
        ' The same rule as the welder name: the last row opens txtWeldBatchOther for free entry,
        ' and any other row is copied into it.
        If cboWeldBatchNo.SelectedIndex = count - 1 Then
            txtWeldBatchOther.Text = ""
            txtWeldBatchOther.Visible = True
        Else
            txtWeldBatchOther.Text = cboWeldBatchNo.Text
            txtWeldBatchOther.Visible = False
        End If
    End Sub

    Private Sub cboWeldProcedure_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWeldProcedure.SelectionChanged
        ' The procedure list has no "Other" row and the form no free-text box for it, so the
        ' picked row is kept as it is; "Select..." keeps none.
        If cboWeldProcedure.SelectedIndex > 0 Then
            m_strWeldProcedure = cboWeldProcedure.Text
        Else
            m_strWeldProcedure = ""
        End If
    End Sub

End Class
