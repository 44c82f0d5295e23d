Partial Public Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

    ' Data for each individual key


    '===================================
    ' Constructor
    '===================================

    Public Sub New(ByVal strPrompt As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Setup the prompt...
        lblPrompt.Text = strPrompt

    End Sub

End Class
