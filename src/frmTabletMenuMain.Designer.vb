<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletMenuMain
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogoutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnLogout = New Infragistics.Win.Misc.UltraButton()
        Me.btnSteelPipeSupply = New System.Windows.Forms.Button()
        Me.btnPreDrill = New System.Windows.Forms.Button()
        Me.btnCoatingRepair = New System.Windows.Forms.Button()
        Me.btnPileExtension = New System.Windows.Forms.Button()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.btnCutOff = New System.Windows.Forms.Button()
        Me.btnPileDriving = New System.Windows.Forms.Button()
        Me.btnPileTesting = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblLastSycned = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblDataModified = New System.Windows.Forms.ToolStripLabel()
        Me.lblWifiStatus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblSyncingStatus = New System.Windows.Forms.ToolStripLabel()
        Me.lblSyncMode = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tmrShowWarning = New System.Windows.Forms.Timer(Me.components)
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.btnManualSync = New Infragistics.Win.Misc.UltraButton()
        Me.UltraFlowLayoutManager1 = New Infragistics.Win.Misc.UltraFlowLayoutManager(Me.components)
        Me.panMenu = New System.Windows.Forms.Panel()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.UltraFlowLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.ConfigurationToolStripMenuItem, Me.MyProfileToolStripMenuItem, Me.HelpToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(9, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(1098, 30)
        Me.MenuStrip1.TabIndex = 36
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogoutToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(46, 24)
        Me.FileToolStripMenuItem1.Text = "File"
        '
        'LogoutToolStripMenuItem1
        '
        Me.LogoutToolStripMenuItem1.Name = "LogoutToolStripMenuItem1"
        Me.LogoutToolStripMenuItem1.Size = New System.Drawing.Size(128, 24)
        Me.LogoutToolStripMenuItem1.Text = "Logout"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(128, 24)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LocationToolStripMenuItem1, Me.DatabaseToolStripMenuItem1, Me.SyncToolStripMenuItem})
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(116, 24)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'LocationToolStripMenuItem1
        '
        Me.LocationToolStripMenuItem1.Name = "LocationToolStripMenuItem1"
        Me.LocationToolStripMenuItem1.Size = New System.Drawing.Size(148, 24)
        Me.LocationToolStripMenuItem1.Text = "Location"
        '
        'DatabaseToolStripMenuItem1
        '
        Me.DatabaseToolStripMenuItem1.Name = "DatabaseToolStripMenuItem1"
        Me.DatabaseToolStripMenuItem1.Size = New System.Drawing.Size(148, 24)
        Me.DatabaseToolStripMenuItem1.Text = "Database"
        '
        'SyncToolStripMenuItem
        '
        Me.SyncToolStripMenuItem.Name = "SyncToolStripMenuItem"
        Me.SyncToolStripMenuItem.Size = New System.Drawing.Size(148, 24)
        Me.SyncToolStripMenuItem.Text = "Sync"
        '
        'MyProfileToolStripMenuItem
        '
        Me.MyProfileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangePasswordToolStripMenuItem})
        Me.MyProfileToolStripMenuItem.Name = "MyProfileToolStripMenuItem"
        Me.MyProfileToolStripMenuItem.Size = New System.Drawing.Size(89, 24)
        Me.MyProfileToolStripMenuItem.Text = "My Profile"
        '
        'ChangePasswordToolStripMenuItem
        '
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        Me.ChangePasswordToolStripMenuItem.Size = New System.Drawing.Size(207, 24)
        Me.ChangePasswordToolStripMenuItem.Text = "Change Password"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem1})
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(54, 24)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(133, 24)
        Me.AboutToolStripMenuItem1.Text = "About..."
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogoutToolStripMenuItem, Me.ExistToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(46, 25)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'LogoutToolStripMenuItem
        '
        Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
        Me.LogoutToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.LogoutToolStripMenuItem.Text = "&Logout"
        '
        'ExistToolStripMenuItem
        '
        Me.ExistToolStripMenuItem.Name = "ExistToolStripMenuItem"
        Me.ExistToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.ExistToolStripMenuItem.Text = "E&xit"
        '
        'ConfigurationsToolStripMenuItem
        '
        Me.ConfigurationsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LocationToolStripMenuItem, Me.DatabaseToolStripMenuItem})
        Me.ConfigurationsToolStripMenuItem.Name = "ConfigurationsToolStripMenuItem"
        Me.ConfigurationsToolStripMenuItem.Size = New System.Drawing.Size(125, 25)
        Me.ConfigurationsToolStripMenuItem.Text = "&Configurations"
        '
        'LocationToolStripMenuItem
        '
        Me.LocationToolStripMenuItem.Name = "LocationToolStripMenuItem"
        Me.LocationToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.LocationToolStripMenuItem.Text = "&Location"
        '
        'DatabaseToolStripMenuItem
        '
        Me.DatabaseToolStripMenuItem.Name = "DatabaseToolStripMenuItem"
        Me.DatabaseToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DatabaseToolStripMenuItem.Text = "&Database Connection"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(54, 25)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(22, 57)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(911, 31)
        Me.lblTitle.TabIndex = 55
        Me.lblTitle.Text = "GARVIZA VALBEDEX STEEL PILING"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnLogout
        '
        Me.btnLogout.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.Color.Green
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.btnLogout.Appearance = Appearance1
        Me.btnLogout.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnLogout.Location = New System.Drawing.Point(859, 451)
        Me.btnLogout.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnLogout.Name = "btnLogout"
        Me.btnLogout.Size = New System.Drawing.Size(216, 88)
        Me.btnLogout.TabIndex = 9
        Me.btnLogout.Text = "Log out"
        '
        'btnSteelPipeSupply
        '
        Me.btnSteelPipeSupply.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnSteelPipeSupply.Enabled = False
        Me.btnSteelPipeSupply.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnSteelPipeSupply.Location = New System.Drawing.Point(22, 10)
        Me.btnSteelPipeSupply.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSteelPipeSupply.Name = "btnSteelPipeSupply"
        Me.btnSteelPipeSupply.Size = New System.Drawing.Size(216, 132)
        Me.btnSteelPipeSupply.TabIndex = 1
        Me.btnSteelPipeSupply.Text = "STEEL PIPE SUPPLY"
        Me.btnSteelPipeSupply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSteelPipeSupply.UseVisualStyleBackColor = False
        '
        'btnPreDrill
        '
        Me.btnPreDrill.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnPreDrill.Enabled = False
        Me.btnPreDrill.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnPreDrill.Location = New System.Drawing.Point(300, 10)
        Me.btnPreDrill.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPreDrill.Name = "btnPreDrill"
        Me.btnPreDrill.Size = New System.Drawing.Size(216, 132)
        Me.btnPreDrill.TabIndex = 2
        Me.btnPreDrill.Text = "PRE-DRILL"
        Me.btnPreDrill.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPreDrill.UseVisualStyleBackColor = False
        '
        'btnCoatingRepair
        '
        Me.btnCoatingRepair.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnCoatingRepair.Enabled = False
        Me.btnCoatingRepair.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnCoatingRepair.Location = New System.Drawing.Point(300, 162)
        Me.btnCoatingRepair.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCoatingRepair.Name = "btnCoatingRepair"
        Me.btnCoatingRepair.Size = New System.Drawing.Size(216, 132)
        Me.btnCoatingRepair.TabIndex = 6
        Me.btnCoatingRepair.Text = "COATING REPAIR"
        Me.btnCoatingRepair.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCoatingRepair.UseVisualStyleBackColor = False
        '
        'btnPileExtension
        '
        Me.btnPileExtension.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnPileExtension.Enabled = False
        Me.btnPileExtension.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnPileExtension.Location = New System.Drawing.Point(856, 10)
        Me.btnPileExtension.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPileExtension.Name = "btnPileExtension"
        Me.btnPileExtension.Size = New System.Drawing.Size(216, 132)
        Me.btnPileExtension.TabIndex = 4
        Me.btnPileExtension.Text = "PILE EXTENSION"
        Me.btnPileExtension.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPileExtension.UseVisualStyleBackColor = False
        '
        'pbLogo
        '
        Me.pbLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLogo.Image = My.Resources.Resources.garviza_logo
        Me.pbLogo.Location = New System.Drawing.Point(863, 34)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(213, 54)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbLogo.TabIndex = 62
        Me.pbLogo.TabStop = False
        '
        'btnCutOff
        '
        Me.btnCutOff.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnCutOff.Enabled = False
        Me.btnCutOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnCutOff.Location = New System.Drawing.Point(22, 162)
        Me.btnCutOff.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCutOff.Name = "btnCutOff"
        Me.btnCutOff.Size = New System.Drawing.Size(216, 132)
        Me.btnCutOff.TabIndex = 5
        Me.btnCutOff.Text = "CUT OFF"
        Me.btnCutOff.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCutOff.UseVisualStyleBackColor = False
        '
        'btnPileDriving
        '
        Me.btnPileDriving.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnPileDriving.Enabled = False
        Me.btnPileDriving.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnPileDriving.Location = New System.Drawing.Point(578, 10)
        Me.btnPileDriving.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPileDriving.Name = "btnPileDriving"
        Me.btnPileDriving.Size = New System.Drawing.Size(216, 132)
        Me.btnPileDriving.TabIndex = 3
        Me.btnPileDriving.Text = "PILE DRIVING"
        Me.btnPileDriving.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPileDriving.UseVisualStyleBackColor = False
        '
        'btnPileTesting
        '
        Me.btnPileTesting.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnPileTesting.Enabled = False
        Me.btnPileTesting.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.btnPileTesting.Location = New System.Drawing.Point(578, 162)
        Me.btnPileTesting.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPileTesting.Name = "btnPileTesting"
        Me.btnPileTesting.Size = New System.Drawing.Size(216, 132)
        Me.btnPileTesting.TabIndex = 7
        Me.btnPileTesting.Text = "PILE TESTING"
        Me.btnPileTesting.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPileTesting.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblLastSycned, Me.ToolStripSeparator1, Me.lblDataModified, Me.lblWifiStatus, Me.ToolStripLabel2, Me.lblSyncingStatus, Me.lblSyncMode, Me.ToolStripLabel3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 546)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1098, 25)
        Me.ToolStrip1.TabIndex = 64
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
        'lblSyncingStatus
        '
        Me.lblSyncingStatus.ForeColor = System.Drawing.Color.Green
        Me.lblSyncingStatus.Name = "lblSyncingStatus"
        Me.lblSyncingStatus.Size = New System.Drawing.Size(101, 22)
        Me.lblSyncingStatus.Text = "Syncing Data"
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
        Me.lblUserName.TabIndex = 65
        Me.lblUserName.Text = "Hi, John Smith"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnManualSync
        '
        Me.btnManualSync.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Appearance2.BackColor = System.Drawing.Color.Green
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.btnManualSync.Appearance = Appearance2
        Me.btnManualSync.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnManualSync.Location = New System.Drawing.Point(22, 451)
        Me.btnManualSync.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnManualSync.Name = "btnManualSync"
        Me.btnManualSync.Size = New System.Drawing.Size(216, 88)
        Me.btnManualSync.TabIndex = 8
        Me.btnManualSync.Text = "Manually Sync Data"
        '
        'UltraFlowLayoutManager1
        '
        Me.UltraFlowLayoutManager1.ContainerControl = Me.panMenu
        Me.UltraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center
        Me.UltraFlowLayoutManager1.HorizontalGap = 62
        Me.UltraFlowLayoutManager1.Margins.Left = -40
        Me.UltraFlowLayoutManager1.Margins.Right = -40
        Me.UltraFlowLayoutManager1.Margins.Top = -10
        Me.UltraFlowLayoutManager1.VerticalGap = 20
        '
        'panMenu
        '
        Me.panMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panMenu.Controls.Add(Me.btnSteelPipeSupply)
        Me.panMenu.Controls.Add(Me.btnPreDrill)
        Me.panMenu.Controls.Add(Me.btnPileDriving)
        Me.panMenu.Controls.Add(Me.btnPileExtension)
        Me.panMenu.Controls.Add(Me.btnCutOff)
        Me.panMenu.Controls.Add(Me.btnCoatingRepair)
        Me.panMenu.Controls.Add(Me.btnPileTesting)
        Me.panMenu.Location = New System.Drawing.Point(3, 122)
        Me.panMenu.Name = "panMenu"
        Me.panMenu.Size = New System.Drawing.Size(1095, 321)
        Me.panMenu.TabIndex = 66
        '
        'frmTabletMenuMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1098, 571)
        Me.Controls.Add(Me.panMenu)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.btnManualSync)
        Me.Controls.Add(Me.btnLogout)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmTabletMenuMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Steel Tracking System Menu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.UltraFlowLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnLogout As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSteelPipeSupply As System.Windows.Forms.Button
    Friend WithEvents btnPreDrill As System.Windows.Forms.Button
    Friend WithEvents btnCoatingRepair As System.Windows.Forms.Button
    Friend WithEvents btnPileExtension As System.Windows.Forms.Button
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCutOff As System.Windows.Forms.Button
    Friend WithEvents btnPileDriving As System.Windows.Forms.Button
    Friend WithEvents btnPileTesting As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblDataModified As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tmrShowWarning As System.Windows.Forms.Timer
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblLastSycned As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents SyncToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnManualSync As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblWifiStatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblSyncingStatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents MyProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSyncMode As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents UltraFlowLayoutManager1 As Infragistics.Win.Misc.UltraFlowLayoutManager
    Friend WithEvents panMenu As System.Windows.Forms.Panel

End Class
