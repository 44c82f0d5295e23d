''' <summary>
''' Lets the user pick a pile from an embedded pile list, then either create a new coating record
''' for that pile or browse its coating history. The Load handler creates the pile list control, and
''' item clicks read the selected pile number from it. Results reach the caller through PileNumber
''' and CoatingGUID once the dialog closes with OK. In multi mode a new record is returned at once
''' instead of being opened in the coating editor.
''' </summary>
Public Class frmTabletCoatingSearch

    ' ***** Declare all local variable
    Private m_formParent As System.Windows.Forms.Form = Nothing ' Parent Form
    Private m_form As Object    ' Worker Form
    ''' <summary>
    ''' When True, New Record returns OK without opening the editor, and the flag is also passed on
    ''' to the history form.
    ''' </summary>
    Private m_btnMultiMode As Boolean = False ' Multiple Pile Mode (Ext/Coating/Grout)
    Private m_strPileNumber As String ' Pile Number
    Private m_guidCoating As Guid = Nothing ' Coating GUID
    ''' <summary>
    ''' Created in the Load handler, so it is Nothing until the form has loaded.
    ''' </summary>
    Private m_frmPileList As ucTabletPileList   ' Pile List
    Private m_dtCoating As New DataTable    ' Coating DataTable

    Public Sub New(ByVal frm As System.Windows.Forms.Form)
        InitializeComponent()
        m_formParent = frm
    End Sub
    Public Sub New(ByVal frm As System.Windows.Forms.Form, ByVal btnMultiMode As Boolean)
        InitializeComponent()
        m_formParent = frm
        m_btnMultiMode = btnMultiMode
    End Sub

    ' ===== Declare all Get Set Property
    ' Pile Number
    Public Property PileNumber() As String
        Get
            Return m_strPileNumber
        End Get
        Set(ByVal value As String)
            m_strPileNumber = value
        End Set
    End Property
    ' Coating GUID
    Public Property CoatingGUID() As Guid
        Get
            Return m_guidCoating
        End Get
        Set(ByVal value As Guid)
            m_guidCoating = value
        End Set
    End Property

    ' Function to Handle selections of the Function List
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim selectedOption As String
        Try
            selectedOption = e.Item.Key
            Select Case selectedOption
                Case "New Record" ' Insert a new Coating record
                    m_strPileNumber = m_frmPileList.PileNumber
                    ' An empty pile number means no pile is selected in the list, so nothing is
                    ' inserted.
                    If m_strPileNumber.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please select a Pile #:")
                        Exit Sub
                    End If
                    ' The current location ID string is parsed with New Guid; a malformed value
                    ' throws and is reported by the Catch below.
                    m_guidCoating = clsDBCoating.InsertCoating(New Guid(g_strCurrentLocationID), m_strPileNumber, Now, False, False, False, False, "No", "", Now, Now, Now)
                    ' Flags unsaved changes so other code can detect that the data was altered.
                    clsGeneralMethods.SetDataMofified(True)
                    If m_btnMultiMode Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        ' Opens the editor modally on the newly inserted record, then closes this
                        ' search form once it returns.
                        m_form = New frmTabletCoating(m_guidCoating, m_strPileNumber)
                        m_form.ShowDialog()
                        m_form.Dispose()
                        Me.Close()
                    End If
                Case "View History" ' View history details
                    m_strPileNumber = m_frmPileList.PileNumber
                    If m_strPileNumber.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please select a Pile record")
                        Exit Sub
                    End If
                    m_form = New frmTabletCoatingHis(m_strPileNumber, m_btnMultiMode)
                    ' On OK the coating chosen in history is copied into m_guidCoating so the
                    ' caller can read it through CoatingGUID; any other result just closes this
                    ' form.
                    If m_form.ShowDialog = Windows.Forms.DialogResult.OK Then
                        m_guidCoating = m_form.CoatingGUID
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        Me.Close()
                    End If
                    m_form.Dispose()
                Case "Close" ' Cancel
                    ' Setting DialogResult on a modal form closes it with Cancel.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Select
        Catch ex As Exception
            ' Errors are only shown to the user, and the form stays open.
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletCoatingSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblUserName.Text = g_strLogonShortName
            ' Load pile list
            m_frmPileList = New ucTabletPileList
            m_frmPileList.Dock = DockStyle.Fill
            ' The pile list fills the pBody panel.
            pBody.Controls.Add(m_frmPileList)
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

End Class
