<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTabletModeOfFailure
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton()
        Me.btnCoatingDamage = New System.Windows.Forms.Button()
        Me.btnStructureDamage = New System.Windows.Forms.Button()
        Me.btnOtherDamage = New System.Windows.Forms.Button()
        Me.btnBack = New Infragistics.Win.Misc.UltraButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance3.BackColor = System.Drawing.SystemColors.Highlight
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.btnCancel.Appearance = Appearance3
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(196, 469)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(167, 79)
        Me.btnCancel.TabIndex = 34
        Me.btnCancel.Text = "Cancel"
        '
        'btnCoatingDamage
        '
        Me.btnCoatingDamage.BackColor = System.Drawing.Color.Red
        Me.btnCoatingDamage.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnCoatingDamage.ForeColor = System.Drawing.Color.Black
        Me.btnCoatingDamage.Location = New System.Drawing.Point(13, 79)
        Me.btnCoatingDamage.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCoatingDamage.Name = "btnCoatingDamage"
        Me.btnCoatingDamage.Size = New System.Drawing.Size(350, 116)
        Me.btnCoatingDamage.TabIndex = 35
        Me.btnCoatingDamage.Text = "COATING DAMAGE"
        Me.btnCoatingDamage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCoatingDamage.UseVisualStyleBackColor = False
        '
        'btnStructureDamage
        '
        Me.btnStructureDamage.BackColor = System.Drawing.Color.Red
        Me.btnStructureDamage.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnStructureDamage.ForeColor = System.Drawing.Color.Black
        Me.btnStructureDamage.Location = New System.Drawing.Point(13, 205)
        Me.btnStructureDamage.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnStructureDamage.Name = "btnStructureDamage"
        Me.btnStructureDamage.Size = New System.Drawing.Size(350, 116)
        Me.btnStructureDamage.TabIndex = 36
        Me.btnStructureDamage.Text = "STRUCTURAL DAMAGE"
        Me.btnStructureDamage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStructureDamage.UseVisualStyleBackColor = False
        '
        'btnOtherDamage
        '
        Me.btnOtherDamage.BackColor = System.Drawing.Color.Red
        Me.btnOtherDamage.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnOtherDamage.ForeColor = System.Drawing.Color.Black
        Me.btnOtherDamage.Location = New System.Drawing.Point(13, 331)
        Me.btnOtherDamage.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnOtherDamage.Name = "btnOtherDamage"
        Me.btnOtherDamage.Size = New System.Drawing.Size(350, 116)
        Me.btnOtherDamage.TabIndex = 37
        Me.btnOtherDamage.Text = "OTHER DAMAGE"
        Me.btnOtherDamage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOtherDamage.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance4.BackColor = System.Drawing.SystemColors.Highlight
        Appearance4.ForeColor = System.Drawing.Color.Black
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.btnBack.Appearance = Appearance4
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnBack.Location = New System.Drawing.Point(13, 469)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(167, 79)
        Me.btnBack.TabIndex = 38
        Me.btnBack.Text = "Back"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(58, 20)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(263, 31)
        Me.Label24.TabIndex = 57
        Me.Label24.Text = "MODE OF FAILURE"
        '
        'frmTabletModeOfFailure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(374, 562)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnOtherDamage)
        Me.Controls.Add(Me.btnStructureDamage)
        Me.Controls.Add(Me.btnCoatingDamage)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabletModeOfFailure"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCoatingDamage As System.Windows.Forms.Button
    Friend WithEvents btnStructureDamage As System.Windows.Forms.Button
    Friend WithEvents btnOtherDamage As System.Windows.Forms.Button
    Friend WithEvents btnBack As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
End Class
