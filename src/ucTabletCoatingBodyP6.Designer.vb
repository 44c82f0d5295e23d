<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTabletCoatingBodyP6
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTabletCoatingBodyP6))
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.tmrCoating = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.InkSecureSignature1 = New Microsoft.TabletPC.InkSecureSignature.InkSecureSignature()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboCorrectiveAction = New System.Windows.Forms.ComboBox()
        Me.txtCorrectiveAction = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkFinalCureNo = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkVisuaNo = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.txtActualDryThickness = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkFinalCureYes = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkVisualYes = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSpecifiedDryThickness = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.chkFinalCureNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkVisuaNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFinalCureYes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkVisualYes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrCoating
        '
        Me.tmrCoating.Enabled = True
        Me.tmrCoating.Interval = 500
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtComment)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(499, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(380, 190)
        Me.GroupBox4.TabIndex = 21
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Comments:"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(6, 29)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(362, 142)
        Me.txtComment.TabIndex = 65
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.InkSecureSignature1)
        Me.GroupBox2.Controls.Add(Me.btnReset)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(499, 201)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(380, 224)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Signature"
        '
        'InkSecureSignature1
        '
        Me.InkSecureSignature1.BackColor = System.Drawing.SystemColors.Control
        Me.InkSecureSignature1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InkSecureSignature1.Location = New System.Drawing.Point(6, 76)
        Me.InkSecureSignature1.Name = "InkSecureSignature1"
        Me.InkSecureSignature1.SignatureComplete = False
        Me.InkSecureSignature1.SignersName = ""
        Me.InkSecureSignature1.SignersNameCaption = "Signer's Name: "
        Me.InkSecureSignature1.Size = New System.Drawing.Size(369, 142)
        Me.InkSecureSignature1.TabIndex = 29
        Me.InkSecureSignature1.Value = resources.GetString("InkSecureSignature1.Value")
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.Red
        Me.btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.Location = New System.Drawing.Point(307, 16)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(68, 53)
        Me.btnReset.TabIndex = 28
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.cboCorrectiveAction)
        Me.GroupBox1.Controls.Add(Me.txtCorrectiveAction)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chkFinalCureNo)
        Me.GroupBox1.Controls.Add(Me.chkVisuaNo)
        Me.GroupBox1.Controls.Add(Me.txtActualDryThickness)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chkFinalCureYes)
        Me.GroupBox1.Controls.Add(Me.chkVisualYes)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtSpecifiedDryThickness)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(493, 420)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Final Inspection Of Applied Coating"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(432, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 24)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "(µm)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(432, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 24)
        Me.Label20.TabIndex = 67
        Me.Label20.Text = "(µm)"
        '
        'cboCorrectiveAction
        '
        Me.cboCorrectiveAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCorrectiveAction.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboCorrectiveAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboCorrectiveAction.FormattingEnabled = True
        Me.cboCorrectiveAction.Items.AddRange(New Object() {"Add Another Coat", "Remove Coating + Re-paint", "Other"})
        Me.cboCorrectiveAction.Location = New System.Drawing.Point(45, 330)
        Me.cboCorrectiveAction.Name = "cboCorrectiveAction"
        Me.cboCorrectiveAction.Size = New System.Drawing.Size(438, 32)
        Me.cboCorrectiveAction.TabIndex = 66
        '
        'txtCorrectiveAction
        '
        Me.txtCorrectiveAction.Location = New System.Drawing.Point(45, 368)
        Me.txtCorrectiveAction.Name = "txtCorrectiveAction"
        Me.txtCorrectiveAction.Size = New System.Drawing.Size(439, 29)
        Me.txtCorrectiveAction.TabIndex = 65
        Me.txtCorrectiveAction.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(20, 236)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(188, 24)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Final Cure Complete:"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(20, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 99)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Visual - Free of over spray, runs, sags, voids, blistering, peeling, rusting, mud" & _
            " cracking?"
        '
        'chkFinalCureNo
        '
        Appearance4.TextHAlignAsString = "Center"
        Me.chkFinalCureNo.Appearance = Appearance4
        Me.chkFinalCureNo.Checked = True
        Appearance5.BackColor = System.Drawing.Color.Red
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.chkFinalCureNo.CheckedAppearance = Appearance5
        Me.chkFinalCureNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFinalCureNo.Location = New System.Drawing.Point(386, 217)
        Me.chkFinalCureNo.Name = "chkFinalCureNo"
        Me.chkFinalCureNo.Size = New System.Drawing.Size(98, 67)
        Me.chkFinalCureNo.Style = Infragistics.Win.EditCheckStyle.CheckBox
        Me.chkFinalCureNo.TabIndex = 55
        Me.chkFinalCureNo.Text = "No"
        Me.chkFinalCureNo.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'chkVisuaNo
        '
        Appearance1.TextHAlignAsString = "Center"
        Me.chkVisuaNo.Appearance = Appearance1
        Me.chkVisuaNo.Checked = True
        Appearance2.BackColor = System.Drawing.Color.Red
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.chkVisuaNo.CheckedAppearance = Appearance2
        Me.chkVisuaNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVisuaNo.Location = New System.Drawing.Point(386, 119)
        Me.chkVisuaNo.Name = "chkVisuaNo"
        Me.chkVisuaNo.Size = New System.Drawing.Size(98, 67)
        Me.chkVisuaNo.Style = Infragistics.Win.EditCheckStyle.CheckBox
        Me.chkVisuaNo.TabIndex = 55
        Me.chkVisuaNo.Text = "No"
        Me.chkVisuaNo.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'txtActualDryThickness
        '
        Me.txtActualDryThickness.Location = New System.Drawing.Point(286, 64)
        Me.txtActualDryThickness.Name = "txtActualDryThickness"
        Me.txtActualDryThickness.Size = New System.Drawing.Size(140, 29)
        Me.txtActualDryThickness.TabIndex = 64
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(234, 24)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Actual Dry Firm Thickness:"
        '
        'chkFinalCureYes
        '
        Appearance8.TextHAlignAsString = "Center"
        Me.chkFinalCureYes.Appearance = Appearance8
        Appearance3.BackColor = System.Drawing.Color.Green
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.chkFinalCureYes.CheckedAppearance = Appearance3
        Me.chkFinalCureYes.Location = New System.Drawing.Point(281, 217)
        Me.chkFinalCureYes.Name = "chkFinalCureYes"
        Me.chkFinalCureYes.Size = New System.Drawing.Size(98, 67)
        Me.chkFinalCureYes.Style = Infragistics.Win.EditCheckStyle.CheckBox
        Me.chkFinalCureYes.TabIndex = 54
        Me.chkFinalCureYes.Text = "Yes"
        Me.chkFinalCureYes.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'chkVisualYes
        '
        Appearance6.TextHAlignAsString = "Center"
        Me.chkVisualYes.Appearance = Appearance6
        Appearance7.BackColor = System.Drawing.Color.Green
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.chkVisualYes.CheckedAppearance = Appearance7
        Me.chkVisualYes.Location = New System.Drawing.Point(282, 119)
        Me.chkVisualYes.Name = "chkVisualYes"
        Me.chkVisualYes.Size = New System.Drawing.Size(98, 67)
        Me.chkVisualYes.Style = Infragistics.Win.EditCheckStyle.CheckBox
        Me.chkVisualYes.TabIndex = 54
        Me.chkVisualYes.Text = "Yes"
        Me.chkVisualYes.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(20, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(260, 24)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "Specified Dry Firm Thickness:"
        '
        'txtSpecifiedDryThickness
        '
        Me.txtSpecifiedDryThickness.Enabled = False
        Me.txtSpecifiedDryThickness.Location = New System.Drawing.Point(286, 29)
        Me.txtSpecifiedDryThickness.Name = "txtSpecifiedDryThickness"
        Me.txtSpecifiedDryThickness.Size = New System.Drawing.Size(140, 29)
        Me.txtSpecifiedDryThickness.TabIndex = 60
        Me.txtSpecifiedDryThickness.Text = "400"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(18, 302)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(449, 24)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "If no entered above, what corrective action required?"
        '
        'ucTabletCoatingBodyP6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmTabletCoatingBodyP6"
        Me.Size = New System.Drawing.Size(879, 430)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.chkFinalCureNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkVisuaNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFinalCureYes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkVisualYes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrCoating As System.Windows.Forms.Timer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents InkSecureSignature1 As Microsoft.TabletPC.InkSecureSignature.InkSecureSignature
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboCorrectiveAction As System.Windows.Forms.ComboBox
    Friend WithEvents txtCorrectiveAction As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkFinalCureNo As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkVisuaNo As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents txtActualDryThickness As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkFinalCureYes As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkVisualYes As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSpecifiedDryThickness As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label

End Class
