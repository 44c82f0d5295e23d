<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletTransferDecision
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.btnGood = New System.Windows.Forms.Button
        Me.btnDamaged = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.SystemColors.Highlight
        Appearance1.ForeColor = System.Drawing.Color.Black
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.btnCancel.Appearance = Appearance1
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(196, 469)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(167, 79)
        Me.btnCancel.TabIndex = 34
        Me.btnCancel.Text = "Cancel"
        '
        'btnGood
        '
        Me.btnGood.BackColor = System.Drawing.Color.Green
        Me.btnGood.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnGood.ForeColor = System.Drawing.Color.Black
        Me.btnGood.Location = New System.Drawing.Point(13, 99)
        Me.btnGood.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnGood.Name = "btnGood"
        Me.btnGood.Size = New System.Drawing.Size(350, 140)
        Me.btnGood.TabIndex = 35
        Me.btnGood.Text = "GOOD"
        Me.btnGood.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnGood.UseVisualStyleBackColor = False
        '
        'btnDamaged
        '
        Me.btnDamaged.BackColor = System.Drawing.Color.Red
        Me.btnDamaged.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnDamaged.ForeColor = System.Drawing.Color.Black
        Me.btnDamaged.Location = New System.Drawing.Point(13, 249)
        Me.btnDamaged.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDamaged.Name = "btnDamaged"
        Me.btnDamaged.Size = New System.Drawing.Size(350, 140)
        Me.btnDamaged.TabIndex = 36
        Me.btnDamaged.Text = "DAMAGED"
        Me.btnDamaged.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDamaged.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(76, 20)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(238, 31)
        Me.Label24.TabIndex = 56
        Me.Label24.Text = "PIPE CONDITION"
        '
        'frmTabletTransferDecision
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(374, 562)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.btnDamaged)
        Me.Controls.Add(Me.btnGood)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabletTransferDecision"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGood As System.Windows.Forms.Button
    Friend WithEvents btnDamaged As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
End Class
