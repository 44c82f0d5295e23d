<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletMenuDriving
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnReDrive = New System.Windows.Forms.Button()
        Me.btnReStrike = New System.Windows.Forms.Button()
        Me.btnMainMenu = New Infragistics.Win.Misc.UltraButton()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.btnStartNew = New System.Windows.Forms.Button()
        Me.btnInstallationIssues = New System.Windows.Forms.Button()
        Me.tmrShowWarning = New System.Windows.Forms.Timer(Me.components)
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblLastSycned = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblDataModified = New System.Windows.Forms.ToolStripLabel()
        Me.lblWifiStatus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblSyncMode = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblSyncingStatus = New System.Windows.Forms.ToolStripLabel()
        Me.panMenu = New System.Windows.Forms.Panel()
        Me.UltraFlowLayoutManager1 = New Infragistics.Win.Misc.UltraFlowLayoutManager(Me.components)
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.panMenu.SuspendLayout()
        CType(Me.UltraFlowLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(22, 57)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(911, 31)
        Me.lblTitle.TabIndex = 30
        Me.lblTitle.Text = "PILE DRIVING + RE-DRIVE + RE-STRIKE"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnReDrive
        '
        Me.btnReDrive.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnReDrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReDrive.Location = New System.Drawing.Point(300, 10)
        Me.btnReDrive.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnReDrive.Name = "btnReDrive"
        Me.btnReDrive.Size = New System.Drawing.Size(216, 132)
        Me.btnReDrive.TabIndex = 35
        Me.btnReDrive.Text = "RE-DRIVE PILE"
        Me.btnReDrive.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReDrive.UseVisualStyleBackColor = False
        '
        'btnReStrike
        '
        Me.btnReStrike.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnReStrike.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReStrike.Location = New System.Drawing.Point(578, 10)
        Me.btnReStrike.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnReStrike.Name = "btnReStrike"
        Me.btnReStrike.Size = New System.Drawing.Size(216, 132)
        Me.btnReStrike.TabIndex = 38
        Me.btnReStrike.Text = "RE-STRIKE PILE"
        Me.btnReStrike.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReStrike.UseVisualStyleBackColor = False
        '
        'btnMainMenu
        '
        Me.btnMainMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance8.BackColor = System.Drawing.Color.Green
        Appearance8.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.btnMainMenu.Appearance = Appearance8
        Me.btnMainMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainMenu.Location = New System.Drawing.Point(859, 451)
        Me.btnMainMenu.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.Size = New System.Drawing.Size(216, 88)
        Me.btnMainMenu.TabIndex = 42
        Me.btnMainMenu.Text = "Main Menu"
        '
        'pbLogo
        '
        Me.pbLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLogo.Image = My.Resources.Resources.garviza_logo
        Me.pbLogo.Location = New System.Drawing.Point(863, 34)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(213, 54)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbLogo.TabIndex = 64
        Me.pbLogo.TabStop = False
        '
        'btnStartNew
        '
        Me.btnStartNew.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnStartNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartNew.Location = New System.Drawing.Point(22, 10)
        Me.btnStartNew.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnStartNew.Name = "btnStartNew"
        Me.btnStartNew.Size = New System.Drawing.Size(216, 132)
        Me.btnStartNew.TabIndex = 65
        Me.btnStartNew.Text = "START NEW RE-OPEN PILE"
        Me.btnStartNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStartNew.UseVisualStyleBackColor = False
        '
        'btnInstallationIssues
        '
        Me.btnInstallationIssues.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnInstallationIssues.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInstallationIssues.Location = New System.Drawing.Point(856, 10)
        Me.btnInstallationIssues.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnInstallationIssues.Name = "btnInstallationIssues"
        Me.btnInstallationIssues.Size = New System.Drawing.Size(216, 132)
        Me.btnInstallationIssues.TabIndex = 66
        Me.btnInstallationIssues.Text = "DAILY DRIVING REVIEW"
        Me.btnInstallationIssues.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInstallationIssues.UseVisualStyleBackColor = False
        '
        'tmrShowWarning
        '
        Me.tmrShowWarning.Enabled = True
        Me.tmrShowWarning.Interval = 1000
        '
        'lblUserName
        '
        Me.lblUserName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Blue
        Me.lblUserName.Location = New System.Drawing.Point(859, 91)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(220, 28)
        Me.lblUserName.TabIndex = 69
        Me.lblUserName.Text = "Hi, Sam Taylor"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblLastSycned, Me.ToolStripSeparator1, Me.lblDataModified, Me.lblWifiStatus, Me.ToolStripLabel2, Me.lblSyncMode, Me.ToolStripLabel3, Me.lblSyncingStatus})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 546)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1098, 25)
        Me.ToolStrip1.TabIndex = 70
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(95, 22)
        Me.ToolStripLabel1.Text = "Last Synced:"
        '
        'lblLastSycned
        '
        Me.lblLastSycned.Name = "lblLastSycned"
        Me.lblLastSycned.Size = New System.Drawing.Size(76, 22)
        Me.lblLastSycned.Text = "10/03/13"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'lblDataModified
        '
        Me.lblDataModified.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataModified.ForeColor = System.Drawing.Color.Red
        Me.lblDataModified.Name = "lblDataModified"
        Me.lblDataModified.Size = New System.Drawing.Size(228, 22)
        Me.lblDataModified.Text = "Data modified, please sync data"
        Me.lblDataModified.Visible = False
        '
        'lblWifiStatus
        '
        Me.lblWifiStatus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblWifiStatus.ForeColor = System.Drawing.Color.Red
        Me.lblWifiStatus.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.lblWifiStatus.Name = "lblWifiStatus"
        Me.lblWifiStatus.Size = New System.Drawing.Size(103, 22)
        Me.lblWifiStatus.Text = "Disconnected"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(41, 22)
        Me.ToolStripLabel2.Text = "Wifi:"
        '
        'lblSyncMode
        '
        Me.lblSyncMode.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblSyncMode.ForeColor = System.Drawing.Color.Green
        Me.lblSyncMode.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.lblSyncMode.Name = "lblSyncMode"
        Me.lblSyncMode.Size = New System.Drawing.Size(43, 22)
        Me.lblSyncMode.Text = "Auto"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(90, 22)
        Me.ToolStripLabel3.Text = "Sync Mode:"
        '
        'lblSyncingStatus
        '
        Me.lblSyncingStatus.ForeColor = System.Drawing.Color.Green
        Me.lblSyncingStatus.Name = "lblSyncingStatus"
        Me.lblSyncingStatus.Size = New System.Drawing.Size(101, 22)
        Me.lblSyncingStatus.Text = "Syncing Data"
        '
        'panMenu
        '
        Me.panMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panMenu.Controls.Add(Me.btnStartNew)
        Me.panMenu.Controls.Add(Me.btnReDrive)
        Me.panMenu.Controls.Add(Me.btnReStrike)
        Me.panMenu.Controls.Add(Me.btnInstallationIssues)
        Me.panMenu.Location = New System.Drawing.Point(3, 122)
        Me.panMenu.Name = "panMenu"
        Me.panMenu.Size = New System.Drawing.Size(1095, 321)
        Me.panMenu.TabIndex = 71
        '
        'UltraFlowLayoutManager1
        '
        Me.UltraFlowLayoutManager1.ContainerControl = Me.panMenu
        Me.UltraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near
        Me.UltraFlowLayoutManager1.HorizontalGap = 62
        Me.UltraFlowLayoutManager1.Margins.Left = -40
        Me.UltraFlowLayoutManager1.Margins.Right = -40
        Me.UltraFlowLayoutManager1.Margins.Top = -10
        Me.UltraFlowLayoutManager1.VerticalGap = 20
        '
        'frmTabletMenuDriving
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1098, 571)
        Me.Controls.Add(Me.panMenu)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.btnMainMenu)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmTabletMenuDriving"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Steel Tracking System Menu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panMenu.ResumeLayout(False)
        CType(Me.UltraFlowLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnReDrive As System.Windows.Forms.Button
    Friend WithEvents btnReStrike As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu As Infragistics.Win.Misc.UltraButton
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnStartNew As System.Windows.Forms.Button
    Friend WithEvents btnInstallationIssues As System.Windows.Forms.Button
    Friend WithEvents tmrShowWarning As System.Windows.Forms.Timer
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblLastSycned As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblDataModified As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblWifiStatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblSyncingStatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblSyncMode As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents panMenu As System.Windows.Forms.Panel
    Friend WithEvents UltraFlowLayoutManager1 As Infragistics.Win.Misc.UltraFlowLayoutManager
End Class
