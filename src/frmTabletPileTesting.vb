''' <summary>
''' Records that a driven pile had a test of one kind; View History lists the tests of that kind.
''' </summary>
Public Class frmTabletPileTesting

    ''' <summary>
    ''' Stored in PileTesting.PileTestingType. The invoice report counts 1 to 5 as Indicator, PDA,
    ''' Compressive, Tensile and Lateral; All (0) is only a search filter.
    ''' </summary>
    Public Enum PileTestingType As Short
        All = 0
        IndicatorPiles = 1
        PDA = 2
        Compression = 3
        Tensile = 4
        Lateral = 5
        PDAReStrike = 6
        PDAEndOfDrive = 7
    End Enum

    ''' <summary>
    ''' Holds the history dialog while it is open; it is disposed after ShowDialog returns.
    ''' </summary>
    Private m_frm As Form
    Private m_pileTestingType As PileTestingType
    Private m_strTitle As String = ""
    ''' <summary>
    ''' Created in Load and docked into pBody. The ItemClick handler reads its selected pile and
    ''' area, so that handler depends on Load having run first.
    ''' </summary>
    Private m_frmPileDrivenList As ucTabletDrivenList

    Public Sub New(ByVal pileTestingType As PileTestingType)
        InitializeComponent()
        m_pileTestingType = pileTestingType
        ' All (0) has no case here, so its title stays empty.
        Select Case pileTestingType
            Case PileTestingType.IndicatorPiles
                m_strTitle = "Indicator Piles"
            Case PileTestingType.PDA
                m_strTitle = "PDA"
            Case PileTestingType.PDAReStrike
                m_strTitle = "PDA Re-Strike"
            Case PileTestingType.PDAEndOfDrive
                m_strTitle = "PDA End Of Drive"
            Case PileTestingType.Compression
                m_strTitle = "Compression"
            Case PileTestingType.Tensile
                m_strTitle = "Tensile"
            Case PileTestingType.Lateral
                m_strTitle = "Lateral"
        End Select
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Read before the Select, so it is read for every key, including View History and
            ' Close.
            Dim strPile As String = m_frmPileDrivenList.PileNumber
            Select Case e.Item.Key
                Case "New Record"
                    ' An empty pile number stops the insert before the confirmation is asked.
                    If strPile.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please select a Pile record:")
                        Return
                    End If
                    If clsGeneralMethods.ShowMsg("Are you sure you want to record a " & m_strTitle & " test for Pile " & strPile & "?", "Confirm...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        ' The title text is stored together with the type. Both date arguments are
                        ' the same moment, and the pile area comes from the selected row of the
                        ' driven list.
                        clsDBPileTesting.Insert(strPile, m_pileTestingType, m_strTitle, DateTime.Now, DateTime.Now, m_frmPileDrivenList.PileArea, True)
                        clsGeneralMethods.SetDataMofified(True)
                    End If
                Case "View History"
                    ' The history is opened for the same test type this form was created with.
                    m_frm = New frmTabletPileTestingHis(m_pileTestingType)
                    m_frm.ShowDialog()
                    m_frm.Dispose()
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletPileTesting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        Me.lblUserName.Text = g_strLogonShortName
        Me.lblFormTitle.Text = "Pile Testing - " & m_strTitle

        m_frmPileDrivenList = New ucTabletDrivenList
        m_frmPileDrivenList.Dock = DockStyle.Fill
        pBody.Controls.Add(m_frmPileDrivenList)
    End Sub

End Class
