Imports System.Data.SqlClient

''' <summary>
''' Adds a new pipe or edits an existing one; Save validates the required fields and then inserts
''' after a duplicate-number check, or updates.
''' </summary>
Public Class frmPipeAddEdit
    ''' <summary>
    ''' An empty ID puts the form in add mode; any other value is the pipe being edited.
    ''' </summary>
    Private guidID As Guid = Nothing

    ''' <summary>
    ''' The ID is stored before Load runs, because Load reads it to choose between add and edit
    ''' mode.
    ''' </summary>
    Public Sub New(ByVal guidPipeID As Guid)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        guidID = guidPipeID
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Save"
                AddEditPipe()
            Case "Close"
                Me.Close()
        End Select
    End Sub

    Private Sub frmPipeAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 stands for driving bands present; PopulateForm changes this only when the stored
        ' value is false or null.
        cboDrivingBand.SelectedIndex = 0

        ' Nothing for a Guid is Guid.Empty, so this is the add-mode test.
        If guidID = Nothing Then
            Me.Text = "Pipe - Add"
        Else
            Me.Text = "Pipe - Edit"
            PopulateForm()
        End If
    End Sub

    ''' <summary>
    ''' Reads every field trimmed and checks five required fields in a fixed order. Connote, heat,
    ''' coil, production date, manufacturer and remark may be empty. All values except driving bands
    ''' go to the data layer as strings.
    ''' </summary>
    Private Sub AddEditPipe()
        Try
            Dim strPipeNumber As String = txtPipeNo.Text.Trim
            Dim strConnoteNo As String = txtConnoteNo.Text.Trim
            Dim strHeatNo As String = txtHeatNo.Text.Trim
            Dim strCoilNo As String = txtCoilNo.Text.Trim
            Dim strPipeDiameter As String = txtDiameter.Text.Trim
            Dim strWallThickness As String = txtWallThickness.Text.Trim
            Dim strLength As String = txtLength.Text.Trim
            Dim strCoatingLength As String = txtCoatingLength.Text.Trim
            ' Index 0 gives True; any other index gives False.
            Dim blnDrivingBands As Boolean = (cboDrivingBand.SelectedIndex = 0)
            Dim strProductionDate As String = txtProductionDate.Text.Trim
            Dim strManufacturedBy As String = txtManufacturedBy.Text.Trim
            Dim strRemark As String = txtRemark.Text.Trim

            ' Only the first empty field is reported. Example: with diameter and length both
            ' blank, only "Enter Diameter?" is shown and focus goes to txtDiameter.
            If strPipeNumber.Length = 0 Then
                MessageBox.Show("Enter Pipe #?")
                txtPipeNo.Focus()
                Exit Sub
            ElseIf strPipeDiameter.Length = 0 Then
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
            End If

            ' The duplicate check runs only in add mode; an edit can change the pipe number
            ' without it.
            If guidID = Nothing Then
                Dim paramChkPipeExistance(0) As SqlParameter
                paramChkPipeExistance(0) = New SqlParameter("@PipeNumber", strPipeNumber)
                ' Any returned row with this pipe number blocks the insert, and the text is
                ' selected for retyping.
                Dim dtCheckExistance As DataTable = clsDBPipe.GetDataTable(paramChkPipeExistance)
                If dtCheckExistance.Rows.Count > 0 Then
                    MessageBox.Show("This Pipe # already exists. Re-Enter Pipe #?")
                    txtPipeNo.Focus()
                    txtPipeNo.SelectAll()
                    Exit Sub
                End If

                clsDBPipe.Insert(strPipeNumber, strConnoteNo, strHeatNo, strCoilNo, strPipeDiameter, strWallThickness, strLength, strRemark, strCoatingLength, blnDrivingBands, strProductionDate, strManufacturedBy, Date.Now, Nothing)

                ' The form stays open for the next pipe, with the fields cleared.
                txtPipeNo.Text = ""
                ' Connote, diameter, wall thickness, length, coating length, driving bands,
                ' production date and manufacturer are left as they were for the next entry.
                txtHeatNo.Text = ""
                txtCoilNo.Text = ""
                txtRemark.Text = ""
                MessageBox.Show("Inserted successfully!")
            Else
                ' Every field is sent as a named parameter, changed or not, with ModifiedDate set
                ' to the local time now.
                Dim pipeParameters As New List(Of SqlParameter)
                pipeParameters.Add(New SqlParameter("@PipeNumber", strPipeNumber))
                pipeParameters.Add(New SqlParameter("@ConnoteNo", strConnoteNo))
                pipeParameters.Add(New SqlParameter("@HeatNo", strHeatNo))
                pipeParameters.Add(New SqlParameter("@CoilNo", strCoilNo))
                pipeParameters.Add(New SqlParameter("@PipeDiameter", strPipeDiameter))
                pipeParameters.Add(New SqlParameter("@WallThickness", strWallThickness))
                pipeParameters.Add(New SqlParameter("@Length", strLength))
                pipeParameters.Add(New SqlParameter("@Remark", strRemark))
                pipeParameters.Add(New SqlParameter("@CoatingLength", strCoatingLength))
                pipeParameters.Add(New SqlParameter("@DrivingBands", blnDrivingBands))
                pipeParameters.Add(New SqlParameter("@ProductionDate", strProductionDate))
                pipeParameters.Add(New SqlParameter("@ManufacturedBy", strManufacturedBy))
                pipeParameters.Add(New SqlParameter("@ModifiedDate", Date.Now))
                clsDBPipe.Update(guidID, pipeParameters.ToArray())

                MessageBox.Show("Updated successfully!")
                ' Unlike add mode, a successful edit closes the form.
                Me.Close()
            End If

        Catch ex As Exception
            ' On any failure the form stays open with the entered values intact.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PopulateForm()
        ' If no row matches the ID, the fields keep their defaults while the title still says
        ' Edit, and Save would then send an update for that ID.
        Dim dtPipe As DataTable = clsDBPipe.GetDataTable(guidID)
        If dtPipe.Rows.Count > 0 Then
            Dim drPipe As DataRow = dtPipe.Rows(0)
            ' ToString turns a DBNull column into an empty string, so null fields show as blank.
            txtPipeNo.Text = drPipe("PipeNumber").ToString
            txtConnoteNo.Text = drPipe("ConnoteNo").ToString
            txtHeatNo.Text = drPipe("HeatNo").ToString
            txtCoilNo.Text = drPipe("CoilNo").ToString
            txtDiameter.Text = drPipe("PipeDiameter").ToString
            txtWallThickness.Text = drPipe("WallThickness").ToString
            txtLength.Text = drPipe("Length").ToString
            txtCoatingLength.Text = drPipe("CoatingLength").ToString
            ' Null or false selects index 1; true keeps the index 0 set in Load.
            If drPipe("DrivingBands") Is DBNull.Value OrElse Not CBool(drPipe("DrivingBands")) Then
                cboDrivingBand.SelectedIndex = 1
            End If
            txtProductionDate.Text = drPipe("ProductionDate").ToString
            txtManufacturedBy.Text = drPipe("ManufacturedBy").ToString
            txtRemark.Text = drPipe("Remark").ToString
        End If
    End Sub
End Class
