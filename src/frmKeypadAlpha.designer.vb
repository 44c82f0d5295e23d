<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents but15 As System.Windows.Forms.Button
    Friend WithEvents butTab As System.Windows.Forms.Button
    Friend WithEvents but16 As System.Windows.Forms.Button
    Friend WithEvents but17 As System.Windows.Forms.Button
    Friend WithEvents but18 As System.Windows.Forms.Button
    Friend WithEvents but19 As System.Windows.Forms.Button
    Friend WithEvents but20 As System.Windows.Forms.Button
    Friend WithEvents but21 As System.Windows.Forms.Button
    Friend WithEvents but22 As System.Windows.Forms.Button
    Friend WithEvents but23 As System.Windows.Forms.Button
    Friend WithEvents but24 As System.Windows.Forms.Button
    Friend WithEvents but25 As System.Windows.Forms.Button
    Friend WithEvents but26 As System.Windows.Forms.Button
    Friend WithEvents but27 As System.Windows.Forms.Button
    Friend WithEvents butBackspace As System.Windows.Forms.Button
    Friend WithEvents but30 As System.Windows.Forms.Button
    Friend WithEvents but31 As System.Windows.Forms.Button
    Friend WithEvents but32 As System.Windows.Forms.Button
    Friend WithEvents but33 As System.Windows.Forms.Button
    Friend WithEvents but34 As System.Windows.Forms.Button
    Friend WithEvents but35 As System.Windows.Forms.Button
    Friend WithEvents but36 As System.Windows.Forms.Button
    Friend WithEvents but37 As System.Windows.Forms.Button
    Friend WithEvents but38 As System.Windows.Forms.Button
    Friend WithEvents but39 As System.Windows.Forms.Button
    Friend WithEvents but40 As System.Windows.Forms.Button
    Friend WithEvents but41 As System.Windows.Forms.Button
    Friend WithEvents but42 As System.Windows.Forms.Button
    Friend WithEvents but44 As System.Windows.Forms.Button
    Friend WithEvents but45 As System.Windows.Forms.Button
    Friend WithEvents but46 As System.Windows.Forms.Button
    Friend WithEvents but47 As System.Windows.Forms.Button
    Friend WithEvents but48 As System.Windows.Forms.Button
    Friend WithEvents but49 As System.Windows.Forms.Button
    Friend WithEvents but50 As System.Windows.Forms.Button
    Friend WithEvents but51 As System.Windows.Forms.Button
    Friend WithEvents but52 As System.Windows.Forms.Button
    Friend WithEvents but53 As System.Windows.Forms.Button
    Friend WithEvents but54 As System.Windows.Forms.Button
    Friend WithEvents butEnter As System.Windows.Forms.Button
    Friend WithEvents but57 As System.Windows.Forms.Button
    Friend WithEvents but58 As System.Windows.Forms.Button
    Friend WithEvents but59 As System.Windows.Forms.Button
    Friend WithEvents but60 As System.Windows.Forms.Button
    Friend WithEvents but61 As System.Windows.Forms.Button
    Friend WithEvents but62 As System.Windows.Forms.Button
    Friend WithEvents but63 As System.Windows.Forms.Button
    Friend WithEvents but64 As System.Windows.Forms.Button
    Friend WithEvents but65 As System.Windows.Forms.Button
    Friend WithEvents but66 As System.Windows.Forms.Button
    Friend WithEvents but71 As System.Windows.Forms.Button
    Friend WithEvents chkCaps As System.Windows.Forms.CheckBox
    Friend WithEvents chkLShift As System.Windows.Forms.CheckBox
    Friend WithEvents chkRShift As System.Windows.Forms.CheckBox
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents butEscape As System.Windows.Forms.Button

End Class
