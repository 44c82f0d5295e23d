' Loads one record by its Guid into four editing fields, saves them back, and moves on to or back
' from the next form. Load selects the type placeholder, locks both group boxes in review mode,
' then fills the fields. Tapping a detail box opens an on-screen alphabetic keypad. "Next Page"
' writes the four values through clsDBNonConformance.Update, then shows frmTabletNCRP3 modally
' with the same Guid and review flag. An OK from that form is passed back to this form's caller.
Option Explicit On

Imports System.Data.SqlClient

Public Class frmTabletNCRP2

    ''' <summary>
    ''' Holds the next-page form only while SaveData shows it, and is disposed as soon as ShowDialog
    ''' returns.
    ''' </summary>
    Private m_form As Form
    Private m_guidID As Guid
    Private m_blnReviewMode As Boolean

    Public Sub New(ByVal guid As Guid, ByVal blnReviewMode As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_guidID = guid
        m_blnReviewMode = blnReviewMode

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        ' Any item key other than these two is ignored.
        Select Case e.Item.Key
            Case "Next Page"
                Try
                    SaveData()
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try
            Case "Previous Page"
                Me.Close()
        End Select
    End Sub

    Private Sub PopulateForm()
        Dim intRow As Integer

        Dim argParams(0) As SqlParameter

        ' The Guid passed to the constructor is the only filter, sent as @NCRID.
        argParams(0) = New SqlParameter("@NCRID", m_guidID)
        Dim dt As DataTable = clsDBNonConformance.GetDataTable(argParams)

        If dt.Rows.Count > 0 Then
            ' intRow is never assigned, so it stays 0 and only the first returned row is read.
            With dt.Rows(intRow)
                ' Appending "" turns a DBNull column into an empty string instead of failing the
                ' assignment.
                Me.cboRemedialActType.Text = .Item("RemedialType") & ""
                Me.txtRemedialActDetail.Text = .Item("RemedialDetails") & ""
                Me.txtRootCause.Text = .Item("RootCause") & ""
                Me.txtPreventativeActDetail.Text = .Item("PreventativeDetails") & ""
            End With
        End If

    End Sub

    Private Sub SaveData()
        Try
            Dim strType, strRemedialActDetail, strRootCause, strPreventativeActDetail As String

            strType = Me.cboRemedialActType.Text.Trim
            ' Index 0 is the "Select..." placeholder, so no type is saved.
            If Me.cboRemedialActType.SelectedIndex = 0 Then strType = ""
            strRemedialActDetail = Me.txtRemedialActDetail.Text.Trim
            strRootCause = Me.txtRootCause.Text.Trim
            strPreventativeActDetail = Me.txtPreventativeActDetail.Text.Trim

            ' Parameter names must match what Update expects, and the record is chosen by
            ' m_guidID, not by a parameter in this array.
            Dim argParams(3) As SqlParameter
            argParams(0) = New SqlParameter("@RemedialType", strType)
            argParams(1) = New SqlParameter("@RemedialDetails", strRemedialActDetail)
            argParams(2) = New SqlParameter("@RootCause", strRootCause)
            argParams(3) = New SqlParameter("@PreventativeDetails", strPreventativeActDetail)

            clsDBNonConformance.Update(m_guidID, argParams)
            ' The modified flag is set only after Update returns without throwing.
            clsGeneralMethods.SetDataMofified(True)
            m_form = New frmTabletNCRP3(m_guidID, m_blnReviewMode)

            ' Copying OK onto this form closes it too, so OK from a later page closes the whole
            ' chain back to this form's caller.
            If m_form.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
            m_form.Dispose()

        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletNCRP2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblUserName.Text = g_strLogonShortName
        ' The placeholder is selected before PopulateForm runs, so a stored remedial type then
        ' replaces it.
        Me.cboRemedialActType.SelectedIndex = 0

        If m_blnReviewMode Then
            Me.grbRemedialAct.Enabled = False
            Me.grbCorrectiveAct.Enabled = False
        End If

        PopulateForm()
    End Sub

    Private Sub txtRemedialActDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemedialActDetail.Click
        ' The keypad opens with the current text, and the box changes only on OK, so Cancel leaves
        ' it as it was.
        Using form As New frmKeypadAlpha("Enter Details Of Remedial Action:")
            form.Value = Me.txtRemedialActDetail.Text
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtRemedialActDetail.Text = form.Value
            End If
        End Using
    End Sub

    Private Sub txtRootCause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRootCause.Click
        Using form As New frmKeypadAlpha("Enter Root Cause Of Non-Conformance:")
            form.Value = Me.txtRootCause.Text
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtRootCause.Text = form.Value
            End If
        End Using
    End Sub

    Private Sub txtPreventativeActDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPreventativeActDetail.Click
        Using form As New frmKeypadAlpha("Enter Details Of Corrective/Preventative Action:")
            form.Value = Me.txtPreventativeActDetail.Text
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtPreventativeActDetail.Text = form.Value
            End If
        End Using
    End Sub

    Private Sub cboRemedialActType_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRemedialActType.DropDown
        Dim cboBox As ComboBox = CType(sender, ComboBox)
        ' Static creates the font once and reuses it on every later drop-down instead of making a
        ' new Font each time.
        Static fntLarge As New Font("Microsoft Sans Serif", 30)
        cboBox.Font = fntLarge
    End Sub

    Private Sub cboRemedialActType_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRemedialActType.DropDownClosed
        Dim cboBox As ComboBox = CType(sender, ComboBox)
        ' Once the list closes, the box returns to size 14.
        Static fntNormal As New Font("Microsoft Sans Serif", 14)
        cboBox.Font = fntNormal
    End Sub


End Class
