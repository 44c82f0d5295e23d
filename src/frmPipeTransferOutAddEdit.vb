''' <summary>
''' A Windows Forms dialog that adds or edits one transfer-out pipe transaction. The constructor
''' stores a transaction ID, and an empty Guid means add mode. In edit mode, Load fills the controls
''' from the database through PopulateForm. The explorer bar's Save item validates the input. It
''' then either inserts a record and keeps the dialog open for the next pipe, or updates the
''' existing record through a parameter array and closes. Load binds both location combos before
''' PopulateForm sets their selected values, and that order is required.
''' </summary>
Public Class frmPipeTransferOutAddEdit

    ''' <summary>
    ''' Assigning Nothing to a Guid gives Guid.Empty, so later comparisons against Nothing test for
    ''' add mode.
    ''' </summary>
    Dim guidID As Guid = Nothing
    Dim strDeliverNo As String = ""
    Public Sub New(ByVal guidPipeTransID As Guid, ByVal strDeliverNumber As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        guidID = guidPipeTransID
        strDeliverNo = strDeliverNumber

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim strKey As String = e.Item.Key

        Select Case strKey
            Case "Save"
                AddEditPipeTransaction()
            Case "Close"
                Me.Close()
        End Select
    End Sub

    Private Sub AddEditPipeTransaction()
        ' Any exception from reading controls or saving lands in the Catch, which shows only its
        ' message and leaves the form open.
        Try

            Dim guidSourceLocationID As Guid = cboFromLocation.SelectedValue
            Dim guidDestinationLocationID As Guid = cboToLocation.SelectedValue
            Dim strDeliveryNo As String = txtDeliveryNo.Text.Trim
            Dim strPipeCode As String = txtPipeCode.Text.Trim
            Dim strPipeCondition As String = cboPipeCondition.Text
            Dim dtTransferDate As Date = dtpTransferDate.Value
            Dim strComment As String = txtComment.Text.Trim
            Dim strModeOfFailure As String = cboModeOfFailure.Text


            'Validate
            If guidSourceLocationID = guidDestinationLocationID Then
                ' The checks run in order and stop at the first failure, focusing the control to
                ' correct, so nothing is saved.
                MessageBox.Show("From Location and To Location are the same. Select different To Location?")
                cboToLocation.Focus()
                Exit Sub
            End If
            If strDeliveryNo.Length = 0 Then
                MessageBox.Show("Con-note # is blank. Enter Con-note #?")
                txtDeliveryNo.Focus()
                Exit Sub
            End If
            If strPipeCode.Length = 0 Then
                MessageBox.Show("Pipe # is blank. Enter Pipe #?")
                txtPipeCode.Focus()
                Exit Sub

            End If
            ' Condition index 0 needs no mode of failure, so the mode is blanked here even if the
            ' combo still shows text.
            If Me.cboPipeCondition.SelectedIndex = 0 Then
                strModeOfFailure = ""
            End If
            If guidID = Nothing Then
                ' The transfer date is sent both as entered and converted to UTC, and the current
                ' store's ID string is parsed into a Guid for the final argument.
                clsDBPipeTransaction.Insert(strDeliveryNo, strPipeCode, g_constTRANSFEROUT, guidSourceLocationID, guidDestinationLocationID, strPipeCondition, strComment, strModeOfFailure, g_guidUserLogonID, dtTransferDate, dtTransferDate.ToUniversalTime, Nothing, New Guid(g_strCurrentLocationID))

                ' Only the pipe number and comment are cleared, so the con-note, locations,
                ' condition and date carry over for further pipes on the same delivery.
                txtPipeCode.Text = ""
                txtComment.Text = ""
                MessageBox.Show("Inserted successfully!")
            Else

                ' A bound of 10 gives eleven slots, indexes 0 to 10, one per parameter below.
                Dim dclLoad(10) As SqlClient.SqlParameter
                dclLoad(0) = New SqlClient.SqlParameter("@ConnoteNo", strDeliveryNo)
                dclLoad(1) = New SqlClient.SqlParameter("@PipeNumber", strPipeCode)
                dclLoad(2) = New SqlClient.SqlParameter("@TransactionType", g_constTRANSFEROUT)
                dclLoad(3) = New SqlClient.SqlParameter("@DestinationLocationID", guidDestinationLocationID)
                dclLoad(4) = New SqlClient.SqlParameter("@PipeCondition", strPipeCondition)
                dclLoad(5) = New SqlClient.SqlParameter("@TransactionDescription", strComment)
                dclLoad(6) = New SqlClient.SqlParameter("@ModeOfFailure", strModeOfFailure)
                dclLoad(7) = New SqlClient.SqlParameter("@TransactionDate", dtTransferDate)
                dclLoad(8) = New SqlClient.SqlParameter("@TransactionUTCDate", dtTransferDate.ToUniversalTime)
                ' The value is DBNull, so the DateTime type is set explicitly rather than inferred
                ' from the value.
                dclLoad(9) = New SqlClient.SqlParameter("@SyncedUTCDate", SqlDbType.DateTime) With {.Value = DBNull.Value}
                dclLoad(10) = New SqlClient.SqlParameter("@SourceLocationID", guidSourceLocationID)
                clsDBPipeTransaction.Update(guidID, dclLoad)

                MessageBox.Show("Updated successfully!")
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    Private Sub PopulateForm()
        Dim dclLoad(0) As SqlClient.SqlParameter
        dclLoad(0) = New SqlClient.SqlParameter("@PipeTransactionID", guidID)
        Dim dtbData As DataTable = clsDBPipeTransaction.GetDataTable(dclLoad)
        ' If no row matches the ID, the form keeps the defaults set in Load.
        If dtbData.Rows.Count > 0 Then
            Dim dtrRow As DataRow = dtbData.Rows(0)
            cboFromLocation.SelectedValue = dtrRow("SourceLocationID")
            cboToLocation.SelectedValue = dtrRow("DestinationLocationID")
            txtDeliveryNo.Text = dtrRow("ConnoteNo")
            txtPipeCode.Text = dtrRow("PipeNumber")
            cboPipeCondition.Text = dtrRow("PipeCondition")
            dtpTransferDate.Value = dtrRow("TransactionDate")
            txtComment.Text = dtrRow("TransactionDescription")
            ' The mode is set after the condition because a condition change can raise
            ' SelectedIndexChanged, which empties or deselects this combo.
            cboModeOfFailure.Text = dtrRow("ModeOfFailure")
            dtrRow = Nothing
        End If
    End Sub
    Private Sub frmPipeTransferOutAddEdit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Both combos list store locations with LocationID as the value, which the Guid
        ' conversions in AddEditPipeTransaction and PopulateForm depend on.
        cboFromLocation.DataSource = clsDBStoreLocation.GetDataTable
        cboFromLocation.DisplayMember = "StoreName"
        cboFromLocation.ValueMember = "LocationID"

        cboToLocation.DataSource = clsDBStoreLocation.GetDataTable
        cboToLocation.DisplayMember = "StoreName"
        cboToLocation.ValueMember = "LocationID"

        ' Moving the condition to index 0 can raise SelectedIndexChanged, which disables the
        ' mode-of-failure combo before its own index is set.
        cboPipeCondition.SelectedIndex = 0
        cboModeOfFailure.SelectedIndex = 0

        If g_ApplicationMode = ApplicationMode.LocalStores Then
            ' In local-stores mode, the source is fixed to the current store, and an empty store
            ' ID leaves no selection.
            cboFromLocation.SelectedValue = If(g_strCurrentLocationID = "", Nothing, New Guid(g_strCurrentLocationID))
            cboFromLocation.Enabled = False
        End If

        If guidID = Nothing Then
            Me.Text = "Pipe Transfer Out - Add"
        Else
            Me.Text = "Pipe Transfer Out - Edit"
            PopulateForm()
        End If

    End Sub

    Private Sub cboPipeCondition_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPipeCondition.SelectedIndexChanged
        ' Other conditions enable the mode combo with no selection, so the user picks a mode
        ' afresh.
        If cboPipeCondition.SelectedIndex = 0 Then
            cboModeOfFailure.Enabled = False
            cboModeOfFailure.Text = ""
        Else
            cboModeOfFailure.Enabled = True
            cboModeOfFailure.SelectedIndex = -1
        End If
    End Sub
End Class
