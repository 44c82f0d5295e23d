<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletTerminationComment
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.btnOk = New Infragistics.Win.Misc.UltraButton()
        Me.chkListComment = New System.Windows.Forms.CheckedListBox()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.btnOk.Appearance = Appearance6
        Me.btnOk.Location = New System.Drawing.Point(562, 324)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(204, 95)
        Me.btnOk.TabIndex = 34
        Me.btnOk.Text = "OK"
        '
        'chkListComment
        '
        Me.chkListComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkListComment.CheckOnClick = True
        Me.chkListComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkListComment.FormattingEnabled = True
        Me.chkListComment.Items.AddRange(New Object() {"Pile installed to practical refusal", "Pile requires splice section. ", "Pile spliced", "Pile spliced and re-driven", "Pile spliced and re-driven to practical refusal", "Other"})
        Me.chkListComment.Location = New System.Drawing.Point(13, 13)
        Me.chkListComment.Name = "chkListComment"
        Me.chkListComment.ScrollAlwaysVisible = True
        Me.chkListComment.Size = New System.Drawing.Size(753, 277)
        Me.chkListComment.TabIndex = 35
        '
        'frmTabletTerminationComment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(780, 434)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkListComment)
        Me.Controls.Add(Me.btnOk)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Name = "frmTabletTerminationComment"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Termination Comment"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents chkListComment As System.Windows.Forms.CheckedListBox
End Class
