''' <summary>
''' Dialog that captures a tablet signature: on load it fills the logo, signer name and user label
''' from global settings, then closes with Yes once the ink control is signed, or No from the Close
''' item, so callers read Signature only after Yes.
''' </summary>
Public Class frmTabletReDriveSignOff
    Private guidID As New Guid
    Private m_strSignature As String = ""
    Public Property Signature() As String
        Get
            Return m_strSignature
        End Get
        Set(ByVal Value As String)
            m_strSignature = Value
        End Set
    End Property

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Close"
                ' Signature stays an empty string on this path unless it was set from outside.
                Me.DialogResult = Windows.Forms.DialogResult.No
        End Select
    End Sub

    Private Sub InkSecureSignature1_Signed(ByVal sender As Object, ByVal e As System.EventArgs) Handles InkSecureSignature1.Signed
        ' Stored before DialogResult is set, because setting it closes the dialog.
        m_strSignature = InkSecureSignature1.Value
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub frmTabletReDriveSignOff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        InkSecureSignature1.SignersName = g_strLogonFullName
        lblUserName.Text = g_strLogonShortName
    End Sub
End Class
