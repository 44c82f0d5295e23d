''' <summary>
''' Adds a new pile-schedule record or edits an existing one, depending on whether the constructor
''' received a pile ID. On load, an ID switches the form to edit mode and fills the controls from
''' the row clsDBPileSchedule returns for that ID. The explorer bar's Save item runs AddEditPile,
''' which trims and checks the required fields. It then either confirms the pile number is unused
''' and inserts a row, or updates the existing row by ID with named parameters. The guidID field,
''' set once in the constructor, picks the mode in both Load and Save.
''' </summary>
Public Class frmPileAddEdit
    Private guidID As Guid = Nothing
    Public Sub New(ByVal guidPileID As Guid)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        guidID = guidPileID
    End Sub

    ''' <summary>
    ''' Only the "Save" and "Close" item keys do anything; a click on any other item falls through
    ''' the Select Case and is ignored.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case Is = "Save"
                AddEditPile()
            Case Is = "Close"
                Me.Close()
        End Select
    End Sub

    Private Sub frmPileAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default driving-band choice is set before PopulateForm runs, so an edited pile whose
        ' DrivingBands is "No" can still override it with index 1.
        cboDrivingBand.SelectedIndex = 0

        ' Both statements after Else belong to the single-line Else branch, so PopulateForm runs
        ' only when an ID was passed in.
        If guidID = Nothing Then Me.Text = "Pile - Add" Else Me.Text = "Pile - Edit" : PopulateForm()

    End Sub

    Private Sub AddEditPile()
        Try
            Dim strPileNumber As String = txtPileNo.Text.Trim
            Dim strPileDiameter As String = txtDiameter.Text.Trim
            Dim strWallThickness As String = txtWallThickness.Text.Trim
            Dim strLength As String = txtLength.Text.Trim
            Dim strCoatingLength As String = txtCoatingLength.Text.Trim

            Dim strDrivingBand As String = cboDrivingBand.Text

            Dim strPredrill As String = cboPredrill.Text
            Dim strPredrillDepth As String = txtPredrillDepth.Text
            Dim strPilingPlatformLevel As String = txtPilePlatformLevel.Text.Trim
            Dim strPileCutOffLevel As String = txtPileCutoffLevel.Text.Trim
            Dim strDesignToeLevel As String = txtDesignToe.Text.Trim
            Dim strTensionPlugRequired As String = cboTensionPlug.Text
            Dim strTensionPlugLength As String = txtTensionPlugLength.Text.Trim

            ' The checks run in order and stop at the first blank field, focusing it; predrill,
            ' levels and tension plug are not required.
            If strPileNumber.Length = 0 Then
                MessageBox.Show("Enter Pile #?")
                txtPileNo.Focus()
                Exit Sub
            ElseIf strPileDiameter.Length = 0 Then
                MessageBox.Show("Enter Diameter?")
                txtDiameter.Focus()
                Exit Sub
            ElseIf strWallThickness.Length = 0 Then
                MessageBox.Show("Enter Wall Thickness")
                txtWallThickness.Focus()
                Exit Sub
            ElseIf strLength.Length = 0 Then
                MessageBox.Show("Enter Length?")
                txtLength.Focus()
                Exit Sub
            ElseIf strCoatingLength.Length = 0 Then
                MessageBox.Show("Enter Coating Length?")
                txtCoatingLength.Focus()
                Exit Sub
            ElseIf guidID = Nothing Then
                Dim paramChkPileExistance(0) As SqlClient.SqlParameter
                paramChkPileExistance(0) = New SqlClient.SqlParameter("@PileNumber", strPileNumber)
                ' The same GetDataTable method is used for this lookup by @PileNumber and for
                ' PopulateForm's lookup by @PileID; any returned row counts as a duplicate.
                Dim dtCheckExistance As DataTable = clsDBPileSchedule.GetDataTable(paramChkPileExistance)
                If dtCheckExistance.Rows.Count > 0 Then
                    MessageBox.Show("This Pile # already exists. Re-Enter Pile #?")
                    txtPileNo.Focus()
                    txtPileNo.SelectAll()
                    Exit Sub
                Else
                    ' Arguments are positional, so the slot of each value depends on the order of
                    ' Insert's parameters; columns this form does not collect get empty strings,
                    ' and each insert gets a fresh Guid.
                    clsDBPileSchedule.Insert(Guid.NewGuid(), strPileNumber, strPredrill, strPredrillDepth, strDrivingBand, "", strPileDiameter, strWallThickness, "", "", strPilingPlatformLevel, strPileCutOffLevel, "", "", "", "", "", "", strTensionPlugLength, "", "", strLength, strCoatingLength, Date.Now, "", "", "", "", "", "", strDesignToeLevel, "", "", "", "", "", Nothing, True)
                    ' Only the five required fields and the driving band are reset, and the form
                    ' stays open so another pile can be entered straight away.
                    txtPileNo.Text = ""
                    txtDiameter.Text = ""
                    txtWallThickness.Text = ""
                    txtLength.Text = ""
                    txtCoatingLength.Text = ""
                    cboDrivingBand.SelectedIndex = 0
                    MessageBox.Show("Inserted successfully!")
                End If
            Else
                'updating list
                Dim parameters(12) As SqlClient.SqlParameter
                ' The array has thirteen slots, indices 0 to 12, so a new field means raising the
                ' bound. Each name is a PileSchedule column, as in the insert above.
                parameters(0) = New SqlClient.SqlParameter("@PileNumber", strPileNumber)
                parameters(1) = New SqlClient.SqlParameter("@PileDiameter", strPileDiameter)
                parameters(2) = New SqlClient.SqlParameter("@WallThickness", strWallThickness)
                parameters(3) = New SqlClient.SqlParameter("@Length", strLength)
                parameters(4) = New SqlClient.SqlParameter("@CoatingLength", strCoatingLength)
                parameters(5) = New SqlClient.SqlParameter("@DrivingBands", strDrivingBand)
                parameters(6) = New SqlClient.SqlParameter("@CreatedDate", Date.Now)
                parameters(7) = New SqlClient.SqlParameter("@PredrillRequired", strPredrill)
                parameters(8) = New SqlClient.SqlParameter("@TensionPlugLength", strTensionPlugLength)
                parameters(9) = New SqlClient.SqlParameter("@PilingPlatformLevel", strPilingPlatformLevel)
                parameters(10) = New SqlClient.SqlParameter("@PileCutOffLevel", strPileCutOffLevel)
                parameters(11) = New SqlClient.SqlParameter("@PileToeRL", strDesignToeLevel)
                parameters(12) = New SqlClient.SqlParameter("@PredrillDepth", strPredrillDepth)
                ' Edit mode updates the row by guidID, then closes the form, unlike add mode,
                ' which stays open.
                clsDBPileSchedule.Update(guidID, parameters)

                MessageBox.Show("Updated successfully!")
                Me.Close()
            End If

        Catch ex As Exception
            ' Any failure in validation, lookup, insert or update ends up here; the form stays
            ' open with the entered text intact.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PopulateForm()
        Dim paramPileID(0) As SqlClient.SqlParameter
        paramPileID(0) = New SqlClient.SqlParameter("@PileID", guidID)
        Dim dtPileInfo As DataTable = clsDBPileSchedule.GetDataTable(paramPileID)
        ' When no row matches the ID, the controls stay blank while the title still reads "Pile -
        ' Edit".
        If dtPileInfo.Rows.Count > 0 Then
            Dim drPile As DataRow = dtPileInfo.Rows(0)
            txtPileNo.Text = drPile("PileNumber")
            ' The pile number cannot be changed while editing, so the duplicate check is needed
            ' only in add mode.
            txtPileNo.Enabled = False
            txtDiameter.Text = drPile("PileDiameter")
            ' Concatenating with "" turns a DBNull column into an empty string before it is
            ' assigned to Text.
            txtWallThickness.Text = drPile("WallThickness") & ""
            txtLength.Text = drPile("Length")
            txtCoatingLength.Text = drPile("CoatingLength") & ""
            cboPredrill.Text = drPile("PredrillRequired") & ""
            txtPredrillDepth.Text = drPile("PredrillDepth") & ""
            txtPilePlatformLevel.Text = drPile("PilingPlatformLevel") & ""
            txtPileCutoffLevel.Text = drPile("PileCutOffLevel") & ""
            txtDesignToe.Text = drPile("PileToeRL") & ""
            txtTensionPlugLength.Text = drPile("TensionPlugLength") & ""
            ' DrivingBands holds the "Yes"/"No" text that Save writes from the combo box.
            Dim blnDrivingBand As Boolean = drPile("DrivingBands") & "" <> "No"
            ' Only the exact text "No" gives False here; "Yes", an empty value or a null all leave
            ' the combo box at index 0.
            If Not blnDrivingBand Then
                cboDrivingBand.SelectedIndex = 1
            End If
            drPile = Nothing
        End If
    End Sub
End Class
