' A dialog adds or edits one mode-of-failure description, with the mode chosen by the ID passed to
' the constructor: an empty Guid means add, and any other value means edit. On load, edit mode
' fills the text box from that record's row. The explorer bar's Save item then inserts or updates,
' and its Close item closes the form.
Imports System.Data.SqlClient

Public Class frmModeOfFailureAddEdit
    ''' <summary>
    ''' Assigning Nothing yields Guid.Empty, and that value marks add mode throughout the form.
    ''' </summary>
    Private guidID As Guid = Nothing

    Sub New(ByVal guidModeOfFailureID As Guid)
        InitializeComponent()
        guidID = guidModeOfFailureID
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim strItemKey As String = e.Item.Key

        If strItemKey = "Save" Then
            AddEditModeOfFailure()
        ElseIf strItemKey = "Close" Then
            Me.Close()
        End If
    End Sub

    Private Sub AddEditModeOfFailure()
        Try
            Dim MOFDescription As String = txtModeOfFailure.Text.Trim

            If MOFDescription.Length = 0 Then
                MessageBox.Show("Description is blank. Enter Pipe Condition Name?")
            ElseIf guidID = Nothing Then
                Dim sqlCheckCon(0) As SqlParameter
                sqlCheckCon(0) = New SqlParameter("@Description", MOFDescription)

                Dim dtCheckConName As DataTable = clsDBModeOfFailure.GetDataTable(sqlCheckCon)

                If dtCheckConName.Rows.Count > 0 Then
                    MessageBox.Show("This mode of failure exists. Re-Enter Description?")
                    txtModeOfFailure.Focus()
                    txtModeOfFailure.SelectAll()
                Else
                    Call clsDBModeOfFailure.Insert(MOFDescription)
                    ' Clearing the box keeps the form open so another mode can be entered.
                    txtModeOfFailure.Text = ""
                    MessageBox.Show("Inserted successfully!")
                End If
            Else
                ' The edit path skips the duplicate check, and the form closes only after the
                ' update call returns without error.
                Dim sql(0) As SqlParameter
                sql(0) = New SqlParameter("@Description", MOFDescription)

                Call clsDBModeOfFailure.Update(guidID, sql)

                MessageBox.Show("Updated successfully!")
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PopulateForm()
        Dim sql(0) As SqlParameter

        sql(0) = New SqlParameter("@ID", guidID)

        Dim dt As DataTable = clsDBModeOfFailure.GetDataTable(sql)

        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                ' If several rows come back, only the first row's Description is used.
                txtModeOfFailure.Text = .Item("Description")
            End With
        End If
    End Sub

    Private Sub frmModeOfFailureAddEdit_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If guidID = Nothing Then
            Me.Text = "Mode Of Failure - Add"
        Else
            Me.Text = "Mode Of Failure - Edit"
            PopulateForm()
        End If
    End Sub

End Class
