' Records a pile re-strike on a tablet, either as a new record or as a change to an existing one.
' The constructor stores the record id, pile area and pile number. The Load handler fills the
' header and binds the rig list, and when the id is set it reads the stored row into the controls.
' Save checks the entries and asks for confirmation, then inserts or updates through
' clsDBPileReStrike depending on whether the id is empty, marks data as modified and closes.
' Tapping the pile and set fields opens picker and keypad dialogs, and the two combo boxes use a
' larger font while their lists are open.
Imports System.Data.SqlClient
''' <summary>
''' This interface is for re-strike pile
''' </summary>
''' <remarks></remarks>
Public Class frmTabletReStrike

    ''' <summary>
    ''' Assigning Nothing to a Guid gives Guid.Empty. An empty id makes Save insert a new row and
    ''' makes Load skip reading stored values.
    ''' </summary>
    Private m_guidID As Guid = Nothing
    Private m_strPileNo As String = ""
    Private m_strPileArea As String = ""


    ''' <summary>
    ''' This constructor for update
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal guidID As Guid, ByVal strPileArea As String, ByVal strPileNo As String)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_guidID = guidID
        ' The pile number only fills the text box on load, and the pile area is passed only by the
        ' insert path.
        Me.m_strPileNo = strPileNo
        Me.m_strPileArea = strPileArea

    End Sub
    ''' <summary>
    ''' Each check below focuses its control and leaves the Select with nothing saved, so a later
    ''' check runs only after the earlier ones pass.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Save"

                Try
                    Dim strPileNo As String = Me.txtPileNo.Text.Trim
                    Dim strOperationName As String = Me.txtOperator.Text.Trim
                    Dim strRigPlantNumber As String = Me.cboRigNo.Text.Trim
                    Dim strHammerDrop As String = Me.cboHammerDrop.Text
                    ' The total drop count is never filled from the form, so both the insert and
                    ' the update send an empty string.
                    Dim strTotalDropCount As String = ""
                    Dim strRestrikeMovement As String = Me.txtRestrikeSet.Text.Trim

                    If strPileNo.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Pile #.")
                        Me.txtPileNo.Focus()
                        Exit Select
                    End If


                    ' Index 0 counts as no choice, so neither the first rig nor the first
                    ' hammer-drop entry can be saved.
                    If Me.cboRigNo.SelectedIndex = 0 Then
                        clsGeneralMethods.ShowMsg("Please Select Rig #.")
                        Me.cboRigNo.Focus()
                        Exit Select
                    End If

                    If Me.cboHammerDrop.SelectedIndex = 0 Then
                        clsGeneralMethods.ShowMsg("Please Select Hammer Drop.")
                        Me.cboHammerDrop.Focus()
                        Exit Select
                    End If


                    If strRestrikeMovement.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Re-Strike Movement.")
                        Me.txtRestrikeSet.Focus()
                        Exit Select
                    End If


                    If clsGeneralMethods.ShowMsg("Are you sure you want to Save and Close this form?", "Confirm...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        ' Guid.Empty takes the insert path, which uses the current location, the
                        ' picked date and the current time for both timestamps. Any other id is
                        ' updated in place.
                        If Me.m_guidID = Nothing Then
                            clsDBPileReStrike.Insert(strPileNo, New Guid(g_strCurrentLocationID), strRigPlantNumber, strHammerDrop, strTotalDropCount, strRestrikeMovement, _
                                                   strOperationName, Me.dtpDate.Value, DateTime.Now, DateTime.Now, _
                                                   Me.m_strPileArea, True)
                        Else
                            ' The update sends the pile number shown, which may have been picked
                            ' again; it sends no pile area, so that keeps its stored value.
                            Dim params As New List(Of SqlParameter)
                            params.Add(New SqlParameter("@PileNumber", strPileNo))
                            params.Add(New SqlParameter("@LocationID", New Guid(g_strCurrentLocationID)))
                            params.Add(New SqlParameter("@HammerDrop", strHammerDrop))
                            params.Add(New SqlParameter("@TotalDropCount", strTotalDropCount))
                            params.Add(New SqlParameter("@OperatorName", strOperationName))
                            params.Add(New SqlParameter("@OperationDate", Me.dtpDate.Value))
                            params.Add(New SqlParameter("@RigPlantNumber", strRigPlantNumber))
                            params.Add(New SqlParameter("@ReStrikeMovement", strRestrikeMovement))
                            params.Add(New SqlParameter("@ModifiedDate", DateTime.Now))
                            clsDBPileReStrike.Update(Me.m_guidID, params.ToArray)
                        End If

                        ' Reached only when the insert or update returns without throwing.
                        ' Otherwise the catch shows the error text and the form stays open with
                        ' its entries.
                        clsGeneralMethods.SetDataMofified(True)
                        Me.Close()
                    End If

                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            Case "Close"
                If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Me.Close()
                End If
        End Select

    End Sub
#Region " POPULATE DATA TO FORM "

    ''' <summary>
    ''' This sub use to load re-strike info to Form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateForm()

        ' Looks up the record by its id. If no row comes back, the controls keep the defaults that
        ' Load set.
        Dim params() As SqlParameter = New SqlParameter() _
            {New SqlParameter("@PileReStrikeID", Me.m_guidID)}
        Dim dt As DataTable = clsDBPileReStrike.GetDataTable(params)

        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)
            Me.dtpDate.Value = CDate(dr("OperationDate"))
            ' Appending "" turns a DBNull column into an empty string instead of failing on the
            ' conversion. Setting Text on the bound combo selects the matching list item when one
            ' exists.
            Me.cboRigNo.Text = dr("RigPlantNumber") & ""
            Me.cboHammerDrop.Text = dr("HammerDrop") & ""
            Me.txtRestrikeSet.Text = dr("ReStrikeMovement") & ""

            dr = Nothing
        End If

    End Sub

#End Region

    Private Sub frmTabletReStrike_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load company logo
        Me.pbLogo.ImageLocation = mdlDeclaration.g_DPSConfiguration.LogoPath
        Me.lblUserName.Text = g_strLogonShortName
        Me.txtOperator.Text = g_strLogonFullName

        '*************************************************
        'For initial data into pile textbox
        '=================================================
        'For Update
        Me.txtPileNo.Text = Me.m_strPileNo
        'End update
        'initial data into hammer drop and rig comboboxes
        Me.cboHammerDrop.SelectedIndex = 0
        ' The rig number is both the display and the value member, so the text saved is the rig
        ' number itself.
        Me.cboRigNo.DataSource = clsDBRigModel.LoadRigNo()
        Me.cboRigNo.DisplayMember = "RigNo"
        Me.cboRigNo.ValueMember = "RigNo"
        Me.cboRigNo.SelectedIndex = 0
        '************************************************
        'For UPDATE ACTION
        '************************************************
        If m_guidID <> Nothing Then
            PopulateForm()
        End If
    End Sub

    Private Sub txtActualLength_Click(sender As Object, e As EventArgs)
        Using form As New frmKeypadNumeric("Enter Actual Length Backfilled:", Me.cboRigNo.Text)
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.cboRigNo.Text = CStr(form.Value)

            End If
        End Using
    End Sub

    Private Sub txtPileNo_Click(sender As Object, e As EventArgs) Handles txtPileNo.Click
        Using form As New frmTabletPileList
            ' On cancel the pile number is left as it was.
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtPileNo.Text = form.PileNumber
            End If
        End Using
    End Sub

    Private Sub cboRigNo_Click(sender As Object, e As EventArgs)
        Using form As New frmKeypadAlpha("Enter Rig #:")
            form.Value = Me.cboRigNo.Text
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.cboRigNo.Text = form.Value
                Me.cboHammerDrop.Focus()
            End If
        End Using
    End Sub

    Private Sub cbo_DropDown(sender As Object, e As EventArgs) Handles cboRigNo.DropDown, cboHammerDrop.DropDown
        Dim cbo As ComboBox = CType(sender, ComboBox)
        ' Static creates one font for this handler on the first drop-down, and both combo boxes
        ' reuse it after that.
        Static fntLarge As New Font("Microsoft Sans Serif", 30)
        cbo.Font = fntLarge
    End Sub

    Private Sub cbo_DropDownClosed(sender As Object, e As EventArgs) Handles cboRigNo.DropDownClosed, cboHammerDrop.DropDownClosed
        Dim cbo As ComboBox = CType(sender, ComboBox)
        ' Goes back to 14 points when the list closes, so only the open list is shown at 30
        ' points.
        Static fntNormal As New Font("Microsoft Sans Serif", 14)
        cbo.Font = fntNormal
    End Sub

    Private Sub txtRestrikeSet_Click(sender As Object, e As EventArgs) Handles txtRestrikeSet.Click
        Dim txt As TextBox = CType(sender, TextBox)
        ' The keypad opens with the current text. On OK the number is written back with three
        ' decimals and culture group separators, so 0.5 becomes "0.500".
        Using form As New frmKeypadNumeric("Enter Re-Strike Set:", txt.Text)
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = form.Value.ToString("N3")
            End If
        End Using
    End Sub
End Class
