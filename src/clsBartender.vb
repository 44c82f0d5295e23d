''' <summary>
''' The type of g_Bartender (mdlDeclaration), which nothing else uses: pipe labels are printed by
''' clsGeneralMethods.PrintPipeLabel.
''' </summary>
Public Class clsBartender
End Class
