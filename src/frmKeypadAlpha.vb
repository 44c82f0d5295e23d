Partial Public Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Visual Basic runs field initializers before the rest of the constructor body. The key table
    ''' is therefore already built when InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
