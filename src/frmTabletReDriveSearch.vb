''' <summary>
''' Lets the user pick a driven pile and either start a new driving record for it or view its
''' history. Load builds the driven-pile list control inside pBody, and each explorer-bar click
''' reads the selected pile number from that control. "New Record" fetches the pile's latest
''' installation record for the current location, inserts a pre-data row and opens the driving
''' checklist. "View History" opens the history dialog, and "Close" cancels this dialog.
''' </summary>
Public Class frmTabletReDriveSearch

#Region "Members"
    Dim m_formParent As Form = Nothing
    Dim m_frm As Form
    ''' <summary>
    ''' Refreshed from the list on every click; an empty string means no pile is selected.
    ''' </summary>
    Dim m_strPileNo As String = ""
    ''' <summary>
    ''' Created in Load, so it is Nothing until the form has loaded.
    ''' </summary>
    Dim m_frmPileDrivenList As ucTabletDrivenList
#End Region


#Region "Constructors"

    Public Sub New(ByVal frm As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_formParent = frm

    End Sub

#End Region

    Private Sub UltraExplorerBar1_ItemClick(sender As System.Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strKey As String = e.Item.Key
            If strKey = "New Record" Then
                m_strPileNo = m_frmPileDrivenList.PileNumber
                If m_strPileNo.Length > 0 Then
                    Dim dt As DataTable
                    ' New Guid throws if g_strCurrentLocationID is not a valid GUID; the Catch
                    ' below reports that as a message.
                    dt = clsDBPileInstallationRecord.GetLatestPileInstallationRecord(New Guid(g_strCurrentLocationID), m_strPileNo)
                    If dt.Rows.Count > 0 Then


                        'Insert pre data to database table PileInstallationRecord
                        Dim PILEntity_ID As Guid = dt.Rows(0)("PipeRecordID")
                        ' Appending "" turns a DBNull column into an empty string instead of
                        ' throwing.
                        Dim strPipeLevel As String = dt.Rows(0)("PlatformRL") & ""
                        Dim strPipeNo As String = dt.Rows(0)("PipeNumber") & ""
                        Dim strSelTime As String = ""
                        ' The returned ID of the new row is passed to the checklist so it works on
                        ' this record.
                        Dim PileInstallID As Guid = clsDBPileInstallationRecord.InsertPreData(New Guid(g_strCurrentLocationID), _
                                                                                              strPipeNo, m_strPileNo, _
                                                                                              False, Now(), "")
                        clsGeneralMethods.SetDataMofified(True)

                        Using frm As New frmTabletDrivingCheckList(strPipeNo, m_strPileNo, PileInstallID, _
                                                                PILEntity_ID, strSelTime, strPipeLevel)
                        ' A cancelled checklist leaves this search form open; any other result
                        ' closes it.
                        If frm.ShowDialog = DialogResult.Cancel Then
                            Return
                        Else
                            Me.Close()
                        End If
                        End Using
                    Else
                        clsGeneralMethods.ShowMsg("There is no record. Posible reason: This Pile has not been driven.")
                    End If
                Else
                    clsGeneralMethods.ShowMsg("Please choose a record!")
                End If
            ElseIf strKey = "View History" Then
                m_strPileNo = m_frmPileDrivenList.PileNumber
                If m_strPileNo.Length > 0 Then
                    m_frm = New frmTabletReOpenPileHis(m_strPileNo)
                    m_frm.ShowDialog()
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here.
                    m_frm.Dispose()
                Else
                    clsGeneralMethods.ShowMsg("Please choose a record!")
                End If
            ElseIf strKey = "Close" Then
                ' Setting DialogResult on a modal form closes it.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletReDriveSearch_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
            Me.lblUserName.Text = g_strLogonShortName
            ' Built here rather than in the constructor, so it is not docked before the form
            ' loads.
            m_frmPileDrivenList = New ucTabletDrivenList
            m_frmPileDrivenList.Dock = DockStyle.Fill
            pBody.Controls.Add(m_frmPileDrivenList)
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

End Class
