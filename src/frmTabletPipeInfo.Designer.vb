<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletPipeInfo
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
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.btnOk = New Infragistics.Win.Misc.UltraButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPileNo = New System.Windows.Forms.Label()
        Me.lblPipeDiameter = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPipeCondition = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblWallThickness = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance3.BackColor = System.Drawing.SystemColors.Highlight
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.btnOk.Appearance = Appearance3
        Me.btnOk.Location = New System.Drawing.Point(218, 311)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(204, 95)
        Me.btnOk.TabIndex = 34
        Me.btnOk.Text = "OK"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 24)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Pile #:"
        '
        'lblPileNo
        '
        Me.lblPileNo.AutoSize = True
        Me.lblPileNo.Location = New System.Drawing.Point(198, 20)
        Me.lblPileNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPileNo.Name = "lblPileNo"
        Me.lblPileNo.Size = New System.Drawing.Size(56, 24)
        Me.lblPileNo.TabIndex = 36
        Me.lblPileNo.Text = "Pile #"
        '
        'lblPipeDiameter
        '
        Me.lblPipeDiameter.AutoSize = True
        Me.lblPipeDiameter.Location = New System.Drawing.Point(198, 59)
        Me.lblPipeDiameter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPipeDiameter.Name = "lblPipeDiameter"
        Me.lblPipeDiameter.Size = New System.Drawing.Size(56, 24)
        Me.lblPipeDiameter.TabIndex = 38
        Me.lblPipeDiameter.Text = "Pile #"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 59)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 24)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Pile Diameter:"
        '
        'lblPipeCondition
        '
        Me.lblPipeCondition.AutoSize = True
        Me.lblPipeCondition.Location = New System.Drawing.Point(198, 135)
        Me.lblPipeCondition.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPipeCondition.Name = "lblPipeCondition"
        Me.lblPipeCondition.Size = New System.Drawing.Size(56, 24)
        Me.lblPipeCondition.TabIndex = 42
        Me.lblPipeCondition.Text = "Pile #"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 135)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(131, 24)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "Pile Condition:"
        '
        'lblWallThickness
        '
        Me.lblWallThickness.AutoSize = True
        Me.lblWallThickness.Location = New System.Drawing.Point(198, 98)
        Me.lblWallThickness.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWallThickness.Name = "lblWallThickness"
        Me.lblWallThickness.Size = New System.Drawing.Size(56, 24)
        Me.lblWallThickness.TabIndex = 44
        Me.lblWallThickness.Text = "Pile #"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 98)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 24)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Wall Thickness:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 173)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 24)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "Comment:"
        '
        'txtComment
        '
        Me.txtComment.BackColor = System.Drawing.SystemColors.Control
        Me.txtComment.Location = New System.Drawing.Point(23, 201)
        Me.txtComment.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.ReadOnly = True
        Me.txtComment.Size = New System.Drawing.Size(399, 100)
        Me.txtComment.TabIndex = 46
        '
        'frmTabletPipeInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(440, 432)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblWallThickness)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblPipeCondition)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblPipeDiameter)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblPileNo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOk)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Name = "frmTabletPipeInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pipe Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPileNo As System.Windows.Forms.Label
    Friend WithEvents lblPipeDiameter As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPipeCondition As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblWallThickness As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
End Class
