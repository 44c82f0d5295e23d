' Shows the active pre-drilling records for one pile at the current site in a grid, and lets the
' user edit or soft-delete them. The constructor stores the pile number, and the Load handler
' fills the header labels and then calls LoadData. LoadData builds the filter parameters and
' passes them to GetPreDrilledData, which runs the query. GetPreDrilledData keeps its
' SqlDataAdapter in m_daAdapter, and Remove reuses that adapter to write changes back. So Remove
' relies on the adapter from the most recent load.
Imports System.Data.SqlClient
Public Class frmTabletPreDrillingHis
#Region "Variables"
    Private m_frm As Form
    Private m_strPileNo As String = ""
    Private m_daAdapter As SqlDataAdapter
    Private m_dtSource As New DataTable("PilePreDrill")

#End Region


#Region "Methods"
    Private Function GetPreDrilledData(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim strSQL As String

        Dim dtReturn As New DataTable("PilePreDrill")

        Try
            Dim alsWhereClauses As New List(Of String)

            ' The two supported versions differ only in the ValtatiaIntegrated2012 query adding
            ' the [Zone] column.
            Select Case g_DPSConfiguration.DPSVersionID
                Case ENUM_VERSIONID.IpileOnly2012
                    strSQL = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], " & _
                                            "[TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [IsActive] FROM [PreDrilling]"
                Case ENUM_VERSIONID.ValtatiaIntegrated2012
                    strSQL = "SELECT [PreDrillingID], [LocationID], [Zone], [PileNumber], [RigNo], " & _
                                            "[TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [IsActive] FROM [PreDrilling]"

            End Select

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The parameter name without its '@' is used as the column name, so each parameter
                ' must be named after a real column.
                alsWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If alsWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(alsWhereClauses.ToArray, " AND ")
            End If

            ' The adapter is kept in a field so that Remove can build an update command from this
            ' same SELECT.
            m_daAdapter = New SqlDataAdapter(strSQL, g_strConnectionString)
            m_daAdapter.SelectCommand.Parameters.AddRange(aspParams)
            m_daAdapter.Fill(dtReturn)
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try

        Return dtReturn

    End Function
#End Region

    Public Sub New(ByVal strPileNo As String)
        InitializeComponent()
        m_strPileNo = strPileNo
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Edit"
                    ' Edit needs an active row and no more than one selected row.
                    If Not (Me.dgPileRecord.ActiveRow Is Nothing) _
                               AndAlso Me.dgPileRecord.Selected.Rows.Count <= 1 Then
                        Dim preDrillingID As Guid = Me.dgPileRecord.ActiveRow.Cells("PreDrillingID").Value
                        Dim pileNumber As String = Me.dgPileRecord.ActiveRow.Cells("PileNumber").Value
                        m_frm = New frmTabletPreDrilling(preDrillingID, "", pileNumber)
                        m_frm.ShowDialog()
                        m_frm.Dispose()
                        ' The grid is reloaded after the dialog closes so that it shows any saved
                        ' edits.
                        LoadData()
                    Else
                        ShowMsg("Please choose a record!")
                    End If
                Case "Remove"
                    If Not (Me.dgPileRecord.ActiveRow Is Nothing) Then
                        If (ShowMsg("Are you sure you want to delete this record?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                            ' Remove is a soft delete: it sets IsActive to False and stamps
                            ' ModifiedDate. The command builder derives the UPDATE from the
                            ' adapter's SELECT. UpdateData must run first to push the grid's cell
                            ' edits into m_dtSource before Update writes them to the database.
                            Dim sqlcom As New SqlCommandBuilder(m_daAdapter)
                            sqlcom.GetUpdateCommand()
                            Me.dgPileRecord.ActiveRow.Cells("ModifiedDate").Value = Date.Now
                            Me.dgPileRecord.ActiveRow.Cells("IsActive").Value = False
                            Me.dgPileRecord.ActiveRow.Hidden = True
                            Me.dgPileRecord.UpdateData()
                            Me.m_daAdapter.Update(m_dtSource)
                            SetDataMofified(True)
                        End If
                    Else
                        ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            ShowMsg(ex.Message)
        End Try

    End Sub

    Private Sub LoadData()
        ' g_strCurrentLocationID must be a valid GUID string, or the Guid constructor throws.
        Dim loc As Guid = New Guid(g_strCurrentLocationID)
        Dim alsSqlParam As New List(Of System.Data.SqlClient.SqlParameter)
        alsSqlParam.Add(New System.Data.SqlClient.SqlParameter("@LocationID", loc))
        alsSqlParam.Add(New System.Data.SqlClient.SqlParameter("@PileNumber", m_strPileNo))
        ' Filtering on IsActive = True leaves out rows that Remove has soft-deleted.
        alsSqlParam.Add(New System.Data.SqlClient.SqlParameter("@IsActive", True))


        m_dtSource = GetPreDrilledData(alsSqlParam.ToArray)
        dgPileRecord.DataSource = m_dtSource
        ' The key and bookkeeping columns are hidden. These names must exist in the returned
        ' table.
        dgPileRecord.DisplayLayout.Bands(0).Columns("PreDrillingID").Hidden = True
        dgPileRecord.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
        dgPileRecord.DisplayLayout.Bands(0).Columns("ModifiedDate").Hidden = True
        dgPileRecord.DisplayLayout.Bands(0).Columns("IsActive").Hidden = True
    End Sub


    Private Sub frmTabletPreDrillingHis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblLocation.Text = g_strCurrentLocationName & " Site"
        lblPileNo.Text = m_strPileNo
        lblUserName.Text = g_strLogonShortName
        LoadData()
    End Sub
End Class
