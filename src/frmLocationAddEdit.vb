''' <summary>
''' Add/edit dialog for a store location: the constructor's ID picks the mode, and Load binds the
''' country list, sets the title and, when editing, fills the fields from the database. The explorer
''' bar's Save item runs the add-or-update routine. It validates the trimmed input and rejects a
''' duplicate name before writing through clsDBStoreLocation. After an insert the form clears itself
''' for another entry; after an update it closes.
''' </summary>
Public Class frmLocationAddEdit

    ''' <summary>
    ''' Defaults to Guid.Empty, which `= Nothing` also equals, so an empty ID means add mode and any
    ''' other value is the location being edited.
    ''' </summary>
    Private guidLocationID As Guid = New Guid()

    ''' <summary>
    ''' Pass Guid.Empty to open a blank add form, or an existing location ID to edit it; the value
    ''' is only stored here and read on Load and Save.
    ''' </summary>
    Public Sub New(ByVal guidLocation As Guid)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        Me.guidLocationID = guidLocation
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        ' Only the "Save" and "Close" item keys are handled; clicks on any other item do nothing.
        Select Case e.Item.Key
            Case "Save"
                Call AddEditLocation()
            Case "Close"
                Me.Close()
        End Select
    End Sub

    Private Sub AddEditLocation()
        Try
            Dim locationName As String = txtLocationName.Text.Trim()
            Dim locationCode As String = txtLocationCode.Text.Trim()
            ' Country comes from the list bound on Load and is not validated, unlike name and
            ' code.
            Dim locationCountry As String = cboCountry.SelectedValue
            Dim address As String = txtAddress.Text.Trim()
            Dim state As String = txtState.Text.Trim()
            Dim postCode As String = txtPostCode.Text.Trim()
            Dim phone As String = txtPhoneNumber.Text.Trim()


            ' Trim runs first, so a name of only spaces counts as blank here.
            If locationName.Length = 0 Then
                MessageBox.Show("Locaion Name is blank. Enter Location Name?")
                Exit Sub
            End If

            If locationCode.Length = 0 Then
                MessageBox.Show("Locaion Code is blank. Enter Location Code?")
                Exit Sub
            End If


            If guidLocationID = Nothing Then

                ' Add mode: any row returned for this name blocks the insert.
                Dim para(0) As SqlClient.SqlParameter
                para(0) = New SqlClient.SqlParameter("@StoreName", locationName)
                Dim dt As System.Data.DataTable = clsDBStoreLocation.GetDataTable(para)
                If dt.Rows.Count > 0 Then
                    MessageBox.Show("This Locaion Name exists. Re-Enter Location Name?")
                    txtLocationName.Focus()
                    txtLocationName.SelectAll()
                    Exit Sub
                End If

                clsDBStoreLocation.Insert(locationName, locationCode, address, state, postCode, locationCountry, phone, chkIsManufactory.Checked, Date.Now, Nothing)

                ' Clearing the fields keeps the form open for entering the next location.
                cboCountry.SelectedIndex = 0
                txtLocationName.Text = ""
                txtLocationCode.Text = ""
                txtAddress.Text = ""
                txtState.Text = ""
                txtPostCode.Text = ""
                txtPhoneNumber.Text = ""
                chkIsManufactory.Checked = False
                MessageBox.Show("Inserted successfully!")


            Else

                ' Edit mode checks duplicates with both the ID and the new name; True blocks the
                ' update with the same message as add mode.
                If clsDBStoreLocation.CheckExistForUpdating(guidLocationID, locationName) = True Then
                    MessageBox.Show("This Locaion Name exists. Re-Enter Location Name?")
                    txtLocationName.Focus()
                    txtLocationName.SelectAll()
                    Exit Sub
                End If

                ' These parameter names match the columns PopulateForm reads back.
                Dim col As New List(Of SqlClient.SqlParameter)
                col.Add(New SqlClient.SqlParameter("@StoreName", locationName))
                col.Add(New SqlClient.SqlParameter("@StoreCode", locationCode))
                col.Add(New SqlClient.SqlParameter("@Address", address))
                col.Add(New SqlClient.SqlParameter("@State", state))
                col.Add(New SqlClient.SqlParameter("@PostCode", postCode))
                col.Add(New SqlClient.SqlParameter("@Country", locationCountry))
                col.Add(New SqlClient.SqlParameter("@Phone", phone))
                col.Add(New SqlClient.SqlParameter("@IsManufactory", chkIsManufactory.Checked))
                clsDBStoreLocation.Update(guidLocationID, col.ToArray)
                MessageBox.Show("Updated successfully!")
                Me.Close()

            End If

        Catch ex As Exception
            ' Any database or conversion error is shown here, and the form stays open with the
            ' entered values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PopulateForm()


        Dim para(0) As SqlClient.SqlParameter
        ' Only the first matching row is used; if no row comes back, the fields stay blank.
        para(0) = New SqlClient.SqlParameter("@LocationID", guidLocationID)
        Dim dt As System.Data.DataTable = clsDBStoreLocation.GetDataTable(para)
        If dt.Rows.Count > 0 Then

            Dim dr As DataRow = dt.Rows(0)
            txtLocationName.Text = dr.Item("StoreName")
            txtLocationCode.Text = dr.Item("StoreCode")
            txtAddress.Text = dr.Item("Address")
            txtState.Text = dr.Item("State")
            txtPostCode.Text = dr.Item("PostCode")
            ' SelectedItem only takes effect when the value matches an item in the bound list,
            ' which is why Load sets DataSource before calling this.
            cboCountry.SelectedItem = dr.Item("Country")
            txtPhoneNumber.Text = dr.Item("Phone")
            chkIsManufactory.Checked = dr.Item("IsManufactory")
            dr = Nothing
        End If

    End Sub

    Private Sub frmLocationAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The country list must be bound before PopulateForm selects the stored country.
        cboCountry.DataSource = mdlDeclaration.GetCountryList()

        If guidLocationID = Nothing Then
            Me.Text = "Location - Add"
        Else
            Me.Text = "Location - Edit"
            PopulateForm()
        End If

    End Sub
End Class
