' Shows the stored details of one pipe, whose number is passed to the constructor, along with its
' condition as scanned in at the current location. On load it first reads the pipe record by
' @PipeNumber. Only if that row exists does it fill in diameter and wall thickness and then look
' up the transfer-in status for the global current location. If either record is missing, it shows
' a message and closes the form.
Imports System.Data.SqlClient

Public Class frmTabletPipeInfo
    Private m_form As Form
    Private m_strPipeNo As String

    Public Sub New(ByVal strPipeNo As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_strPipeNo = strPipeNo
    End Sub

    Private Sub frmTabletPipeInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sqlParams(0) As System.Data.SqlClient.SqlParameter
        sqlParams(0) = New SqlParameter("@PipeNumber", m_strPipeNo)
        Dim dtbPileRecord As DataTable = clsDBPipe.GetDataTable(sqlParams)

        If dtbPileRecord.Rows.Count > 0 Then
            Dim dtrPileRecord As DataRow = dtbPileRecord.Rows(0)
            Me.lblPileNo.Text = Me.m_strPipeNo
            ' Appending "" turns a DBNull column into an empty string instead of failing on
            ' assignment to Text.
            Me.lblPipeDiameter.Text = dtrPileRecord("PipeDiameter") & ""
            Me.lblWallThickness.Text = dtrPileRecord("WallThickness") & ""
            ' The Guid constructor throws if g_strCurrentLocationID is not in a valid GUID format.
            Dim guiCurrentLocationID As New Guid(g_strCurrentLocationID)
            Dim dtbPipeLoading As DataTable = clsDBPipeTransaction.GetTransferInPipeStatus(guiCurrentLocationID, Me.m_strPipeNo)
            If dtbPipeLoading.Rows.Count > 0 Then
                Dim dtrPipeLoading As DataRow = dtbPipeLoading.Rows(0)
                Me.lblPipeCondition.Text = dtrPipeLoading("PipeCondition") & ""
                Me.txtComment.Text = dtrPipeLoading("ModeOfFailure") & ". " & dtrPipeLoading("TransactionDescription")
                dtrPipeLoading = Nothing
                ' The comparison ignores case and surrounding spaces, so " good " shows blue and
                ' any other value, including empty, shows red.
                If lblPipeCondition.Text.ToUpper.Trim = "GOOD" Then
                    Me.lblPipeCondition.ForeColor = Color.Blue
                Else
                    Me.lblPipeCondition.ForeColor = Color.Red
                End If

            Else
                clsGeneralMethods.ShowMsg("This pipe has not been scanned in.")
                Me.Close()
            End If

            dtrPileRecord = Nothing
        Else
            clsGeneralMethods.ShowMsg("There is no Pipe record, please sync data to Headquarters or import pipe data.")
            Me.Close()
        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
