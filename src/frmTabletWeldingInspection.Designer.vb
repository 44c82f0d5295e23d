<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletWeldingInspection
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
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblPileNo = New System.Windows.Forms.Label()
        Me.txtPileNo = New System.Windows.Forms.TextBox()
        Me.lblSpliceNo = New System.Windows.Forms.Label()
        Me.txtSpliceNo = New System.Windows.Forms.TextBox()
        Me.lblSpliceVerticalityH = New System.Windows.Forms.Label()
        Me.txtSpliceVerticalityH = New System.Windows.Forms.TextBox()
        Me.chkToleranceHYes = New System.Windows.Forms.CheckBox()
        Me.chkToleranceHNo = New System.Windows.Forms.CheckBox()
        Me.lblSpliceVerticalityV = New System.Windows.Forms.Label()
        Me.txtSpliceVerticalityV = New System.Windows.Forms.TextBox()
        Me.chkToleranceVYes = New System.Windows.Forms.CheckBox()
        Me.chkToleranceVNo = New System.Windows.Forms.CheckBox()
        Me.lblTolerance = New System.Windows.Forms.Label()
        Me.lblWeldMeetInspection = New System.Windows.Forms.Label()
        Me.chkWeldMeetInspectionYes = New System.Windows.Forms.CheckBox()
        Me.chkWeldMeetInspectionNo = New System.Windows.Forms.CheckBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.lblSignature = New System.Windows.Forms.Label()
        Me.InkSecureSignature1 = New Microsoft.TabletPC.InkSecureSignature.InkSecureSignature()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.lblFormTitle = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraExplorerBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraExplorerBarItem1.Key = "Previous Page"
        UltraExplorerBarItem1.Text = "Previous Page"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1})
        UltraExplorerBarGroup1.ItemSettings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup1.Text = ""
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
        Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(100, 100)
        Appearance1.Image = My.Resources.Resources.DefaultButton
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.Appearance = Appearance1
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 98)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(187, 482)
        Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.UltraExplorerBar1.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblFormTitle)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblUserName)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pbLogo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1108, 581)
        Me.SplitContainer1.SplitterDistance = 915
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblPileNo)
        Me.GroupBox1.Controls.Add(Me.txtPileNo)
        Me.GroupBox1.Controls.Add(Me.lblSpliceNo)
        Me.GroupBox1.Controls.Add(Me.txtSpliceNo)
        Me.GroupBox1.Controls.Add(Me.lblSpliceVerticalityH)
        Me.GroupBox1.Controls.Add(Me.txtSpliceVerticalityH)
        Me.GroupBox1.Controls.Add(Me.chkToleranceHYes)
        Me.GroupBox1.Controls.Add(Me.chkToleranceHNo)
        Me.GroupBox1.Controls.Add(Me.lblSpliceVerticalityV)
        Me.GroupBox1.Controls.Add(Me.txtSpliceVerticalityV)
        Me.GroupBox1.Controls.Add(Me.chkToleranceVYes)
        Me.GroupBox1.Controls.Add(Me.chkToleranceVNo)
        Me.GroupBox1.Controls.Add(Me.lblTolerance)
        Me.GroupBox1.Controls.Add(Me.lblWeldMeetInspection)
        Me.GroupBox1.Controls.Add(Me.chkWeldMeetInspectionYes)
        Me.GroupBox1.Controls.Add(Me.chkWeldMeetInspectionNo)
        Me.GroupBox1.Controls.Add(Me.lblComment)
        Me.GroupBox1.Controls.Add(Me.txtComment)
        Me.GroupBox1.Controls.Add(Me.lblSignature)
        Me.GroupBox1.Controls.Add(Me.InkSecureSignature1)
        Me.GroupBox1.Controls.Add(Me.btnReset)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(17, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(879, 526)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Inspection"
        '
        'lblPileNo
        '
        Me.lblPileNo.AutoSize = True
        Me.lblPileNo.ForeColor = System.Drawing.Color.Black
        Me.lblPileNo.Location = New System.Drawing.Point(37, 39)
        Me.lblPileNo.Name = "lblPileNo"
        Me.lblPileNo.TabIndex = 2
        Me.lblPileNo.Text = "Pile #:"
        '
        'txtPileNo
        '
        Me.txtPileNo.Enabled = False
        Me.txtPileNo.Location = New System.Drawing.Point(333, 36)
        Me.txtPileNo.Name = "txtPileNo"
        Me.txtPileNo.Size = New System.Drawing.Size(322, 29)
        Me.txtPileNo.TabIndex = 3
        '
        'lblSpliceNo
        '
        Me.lblSpliceNo.AutoSize = True
        Me.lblSpliceNo.ForeColor = System.Drawing.Color.Black
        Me.lblSpliceNo.Location = New System.Drawing.Point(37, 79)
        Me.lblSpliceNo.Name = "lblSpliceNo"
        Me.lblSpliceNo.TabIndex = 4
        Me.lblSpliceNo.Text = "Splice #:"
        '
        'txtSpliceNo
        '
        Me.txtSpliceNo.Enabled = False
        Me.txtSpliceNo.Location = New System.Drawing.Point(333, 76)
        Me.txtSpliceNo.Name = "txtSpliceNo"
        Me.txtSpliceNo.Size = New System.Drawing.Size(322, 29)
        Me.txtSpliceNo.TabIndex = 5
        '
        'lblSpliceVerticalityH
        '
        Me.lblSpliceVerticalityH.AutoSize = True
        Me.lblSpliceVerticalityH.ForeColor = System.Drawing.Color.Black
        Me.lblSpliceVerticalityH.Location = New System.Drawing.Point(37, 119)
        Me.lblSpliceVerticalityH.Name = "lblSpliceVerticalityH"
        Me.lblSpliceVerticalityH.TabIndex = 6
        Me.lblSpliceVerticalityH.Text = "Splice Verticality - H:"
        '
        'txtSpliceVerticalityH
        '
        Me.txtSpliceVerticalityH.Location = New System.Drawing.Point(333, 116)
        Me.txtSpliceVerticalityH.Name = "txtSpliceVerticalityH"
        Me.txtSpliceVerticalityH.Size = New System.Drawing.Size(150, 29)
        Me.txtSpliceVerticalityH.TabIndex = 7
        '
        'chkToleranceHYes
        '
        Me.chkToleranceHYes.AutoSize = True
        Me.chkToleranceHYes.Location = New System.Drawing.Point(500, 116)
        Me.chkToleranceHYes.Name = "chkToleranceHYes"
        Me.chkToleranceHYes.TabIndex = 8
        Me.chkToleranceHYes.Text = "Yes"
        Me.chkToleranceHYes.UseVisualStyleBackColor = True
        '
        'chkToleranceHNo
        '
        Me.chkToleranceHNo.AutoSize = True
        Me.chkToleranceHNo.Location = New System.Drawing.Point(600, 116)
        Me.chkToleranceHNo.Name = "chkToleranceHNo"
        Me.chkToleranceHNo.TabIndex = 9
        Me.chkToleranceHNo.Text = "No"
        Me.chkToleranceHNo.UseVisualStyleBackColor = True
        '
        'lblSpliceVerticalityV
        '
        Me.lblSpliceVerticalityV.AutoSize = True
        Me.lblSpliceVerticalityV.ForeColor = System.Drawing.Color.Black
        Me.lblSpliceVerticalityV.Location = New System.Drawing.Point(37, 159)
        Me.lblSpliceVerticalityV.Name = "lblSpliceVerticalityV"
        Me.lblSpliceVerticalityV.TabIndex = 10
        Me.lblSpliceVerticalityV.Text = "Splice Verticality - V:"
        '
        'txtSpliceVerticalityV
        '
        Me.txtSpliceVerticalityV.Location = New System.Drawing.Point(333, 156)
        Me.txtSpliceVerticalityV.Name = "txtSpliceVerticalityV"
        Me.txtSpliceVerticalityV.Size = New System.Drawing.Size(150, 29)
        Me.txtSpliceVerticalityV.TabIndex = 11
        '
        'chkToleranceVYes
        '
        Me.chkToleranceVYes.AutoSize = True
        Me.chkToleranceVYes.Location = New System.Drawing.Point(500, 156)
        Me.chkToleranceVYes.Name = "chkToleranceVYes"
        Me.chkToleranceVYes.TabIndex = 12
        Me.chkToleranceVYes.Text = "Yes"
        Me.chkToleranceVYes.UseVisualStyleBackColor = True
        '
        'chkToleranceVNo
        '
        Me.chkToleranceVNo.AutoSize = True
        Me.chkToleranceVNo.Location = New System.Drawing.Point(600, 156)
        Me.chkToleranceVNo.Name = "chkToleranceVNo"
        Me.chkToleranceVNo.TabIndex = 13
        Me.chkToleranceVNo.Text = "No"
        Me.chkToleranceVNo.UseVisualStyleBackColor = True
        '
        'lblTolerance
        '
        Me.lblTolerance.AutoSize = True
        Me.lblTolerance.ForeColor = System.Drawing.Color.Black
        Me.lblTolerance.Location = New System.Drawing.Point(500, 82)
        Me.lblTolerance.Name = "lblTolerance"
        Me.lblTolerance.TabIndex = 14
        Me.lblTolerance.Text = "Within Tolerance:"
        '
        'lblWeldMeetInspection
        '
        Me.lblWeldMeetInspection.AutoSize = True
        Me.lblWeldMeetInspection.ForeColor = System.Drawing.Color.Black
        Me.lblWeldMeetInspection.Location = New System.Drawing.Point(37, 199)
        Me.lblWeldMeetInspection.Name = "lblWeldMeetInspection"
        Me.lblWeldMeetInspection.TabIndex = 15
        Me.lblWeldMeetInspection.Text = "Weld Meets Inspection:"
        '
        'chkWeldMeetInspectionYes
        '
        Me.chkWeldMeetInspectionYes.AutoSize = True
        Me.chkWeldMeetInspectionYes.Location = New System.Drawing.Point(333, 196)
        Me.chkWeldMeetInspectionYes.Name = "chkWeldMeetInspectionYes"
        Me.chkWeldMeetInspectionYes.TabIndex = 16
        Me.chkWeldMeetInspectionYes.Text = "Yes"
        Me.chkWeldMeetInspectionYes.UseVisualStyleBackColor = True
        '
        'chkWeldMeetInspectionNo
        '
        Me.chkWeldMeetInspectionNo.AutoSize = True
        Me.chkWeldMeetInspectionNo.Location = New System.Drawing.Point(433, 196)
        Me.chkWeldMeetInspectionNo.Name = "chkWeldMeetInspectionNo"
        Me.chkWeldMeetInspectionNo.TabIndex = 17
        Me.chkWeldMeetInspectionNo.Text = "No"
        Me.chkWeldMeetInspectionNo.UseVisualStyleBackColor = True
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.ForeColor = System.Drawing.Color.Black
        Me.lblComment.Location = New System.Drawing.Point(37, 239)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.TabIndex = 18
        Me.lblComment.Text = "Inspection Comment:"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(333, 236)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(322, 29)
        Me.txtComment.TabIndex = 19
        '
        'lblSignature
        '
        Me.lblSignature.AutoSize = True
        Me.lblSignature.ForeColor = System.Drawing.Color.Black
        Me.lblSignature.Location = New System.Drawing.Point(37, 279)
        Me.lblSignature.Name = "lblSignature"
        Me.lblSignature.TabIndex = 20
        Me.lblSignature.Text = "Inspector Signature:"
        '
        'InkSecureSignature1
        '
        Me.InkSecureSignature1.BackColor = System.Drawing.SystemColors.Control
        Me.InkSecureSignature1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InkSecureSignature1.Location = New System.Drawing.Point(333, 276)
        Me.InkSecureSignature1.Name = "InkSecureSignature1"
        Me.InkSecureSignature1.Size = New System.Drawing.Size(369, 142)
        Me.InkSecureSignature1.TabIndex = 21
        Me.InkSecureSignature1.SignersName = ""
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnReset.Location = New System.Drawing.Point(710, 276)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(120, 40)
        Me.btnReset.TabIndex = 22
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFormTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormTitle.Location = New System.Drawing.Point(17, 7)
        Me.lblFormTitle.Name = "lblFormTitle"
        Me.lblFormTitle.Size = New System.Drawing.Size(878, 31)
        Me.lblFormTitle.TabIndex = 23
        Me.lblFormTitle.Text = "Pile Splice Weld Inspection"
        Me.lblFormTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUserName
        '
        Me.lblUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Blue
        Me.lblUserName.Location = New System.Drawing.Point(4, 64)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUserName.Size = New System.Drawing.Size(178, 28)
        Me.lblUserName.TabIndex = 70
        Me.lblUserName.Text = "John Smith"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbLogo
        '
        Me.pbLogo.Image = My.Resources.Resources.garviza_logo
        Me.pbLogo.Location = New System.Drawing.Point(4, 7)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(177, 54)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbLogo.TabIndex = 69
        Me.pbLogo.TabStop = False
        '
        'frmTabletWeldingInspection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1108, 581)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabletWeldingInspection"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welding Inspection"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPileNo As System.Windows.Forms.Label
    Friend WithEvents txtPileNo As System.Windows.Forms.TextBox
    Friend WithEvents lblSpliceNo As System.Windows.Forms.Label
    Friend WithEvents txtSpliceNo As System.Windows.Forms.TextBox
    Friend WithEvents lblSpliceVerticalityH As System.Windows.Forms.Label
    Friend WithEvents txtSpliceVerticalityH As System.Windows.Forms.TextBox
    Friend WithEvents chkToleranceHYes As System.Windows.Forms.CheckBox
    Friend WithEvents chkToleranceHNo As System.Windows.Forms.CheckBox
    Friend WithEvents lblSpliceVerticalityV As System.Windows.Forms.Label
    Friend WithEvents txtSpliceVerticalityV As System.Windows.Forms.TextBox
    Friend WithEvents chkToleranceVYes As System.Windows.Forms.CheckBox
    Friend WithEvents chkToleranceVNo As System.Windows.Forms.CheckBox
    Friend WithEvents lblTolerance As System.Windows.Forms.Label
    Friend WithEvents lblWeldMeetInspection As System.Windows.Forms.Label
    Friend WithEvents chkWeldMeetInspectionYes As System.Windows.Forms.CheckBox
    Friend WithEvents chkWeldMeetInspectionNo As System.Windows.Forms.CheckBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblSignature As System.Windows.Forms.Label
    Friend WithEvents InkSecureSignature1 As Microsoft.TabletPC.InkSecureSignature.InkSecureSignature
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lblFormTitle As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
End Class
