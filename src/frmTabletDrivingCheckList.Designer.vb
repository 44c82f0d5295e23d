<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletDrivingCheckList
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
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblPileNo = New System.Windows.Forms.Label()
        Me.txtPileNo = New System.Windows.Forms.TextBox()
        Me.lblPipeNo = New System.Windows.Forms.Label()
        Me.txtPipeNo = New System.Windows.Forms.TextBox()
        Me.lblRigNo = New System.Windows.Forms.Label()
        Me.cboRigNo = New System.Windows.Forms.ComboBox()
        Me.lblPlatformRL = New System.Windows.Forms.Label()
        Me.txtPlatformRL = New System.Windows.Forms.TextBox()
        Me.chkIpilerReady = New System.Windows.Forms.CheckBox()
        Me.chkPredrillComplete = New System.Windows.Forms.CheckBox()
        Me.chkOffsetsChecked = New System.Windows.Forms.CheckBox()
        Me.chkVerticalityChecked = New System.Windows.Forms.CheckBox()
        Me.chkCutOffLevelKnown = New System.Windows.Forms.CheckBox()
        Me.chkExclusionZone = New System.Windows.Forms.CheckBox()
        Me.chkClampInPlace = New System.Windows.Forms.CheckBox()
        Me.chkHelmetOK = New System.Windows.Forms.CheckBox()
        Me.chkDepthMarkOK = New System.Windows.Forms.CheckBox()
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
        UltraExplorerBarItem1.Key = "Next Page"
        UltraExplorerBarItem1.Text = "Next Page"
        UltraExplorerBarItem2.Key = "Close"
        UltraExplorerBarItem2.Text = "Close"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem2})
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
        Me.GroupBox1.Controls.Add(Me.lblPipeNo)
        Me.GroupBox1.Controls.Add(Me.txtPipeNo)
        Me.GroupBox1.Controls.Add(Me.lblRigNo)
        Me.GroupBox1.Controls.Add(Me.cboRigNo)
        Me.GroupBox1.Controls.Add(Me.lblPlatformRL)
        Me.GroupBox1.Controls.Add(Me.txtPlatformRL)
        Me.GroupBox1.Controls.Add(Me.chkIpilerReady)
        Me.GroupBox1.Controls.Add(Me.chkPredrillComplete)
        Me.GroupBox1.Controls.Add(Me.chkOffsetsChecked)
        Me.GroupBox1.Controls.Add(Me.chkVerticalityChecked)
        Me.GroupBox1.Controls.Add(Me.chkCutOffLevelKnown)
        Me.GroupBox1.Controls.Add(Me.chkExclusionZone)
        Me.GroupBox1.Controls.Add(Me.chkClampInPlace)
        Me.GroupBox1.Controls.Add(Me.chkHelmetOK)
        Me.GroupBox1.Controls.Add(Me.chkDepthMarkOK)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(17, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(879, 526)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Check List"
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
        'lblPipeNo
        '
        Me.lblPipeNo.AutoSize = True
        Me.lblPipeNo.ForeColor = System.Drawing.Color.Black
        Me.lblPipeNo.Location = New System.Drawing.Point(37, 79)
        Me.lblPipeNo.Name = "lblPipeNo"
        Me.lblPipeNo.TabIndex = 4
        Me.lblPipeNo.Text = "Pipe #:"
        '
        'txtPipeNo
        '
        Me.txtPipeNo.Enabled = False
        Me.txtPipeNo.Location = New System.Drawing.Point(333, 76)
        Me.txtPipeNo.Name = "txtPipeNo"
        Me.txtPipeNo.Size = New System.Drawing.Size(322, 29)
        Me.txtPipeNo.TabIndex = 5
        '
        'lblRigNo
        '
        Me.lblRigNo.AutoSize = True
        Me.lblRigNo.ForeColor = System.Drawing.Color.Black
        Me.lblRigNo.Location = New System.Drawing.Point(37, 119)
        Me.lblRigNo.Name = "lblRigNo"
        Me.lblRigNo.TabIndex = 6
        Me.lblRigNo.Text = "Rig #:"
        '
        'cboRigNo
        '
        Me.cboRigNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRigNo.FormattingEnabled = True
        Me.cboRigNo.Location = New System.Drawing.Point(333, 116)
        Me.cboRigNo.Name = "cboRigNo"
        Me.cboRigNo.Size = New System.Drawing.Size(322, 32)
        Me.cboRigNo.TabIndex = 7
        '
        'lblPlatformRL
        '
        Me.lblPlatformRL.AutoSize = True
        Me.lblPlatformRL.ForeColor = System.Drawing.Color.Black
        Me.lblPlatformRL.Location = New System.Drawing.Point(37, 159)
        Me.lblPlatformRL.Name = "lblPlatformRL"
        Me.lblPlatformRL.TabIndex = 8
        Me.lblPlatformRL.Text = "Platform RL:"
        '
        'txtPlatformRL
        '
        Me.txtPlatformRL.Location = New System.Drawing.Point(333, 156)
        Me.txtPlatformRL.Name = "txtPlatformRL"
        Me.txtPlatformRL.Size = New System.Drawing.Size(322, 29)
        Me.txtPlatformRL.TabIndex = 9
        '
        'chkIpilerReady
        '
        Me.chkIpilerReady.AutoSize = True
        Me.chkIpilerReady.Location = New System.Drawing.Point(37, 236)
        Me.chkIpilerReady.Name = "chkIpilerReady"
        Me.chkIpilerReady.TabIndex = 10
        Me.chkIpilerReady.Text = "iPiler Ready"
        Me.chkIpilerReady.UseVisualStyleBackColor = True
        '
        'chkPredrillComplete
        '
        Me.chkPredrillComplete.AutoSize = True
        Me.chkPredrillComplete.Location = New System.Drawing.Point(460, 236)
        Me.chkPredrillComplete.Name = "chkPredrillComplete"
        Me.chkPredrillComplete.TabIndex = 11
        Me.chkPredrillComplete.Text = "Pre-drill Complete"
        Me.chkPredrillComplete.UseVisualStyleBackColor = True
        '
        'chkOffsetsChecked
        '
        Me.chkOffsetsChecked.AutoSize = True
        Me.chkOffsetsChecked.Location = New System.Drawing.Point(37, 276)
        Me.chkOffsetsChecked.Name = "chkOffsetsChecked"
        Me.chkOffsetsChecked.TabIndex = 12
        Me.chkOffsetsChecked.Text = "Offsets Checked"
        Me.chkOffsetsChecked.UseVisualStyleBackColor = True
        '
        'chkVerticalityChecked
        '
        Me.chkVerticalityChecked.AutoSize = True
        Me.chkVerticalityChecked.Location = New System.Drawing.Point(460, 276)
        Me.chkVerticalityChecked.Name = "chkVerticalityChecked"
        Me.chkVerticalityChecked.TabIndex = 13
        Me.chkVerticalityChecked.Text = "Verticality Checked"
        Me.chkVerticalityChecked.UseVisualStyleBackColor = True
        '
        'chkCutOffLevelKnown
        '
        Me.chkCutOffLevelKnown.AutoSize = True
        Me.chkCutOffLevelKnown.Location = New System.Drawing.Point(37, 316)
        Me.chkCutOffLevelKnown.Name = "chkCutOffLevelKnown"
        Me.chkCutOffLevelKnown.TabIndex = 14
        Me.chkCutOffLevelKnown.Text = "Cut Off Level Known"
        Me.chkCutOffLevelKnown.UseVisualStyleBackColor = True
        '
        'chkExclusionZone
        '
        Me.chkExclusionZone.AutoSize = True
        Me.chkExclusionZone.Location = New System.Drawing.Point(460, 316)
        Me.chkExclusionZone.Name = "chkExclusionZone"
        Me.chkExclusionZone.TabIndex = 15
        Me.chkExclusionZone.Text = "Exclusion Zone In Place"
        Me.chkExclusionZone.UseVisualStyleBackColor = True
        '
        'chkClampInPlace
        '
        Me.chkClampInPlace.AutoSize = True
        Me.chkClampInPlace.Location = New System.Drawing.Point(37, 356)
        Me.chkClampInPlace.Name = "chkClampInPlace"
        Me.chkClampInPlace.TabIndex = 16
        Me.chkClampInPlace.Text = "Clamp In Place"
        Me.chkClampInPlace.UseVisualStyleBackColor = True
        '
        'chkHelmetOK
        '
        Me.chkHelmetOK.AutoSize = True
        Me.chkHelmetOK.Location = New System.Drawing.Point(460, 356)
        Me.chkHelmetOK.Name = "chkHelmetOK"
        Me.chkHelmetOK.TabIndex = 17
        Me.chkHelmetOK.Text = "Helmet OK"
        Me.chkHelmetOK.UseVisualStyleBackColor = True
        '
        'chkDepthMarkOK
        '
        Me.chkDepthMarkOK.AutoSize = True
        Me.chkDepthMarkOK.Location = New System.Drawing.Point(37, 396)
        Me.chkDepthMarkOK.Name = "chkDepthMarkOK"
        Me.chkDepthMarkOK.TabIndex = 18
        Me.chkDepthMarkOK.Text = "Depth Mark OK"
        Me.chkDepthMarkOK.UseVisualStyleBackColor = True
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFormTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormTitle.Location = New System.Drawing.Point(17, 7)
        Me.lblFormTitle.Name = "lblFormTitle"
        Me.lblFormTitle.Size = New System.Drawing.Size(878, 31)
        Me.lblFormTitle.TabIndex = 19
        Me.lblFormTitle.Text = "Pre-Driving Check List"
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
        'frmTabletDrivingCheckList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1108, 581)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabletDrivingCheckList"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Driving Check List"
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
    Friend WithEvents lblPipeNo As System.Windows.Forms.Label
    Friend WithEvents txtPipeNo As System.Windows.Forms.TextBox
    Friend WithEvents lblRigNo As System.Windows.Forms.Label
    Friend WithEvents cboRigNo As System.Windows.Forms.ComboBox
    Friend WithEvents lblPlatformRL As System.Windows.Forms.Label
    Friend WithEvents txtPlatformRL As System.Windows.Forms.TextBox
    Friend WithEvents chkIpilerReady As System.Windows.Forms.CheckBox
    Friend WithEvents chkPredrillComplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkOffsetsChecked As System.Windows.Forms.CheckBox
    Friend WithEvents chkVerticalityChecked As System.Windows.Forms.CheckBox
    Friend WithEvents chkCutOffLevelKnown As System.Windows.Forms.CheckBox
    Friend WithEvents chkExclusionZone As System.Windows.Forms.CheckBox
    Friend WithEvents chkClampInPlace As System.Windows.Forms.CheckBox
    Friend WithEvents chkHelmetOK As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepthMarkOK As System.Windows.Forms.CheckBox
    Friend WithEvents lblFormTitle As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
End Class
