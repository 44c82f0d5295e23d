Partial Public Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' strPrompt and strValue are only assigned to the label and the text box. This must come after
    ''' InitializeComponent, which creates those controls.
    ''' </summary>
    Public Sub New(ByVal strPrompt As String, ByVal strValue As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.lblPrompt.Text = strPrompt
        Me.txtText.Text = strValue

    End Sub
End Class
