Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win
Imports System.Data.SqlClient

Public Class frmUserAddEdit

    ''' <summary>
    ''' Id of the user being edited, with Guid.Empty meaning a new user. AddEditUser stores the
    ''' inserted id here so the privilege rows attach to that user, then resets it to empty in Add
    ''' mode.
    ''' </summary>
    Private guidID As New Guid

    ''' <summary>
    ''' The caller passes Guid.Empty to add a user, or an existing user's id to edit one; the Load
    ''' handler reads the id to choose the title and whether to fill the controls.
    ''' </summary>
    Sub New(ByVal guidUserID As Guid)

        InitializeComponent()
        Me.guidID = guidUserID
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        ' Only the "Save" and "Close" item keys do anything; any other key is ignored.
        Select Case e.Item.Key
            Case "Save"
                Me.AddEditUser()
            Case "Close"
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Validates the input, inserts or updates the user row, then rewrites the user's privileges
    ''' from the checkboxes. An exception shows its message, and any steps that already ran stay in
    ''' place.
    ''' </summary>
    Private Sub AddEditUser()
        Try
            Dim strUserName As String = Me.txtUserName.Text.Trim
            Dim guidStoreLocationID As Guid = CType(Me.cboStoreLocation.SelectedValue, Guid)
            Dim strPassword As String = Me.txtPassword.Text.Trim
            Dim strFirstName As String = Me.txtFirstName.Text.Trim
            Dim strLastName As String = Me.txtLastName.Text.Trim
            Dim strPosition = cboPosition.Text.Trim

            ' The checks run in order and stop at the first failure, so each save shows at most
            ' one message; because values are trimmed, a field of only spaces counts as blank.
            If strUserName.Length = 0 Then
                MessageBox.Show("Username is blank. Enter Username?")
                Exit Sub
            End If

            If strPassword.Length = 0 Then
                MessageBox.Show("Password is blank. Enter Password?")
                Exit Sub
            End If

            If strFirstName.Length = 0 Then
                MessageBox.Show("First Name is blank. Enter First Name?")
                Exit Sub
            End If

            If strLastName.Length = 0 Then
                MessageBox.Show("Last Name is blank. Enter Last Name?")
                Exit Sub
            End If

            ' Index 0 is the entry the Load handler selects, and it is treated as no position
            ' chosen.
            If cboPosition.SelectedIndex = 0 Then
                MessageBox.Show("Please select position.")
                Exit Sub
            End If

            If Me.guidID = Guid.Empty Then ' Insert data
                Dim unboundDataTable As DataTable
                Dim paramListQueryCheck(0) As SqlParameter
                paramListQueryCheck(0) = New SqlParameter("@UserName", strUserName)
                ' Looks the user up by name; any returned row means the name is already taken.
                unboundDataTable = clsDBUsers.GetDataTable(paramListQueryCheck)

                If unboundDataTable.Rows.Count > 0 Then ' Username exists
                    MessageBox.Show("This Username already exists. Re-Enter Username?")
                    Me.txtUserName.Focus()
                    Me.txtUserName.SelectAll()
                    Exit Sub
                End If
                ' The returned id goes into guidID so the privilege inserts below refer to the new
                ' user.
                Me.guidID = clsDBUsers.Insert(strUserName, strFirstName, strLastName, strPassword, guidStoreLocationID, strPosition, Me.chkIsActive.Checked, Date.Now(), Nothing)

                ' Only the text boxes, location and active box are reset; the position and the
                ' privilege checkboxes keep their state, so the privilege block below still reads
                ' what was chosen for this user.
                Me.cboStoreLocation.SelectedIndex = 0
                Me.txtUserName.Text = ""
                Me.txtPassword.Text = ""
                Me.txtFirstName.Text = ""
                Me.txtLastName.Text = ""
                Me.chkIsActive.Checked = False

                MessageBox.Show("Inserted successfully!")

            Else ' Update data
                ' Unlike the insert path, this check receives the current id as well as the name.
                If clsDBUsers.CheckExistForUpdating(Me.guidID, strUserName) = True Then
                    MessageBox.Show("This Username exists. Re-Enter Username?")
                    Me.txtUserName.Focus()
                    Me.txtUserName.SelectAll()
                    Exit Sub
                End If
                Dim paramList As List(Of SqlParameter) = New List(Of SqlParameter)
                paramList.Add(New SqlParameter("@UserName", strUserName))
                paramList.Add(New SqlParameter("@FirstName", strFirstName))
                paramList.Add(New SqlParameter("@LastName", strLastName))
                paramList.Add(New SqlParameter("@Password", strPassword))
                paramList.Add(New SqlParameter("@LocationID", guidStoreLocationID))
                paramList.Add(New SqlParameter("@PositionDescription", strPosition))
                paramList.Add(New SqlParameter("@IsActive", Me.chkIsActive.Checked))
                paramList.Add(New SqlParameter("@ModifiedDate", Date.Now))

                clsDBUsers.Update(Me.guidID, paramList.ToArray)

                MessageBox.Show("Updated successfully!")
                ' Close does not end this method, so the privilege rewrite below still runs for
                ' the updated user.
                Me.Close()
            End If
            ' Privileges are replaced as a whole: every existing row for the user is deleted, then
            ' one row is inserted per checked box, so clearing a box removes that privilege. Each
            ' id here must equal the one PopulateForm maps to the same checkbox.
            clsDBUserPrivilages.DeletePrivilagesByUserID(Me.guidID)
            If chkSteelSupply.Checked Then
                clsDBUserPrivilages.Insert(Me.guidID, New Guid("818b87dc-3d69-4c37-91f0-bc0977015b14"), Date.Now, Nothing)
            End If
            If chkPreDrill.Checked Then
                clsDBUserPrivilages.Insert(Me.guidID, New Guid("2e583db3-f00f-4f08-a837-b309cdc1f945"), Date.Now, Nothing)
            End If
            If chkPileDriving.Checked Then
                clsDBUserPrivilages.Insert(Me.guidID, New Guid("ecde8252-a491-4279-a24f-fd0034ecde0e"), Date.Now, Nothing)
            End If
            If chkPileExt.Checked Then
                clsDBUserPrivilages.Insert(Me.guidID, New Guid("d6df69e5-dea6-4f2c-96bf-a86899f01f34"), Date.Now, Nothing)
            End If
            If chkPileCutOff.Checked Then
                clsDBUserPrivilages.Insert(Me.guidID, New Guid("1439b858-24fc-46e0-97c9-416141d6e5f3"), Date.Now, Nothing)
            End If
            If chkCleanOut.Checked Then
                clsDBUserPrivilages.Insert(Me.guidID, New Guid("2a32da56-9f06-4d10-80f7-4aae4c013072"), Date.Now, Nothing)
            End If
            If chkCoatingRepair.Checked Then
                clsDBUserPrivilages.Insert(Me.guidID, New Guid("36edcca1-5029-453b-b6b2-44c2aaa9f29e"), Date.Now, Nothing)
            End If
            If chkPileTesting.Checked Then
                clsDBUserPrivilages.Insert(Me.guidID, New Guid("e9fbb69e-7cdc-4461-afe2-c178f9cf2bc1"), Date.Now, Nothing)
            End If
            ' An added user's dialog stays open, cleared: its next Save adds another user.
            If Me.Text = "User - Add" Then Me.guidID = Guid.Empty

        Catch ex As Exception
            ' If a failure comes after the user row is written, that row stays and the privilege
            ' rows may be only partly rewritten.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the controls from the user row and ticks one checkbox per privilege row. If no user
    ''' row is found, the user fields keep their defaults.
    ''' </summary>
    Private Sub PopulateForm()

        Dim paramList(0) As SqlParameter
        paramList(0) = New SqlParameter("@UserID", guidID)
        Dim unboundDataTable As DataTable = clsDBUsers.GetDataTable(paramList)
        If unboundDataTable.Rows.Count > 0 Then
            Dim dr As DataRow = unboundDataTable.Rows(0)

            ' Field values are assigned through implicit conversion, so a DBNull in any of these
            ' columns throws here.
            Me.txtUserName.Text = dr("UserName")
            Me.txtPassword.Text = dr("Password")
            Me.txtFirstName.Text = dr("FirstName")
            Me.txtLastName.Text = dr("LastName")
            Me.cboStoreLocation.SelectedValue = dr("LocationID")
            Me.chkIsActive.Checked = dr("IsActive")
            ' The position is set by text, so the combo shows the stored description.
            Me.cboPosition.Text = dr("PositionDescription")
            dr = Nothing
        End If

        Dim paramList2(0) As SqlParameter
        paramList2(0) = New SqlParameter("@UserID", guidID)
        Dim unboundDataTable2 As DataTable = clsDBUserPrivilages.GetDataTable(paramList2)
        ' Boxes are only ever set to True here, never cleared, so this relies on every box
        ' starting unchecked.
        For Each dr As DataRow In unboundDataTable2.Rows
            Dim roleType As Guid = CType(dr("RoleID"), Guid)
            Select Case roleType.ToString
                ' This role has no checkbox and is skipped, as is any id not listed.
                Case "19f5ff5c-9a6f-4fe0-ba2c-ff21fa28aada"
                Case "818b87dc-3d69-4c37-91f0-bc0977015b14"
                    Me.chkSteelSupply.Checked = True
                Case "2e583db3-f00f-4f08-a837-b309cdc1f945"
                    Me.chkPreDrill.Checked = True
                Case "ecde8252-a491-4279-a24f-fd0034ecde0e"
                    Me.chkPileDriving.Checked = True
                Case "d6df69e5-dea6-4f2c-96bf-a86899f01f34"
                    Me.chkPileExt.Checked = True
                Case "1439b858-24fc-46e0-97c9-416141d6e5f3"
                    Me.chkPileCutOff.Checked = True
                Case "2a32da56-9f06-4d10-80f7-4aae4c013072"
                    Me.chkCleanOut.Checked = True
                Case "36edcca1-5029-453b-b6b2-44c2aaa9f29e"
                    Me.chkCoatingRepair.Checked = True
                Case "e9fbb69e-7cdc-4461-afe2-c178f9cf2bc1"
                    Me.chkPileTesting.Checked = True
            End Select
        Next
    End Sub


    ''' <summary>
    ''' The location list is bound before PopulateForm runs, so that setting SelectedValue can match
    ''' the stored LocationID.
    ''' </summary>
    Private Sub frmUserAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cboStoreLocation.DataSource = clsDBStoreLocation.GetDataTable()
        Me.cboStoreLocation.DisplayMember = "StoreName"
        Me.cboStoreLocation.ValueMember = "LocationID"
        Me.cboPosition.SelectedIndex = 0

        ' Nothing for a Guid is Guid.Empty, the same test AddEditUser uses. The title also
        ' matters, because AddEditUser compares Me.Text with "User - Add" to decide whether to
        ' reset the id.
        If guidID = Nothing Then
            Me.Text = "User - Add"

        Else
            Me.Text = "User - Edit"
            Me.PopulateForm()
        End If
    End Sub
End Class
