' A Windows form for adding or editing a pipe transfer-in transaction. An empty ID given to the
' constructor puts it in add mode; any other ID makes Load fill the controls from the stored row
' through PopulateForm. Save checks that the con-note and pipe number are filled in. It then calls
' clsDBPipeTransaction.Insert, or builds ten SQL parameters for clsDBPipeTransaction.Update. Pipe
' condition index 0 disables the mode-of-failure box, and that value is blanked on save.
Imports System.Data.SqlClient

Public Class frmPipeTransferInAddEdit

    ''' <summary>
    ''' Holds Guid.Empty in add mode, so each check against Nothing tests for Guid.Empty.
    ''' </summary>
    Private guidID As New Guid
    Private isTransferedIn As Boolean = False

    Public Sub New(ByVal guidPipeTransID As Guid)
        InitializeComponent()
        guidID = guidPipeTransID
    End Sub
    ''' <summary>
    ''' Dispatches on the explorer bar item key. Keys other than "Save" and "Close" do nothing.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Save"
                AddEditPipeTransaction()
            Case "Close"
                Me.Close()
        End Select
    End Sub
    Private Sub AddEditPipeTransaction()
        Try
            '''''''' variables
            Dim guidDestinationLocationID As Guid
            Dim strConnote As String
            Dim strPipeNumber As String
            Dim strPipeCondition As String
            Dim dtePipeTransactionDate As Date
            Dim strModeOfFailure As String
            Dim strComment As String

            guidDestinationLocationID = cboToLocation.SelectedValue
            strConnote = txtDeliveryNo.Text.Trim
            strPipeNumber = txtPipeCode.Text.Trim

            strPipeCondition = cboPipeCondition.Text
            dtePipeTransactionDate = dtpTransferDate.Value
            strModeOfFailure = cboModeOfFailure.Text
            strComment = txtComment.Text.Trim

            ' Checks the con-note before the pipe number. The first blank field gets focus and
            ' nothing is saved.
            If strConnote.Length = 0 Then
                MessageBox.Show("Con-note # is blank. Enter Con-note #?")
                txtDeliveryNo.Focus()
                Exit Sub
            End If
            If strPipeNumber.Length = 0 Then
                MessageBox.Show("Pipe # is blank. Enter Pipe #?")
                txtPipeCode.Focus()
                Exit Sub
            End If

            ' Condition index 0 carries no failure mode, so a stale mode-of-failure text is not
            ' stored.
            If cboPipeCondition.SelectedIndex = 0 Then
                strModeOfFailure = ""
            End If

            If guidID = Nothing Then ' Add
                ' The same date goes in as local time and as UTC. The origin location is parsed
                ' from the current location string, and an invalid Guid string throws into the
                ' catch below.
                Call clsDBPipeTransaction.Insert(strConnote, strPipeNumber, g_constTRANSFERIN, Nothing, guidDestinationLocationID, strPipeCondition, strComment, strModeOfFailure, g_guidUserLogonID, dtePipeTransactionDate, dtePipeTransactionDate.ToUniversalTime, Nothing, New Guid(g_strCurrentLocationID))
                ' The form stays open. Con-note, location, condition and date are kept, and only
                ' the pipe code and comment are cleared.
                txtPipeCode.Text = ""
                txtComment.Text = ""
                MessageBox.Show("Inserted successfully!")
            Else
                Dim ptParameters(9) As SqlParameter
                ptParameters(0) = New SqlParameter("@ConnoteNo", strConnote)
                ptParameters(1) = New SqlParameter("@PipeNumber", strPipeNumber)
                ptParameters(2) = New SqlParameter("@TransactionType", g_constTRANSFERIN)
                ptParameters(3) = New SqlParameter("@DestinationLocationID", guidDestinationLocationID)
                ptParameters(4) = New SqlParameter("@PipeCondition", strPipeCondition)
                ptParameters(5) = New SqlParameter("@TransactionDescription", strComment)
                ptParameters(6) = New SqlParameter("@ModeOfFailure", strModeOfFailure)
                ptParameters(7) = New SqlParameter("@TransactionDate", dtePipeTransactionDate)
                ptParameters(8) = New SqlParameter("@TransactionUTCDate", dtePipeTransactionDate.ToUniversalTime)
                ' The type is given explicitly because a DBNull value alone carries no SQL type.
                ptParameters(9) = New SqlParameter("@SyncedUTCDate", SqlDbType.DateTime) With {.Value = DBNull.Value}

                Call clsDBPipeTransaction.Update(guidID, ptParameters)
                MessageBox.Show("Updated successfully!")
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure from parsing or the database is shown here, and the form stays open.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmPipeTransferInAddEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboToLocation.DataSource = clsDBStoreLocation.GetDataTable()
        cboToLocation.DisplayMember = "StoreName"
        cboToLocation.ValueMember = "LocationID"

        ' An empty current location clears the selection. Otherwise the row whose LocationID
        ' matches is selected.
        cboToLocation.SelectedValue = If(g_strCurrentLocationID = "", Nothing, New Guid(g_strCurrentLocationID))
        ' Changing to index 0 raises SelectedIndexChanged, which disables the mode-of-failure box.
        cboPipeCondition.SelectedIndex = 0
        cboModeOfFailure.SelectedIndex = 0

        If g_ApplicationMode = ApplicationMode.LocalStores Then
            cboToLocation.Enabled = False
        End If

        If guidID = Nothing Then
            Me.Text = "Pipe Transfer In - Add"
        Else
            Me.Text = "Pipe Transfer In - Edit"
            ' Runs after the defaults are set, so stored values override them.
            PopulateForm()
        End If
    End Sub
    Private Sub PopulateForm()
        Dim ptParameters(0) As SqlParameter
        ptParameters(0) = New SqlParameter("@PipeTransactionID", guidID)
        Dim dtbPipeTrans As DataTable = clsDBPipeTransaction.GetDataTable(ptParameters)
        ' With no matching row, the add-mode defaults stay in place.
        If dtbPipeTrans.Rows.Count > 0 Then
            With dtbPipeTrans.Rows(0)
                cboToLocation.SelectedValue = .Item("DestinationLocationID")
                txtDeliveryNo.Text = .Item("ConnoteNo")
                txtPipeCode.Text = .Item("PipeNumber")
                ' Setting Text can raise SelectedIndexChanged, which resets the mode of failure.
                ' ModeOfFailure must therefore be assigned after this line.
                cboPipeCondition.Text = .Item("PipeCondition")
                dtpTransferDate.Value = .Item("TransactionDate")
                txtComment.Text = .Item("TransactionDescription")
                cboModeOfFailure.Text = .Item("ModeOfFailure")
            End With
        End If
    End Sub

    Private Sub cboPipeCondition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPipeCondition.SelectedIndexChanged
        ' Index 0 disables the box. Any other index enables it and resets it to its first entry.
        If cboPipeCondition.SelectedIndex = 0 Then
            cboModeOfFailure.Enabled = False
        Else
            cboModeOfFailure.Enabled = True
            cboModeOfFailure.SelectedIndex = 0
        End If
    End Sub

End Class
