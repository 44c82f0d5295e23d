''' <summary>
''' Lets the user tick termination comments from a fixed checklist, pre-ticked from the comment
''' string passed in. After OK, TerminationComments returns the ticked items joined by line breaks.
''' View-only mode blocks selection.
''' </summary>
Public Class frmTabletTerminationComment
    Private m_form As Form
    Private m_strComments As String
    Private m_btnViewOnly As Boolean

    Public Sub New(ByVal strComments As String, ByVal btnViewOnly As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_strComments = strComments
        Me.m_btnViewOnly = btnViewOnly
    End Sub

    Public Property TerminationComments() As String
        Get
            Return m_strComments
        End Get
        Set(ByVal value As String)
            m_strComments = value
        End Set
    End Property

    Private Sub frmTabletTerminationComment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim separator As String() = New String() {vbCrLf, vbLf}
        ' The text is split on CRLF or bare LF, so comments saved by btnOk_Click round-trip here.
        Dim reason As String() = m_strComments.Split(separator, StringSplitOptions.None)

        For i As Integer = 0 To chkListComment.Items.Count - 1
            Dim str As String = CStr(chkListComment.Items(i))
            ' Matching is exact and case-sensitive per line, so "A" & vbCrLf & "B" ticks only
            ' items whose text is exactly "A" or "B".
            If reason.Contains(str) Then
                chkListComment.SetItemChecked(i, True)
            End If
        Next

        If m_btnViewOnly Then
            chkListComment.SelectionMode = SelectionMode.None
        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        m_strComments = ""

        For i As Integer = 0 To chkListComment.CheckedItems.Count - 1
            Dim str As String = CStr(chkListComment.CheckedItems(i))
            ' No separator follows the last item, so ticking "A" and "B" yields "A" & vbCrLf &
            ' "B", and ticking nothing yields "".
            If Not i = chkListComment.CheckedItems.Count - 1 Then
                m_strComments += str & vbCrLf
            Else
                m_strComments += str
            End If
        Next
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
