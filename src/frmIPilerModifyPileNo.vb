' A dialog for changing the pile number of the single record whose Guid is passed to the
' constructor. On load, the area and diameter combos are filled, each with a "Select..." row at
' index 0, and the current pile number is shown. Filter fills the pile-number combo from the
' chosen area and diameter. Modify asks for confirmation, then writes the chosen number and the
' current time through clsDBiPiler.Update.
Imports System.Data.SqlClient
Public Class frmIPilerModifyPileNo
    Dim m_guidID As Guid = Nothing
    Dim m_strPileNumber As String = ""

    Public Sub New(ByVal guidID As Guid, ByVal strPileNumber As String)
        MyBase.New()

        InitializeComponent()

        m_guidID = guidID
        m_strPileNumber = strPileNumber
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case (e.Item.Key)
            Case "Close"
                Me.Close()
        End Select
    End Sub

    Private Sub frmIPilerModifyPileNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim oPileAreaDt As DataTable = clsDBPileSchedule.GetPileAreaList
            Dim drAll As DataRow = oPileAreaDt.NewRow()
            drAll(0) = "Select..."
            ' The placeholder sits at index 0, so the filter treats any SelectedIndex above 0 as a
            ' real choice.
            oPileAreaDt.Rows.InsertAt(drAll, 0)

            cboPileArea.DataSource = oPileAreaDt
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"
            If oPileAreaDt.Rows.Count > 0 Then
                cboPileArea.SelectedIndex = 0

                Dim oPileDiameterDt As DataTable = clsDBPileSchedule.GetPileDiameterList
                Dim drAll1 As DataRow = oPileDiameterDt.NewRow()
                drAll1(0) = "Select..."
                oPileDiameterDt.Rows.InsertAt(drAll1, 0)

                cboPileDiameter.DataSource = oPileDiameterDt
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"
                cboPileDiameter.SelectedIndex = 0
            End If

            ' The original number also stays in m_strPileNumber, which the confirmation prompt
            ' quotes.
            txtFromPileNo.Text = m_strPileNumber
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        ' The area becomes a wildcard pattern. With no choice it stays "%"; choosing "A1" gives
        ' "%A1%". With no diameter choice, an empty string is passed.
        Dim strPileArea As String = "%"
        Dim strPileDiameter As String = ""
        If cboPileArea.SelectedIndex > 0 Then
            strPileArea = strPileArea & cboPileArea.Text & "%"
        End If
        If cboPileDiameter.SelectedIndex > 0 Then
            strPileDiameter = cboPileDiameter.Text
        End If
        Dim oDt As DataTable = clsDBPileSchedule.GetPileList(strPileArea, strPileDiameter)
        cboPileNumber.DataSource = oDt
        cboPileNumber.DisplayMember = "Pile Number"
        cboPileNumber.ValueMember = "Pile Number"
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' Trimming makes a whitespace-only entry count as no selection.
        Dim strNewPileNo As String = cboPileNumber.Text.Trim()

        If strNewPileNo.Length = 0 Then
            MessageBox.Show("Please select Pile Number")
        Else
            If MessageBox.Show("Are you sure you want to modify Pile Number '" & m_strPileNumber & "' to '" & strNewPileNo & "'", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Dim liPiler As New List(Of SqlParameter)
                liPiler.Add(New SqlParameter("@PileNumber", strNewPileNo))
                liPiler.Add(New SqlParameter("@ModifiedDate", Date.Now))

                ' The record is found by the constructor's Guid. The success message shows only if
                ' Update returns without throwing, since no exception is caught here.
                Call clsDBiPiler.Update(m_guidID, liPiler.ToArray)

                MessageBox.Show("Saved Successfully!")
            End If
        End If
    End Sub
End Class
