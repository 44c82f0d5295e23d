''' <summary>
''' Lists the pile numbers passed to the constructor and lets the user pick one to remove. After a
''' yes/no confirmation it stores the choice and ends with OK, so callers should read
''' RemovedPileNumber only when the dialog result is OK.
''' </summary>
Public Class frmTabletCoatingRemovePile

    Private m_form As Form
    Private m_strPipeList() As String
    Private m_strRemovedPile As String


    Public Sub New(ByVal strPipeList() As String)

        InitializeComponent()
        m_strPipeList = strPipeList

    End Sub

    Public Property RemovedPileNumber() As String
        Get
            Return m_strRemovedPile
        End Get
        Set(ByVal value As String)
            m_strRemovedPile = value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lstBoxPile.SelectedItems.Count > 0 Then
            If clsGeneralMethods.ShowMsg("Are you sure you want to delete it?", "Information", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' With a plain string array as DataSource and no ValueMember, SelectedValue is the
                ' selected pile string itself.
                m_strRemovedPile = lstBoxPile.SelectedValue
                ' Setting DialogResult closes a modal dialog, so no explicit Close is needed.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            clsGeneralMethods.ShowMsg("Please select a Pile Number")
        End If
    End Sub

    Private Sub frmTabletCoatingRemovePile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstBoxPile.DataSource = m_strPipeList
    End Sub
End Class
