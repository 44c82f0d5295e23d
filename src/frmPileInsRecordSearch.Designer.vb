Partial Class frmPileInsRecordSearch
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''     Required method for Designer support - do not modify
    '''     the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        UltraExplorerBarItem2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPileInsRecordSearch))
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkIpilerHammerDrop = New System.Windows.Forms.CheckBox
        Me.chkIndicatorPile = New System.Windows.Forms.CheckBox
        Me.btnShowTotal = New Infragistics.Win.Misc.UltraButton
        Me.lvAreaSummary = New System.Windows.Forms.ListView
        Me.cboPileArea = New System.Windows.Forms.CheckedListBox
        Me.lblTotalRecord = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboDrivenType = New System.Windows.Forms.ComboBox
        Me.cboPileDiameter = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkDate = New System.Windows.Forms.CheckBox
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker
        Me.lblPileDiameterTitle = New System.Windows.Forms.Label
        Me.btnSearch = New Infragistics.Win.Misc.UltraButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnMinSelectedPiles = New Infragistics.Win.Misc.UltraButton
        Me.btnExpandSelectedPiles = New Infragistics.Win.Misc.UltraButton
        Me.btnExpandAll = New Infragistics.Win.Misc.UltraButton
        Me.btnMinimizeAll = New Infragistics.Win.Misc.UltraButton
        Me.btnSelectAll = New Infragistics.Win.Misc.UltraButton
        Me.gridView = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraCalcManager1 = New Infragistics.Win.UltraWinCalcManager.UltraCalcManager(Me.components)
        Me.folderBrowserDlg = New System.Windows.Forms.FolderBrowserDialog
        Me.bgWorkerExportBatchPDF = New System.ComponentModel.BackgroundWorker
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraCalcManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExplorerBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
        UltraExplorerBarItem1.Key = "Remove Pile"
        UltraExplorerBarItem1.Text = "Remove Pile"
        UltraExplorerBarItem3.Key = "View Report"
        UltraExplorerBarItem3.Text = "View Report"
        UltraExplorerBarItem2.Key = "Batch Export"
        UltraExplorerBarItem2.Text = "Batch Export"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem3, UltraExplorerBarItem2})
        UltraExplorerBarGroup1.ItemSettings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup1.Text = "Pile Installation"
        Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(64, 64)
        Appearance76.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.ActiveAppearance = Appearance76
        Appearance77.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.Appearance = Appearance77
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 0)
        Me.UltraExplorerBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(156, 598)
        Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar
        Me.UltraExplorerBar1.TabIndex = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1408, 602)
        Me.SplitContainer1.SplitterDistance = 1245
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 1
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.AutoScroll = True
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnMinSelectedPiles)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnExpandSelectedPiles)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnExpandAll)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnMinimizeAll)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnSelectAll)
        Me.SplitContainer2.Panel2.Controls.Add(Me.gridView)
        Me.SplitContainer2.Size = New System.Drawing.Size(1245, 602)
        Me.SplitContainer2.SplitterDistance = 233
        Me.SplitContainer2.SplitterWidth = 6
        Me.SplitContainer2.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.chkIpilerHammerDrop)
        Me.GroupBox1.Controls.Add(Me.chkIndicatorPile)
        Me.GroupBox1.Controls.Add(Me.btnShowTotal)
        Me.GroupBox1.Controls.Add(Me.lvAreaSummary)
        Me.GroupBox1.Controls.Add(Me.cboPileArea)
        Me.GroupBox1.Controls.Add(Me.lblTotalRecord)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboDrivenType)
        Me.GroupBox1.Controls.Add(Me.cboPileDiameter)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkDate)
        Me.GroupBox1.Controls.Add(Me.dtpEndDate)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.dtpStartDate)
        Me.GroupBox1.Controls.Add(Me.lblPileDiameterTitle)
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 14)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1211, 211)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pile Installation Record"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(287, 189)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(269, 13)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "(Check HammerDrop–iPilerHammerDrop filed in the grid)"
        '
        'chkIpilerHammerDrop
        '
        Me.chkIpilerHammerDrop.AutoSize = True
        Me.chkIpilerHammerDrop.Location = New System.Drawing.Point(290, 162)
        Me.chkIpilerHammerDrop.Name = "chkIpilerHammerDrop"
        Me.chkIpilerHammerDrop.Size = New System.Drawing.Size(208, 17)
        Me.chkIpilerHammerDrop.TabIndex = 44
        Me.chkIpilerHammerDrop.Text = "Show Ipiler Hammer Drop Discrepancy"
        Me.chkIpilerHammerDrop.UseVisualStyleBackColor = True
        '
        'chkIndicatorPile
        '
        Me.chkIndicatorPile.AutoSize = True
        Me.chkIndicatorPile.Location = New System.Drawing.Point(290, 139)
        Me.chkIndicatorPile.Name = "chkIndicatorPile"
        Me.chkIndicatorPile.Size = New System.Drawing.Size(142, 17)
        Me.chkIndicatorPile.TabIndex = 44
        Me.chkIndicatorPile.Text = "Indicator/Test Piles Only"
        Me.chkIndicatorPile.UseVisualStyleBackColor = True
        '
        'btnShowTotal
        '
        Me.btnShowTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowTotal.Location = New System.Drawing.Point(1079, 30)
        Me.btnShowTotal.Name = "btnShowTotal"
        Me.btnShowTotal.Size = New System.Drawing.Size(121, 34)
        Me.btnShowTotal.TabIndex = 43
        Me.btnShowTotal.Text = "<-Show Area Total"
        '
        'lvAreaSummary
        '
        Me.lvAreaSummary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvAreaSummary.BackColor = System.Drawing.SystemColors.Control
        Me.lvAreaSummary.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvAreaSummary.Location = New System.Drawing.Point(624, 27)
        Me.lvAreaSummary.Name = "lvAreaSummary"
        Me.lvAreaSummary.Size = New System.Drawing.Size(445, 167)
        Me.lvAreaSummary.TabIndex = 42
        Me.lvAreaSummary.TileSize = New System.Drawing.Size(300, 30)
        Me.lvAreaSummary.UseCompatibleStateImageBehavior = False
        Me.lvAreaSummary.View = System.Windows.Forms.View.List
        '
        'cboPileArea
        '
        Me.cboPileArea.CheckOnClick = True
        Me.cboPileArea.FormattingEnabled = True
        Me.cboPileArea.Location = New System.Drawing.Point(89, 27)
        Me.cboPileArea.Name = "cboPileArea"
        Me.cboPileArea.Size = New System.Drawing.Size(106, 169)
        Me.cboPileArea.TabIndex = 41
        '
        'lblTotalRecord
        '
        Me.lblTotalRecord.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalRecord.AutoSize = True
        Me.lblTotalRecord.ForeColor = System.Drawing.Color.Red
        Me.lblTotalRecord.Location = New System.Drawing.Point(1162, 189)
        Me.lblTotalRecord.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotalRecord.Name = "lblTotalRecord"
        Me.lblTotalRecord.Size = New System.Drawing.Size(13, 13)
        Me.lblTotalRecord.TabIndex = 35
        Me.lblTotalRecord.Text = "0"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1076, 189)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Total record(s):"
        '
        'cboDrivenType
        '
        Me.cboDrivenType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrivenType.FormattingEnabled = True
        Me.cboDrivenType.Items.AddRange(New Object() {"Select...", "Initial Drive Only", "Re-Drive Only"})
        Me.cboDrivenType.Location = New System.Drawing.Point(290, 52)
        Me.cboDrivenType.Margin = New System.Windows.Forms.Padding(2)
        Me.cboDrivenType.Name = "cboDrivenType"
        Me.cboDrivenType.Size = New System.Drawing.Size(229, 21)
        Me.cboDrivenType.TabIndex = 15
        '
        'cboPileDiameter
        '
        Me.cboPileDiameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPileDiameter.FormattingEnabled = True
        Me.cboPileDiameter.Items.AddRange(New Object() {""})
        Me.cboPileDiameter.Location = New System.Drawing.Point(290, 27)
        Me.cboPileDiameter.Margin = New System.Windows.Forms.Padding(2)
        Me.cboPileDiameter.Name = "cboPileDiameter"
        Me.cboPileDiameter.Size = New System.Drawing.Size(229, 21)
        Me.cboPileDiameter.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(404, 83)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "To Date:"
        '
        'chkDate
        '
        Me.chkDate.AutoSize = True
        Me.chkDate.Location = New System.Drawing.Point(290, 82)
        Me.chkDate.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDate.Name = "chkDate"
        Me.chkDate.Size = New System.Drawing.Size(75, 17)
        Me.chkDate.TabIndex = 13
        Me.chkDate.Text = "From Date"
        Me.chkDate.UseVisualStyleBackColor = True
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Enabled = False
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEndDate.Location = New System.Drawing.Point(406, 104)
        Me.dtpEndDate.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(113, 20)
        Me.dtpEndDate.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(206, 57)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Driven Type:"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Enabled = False
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(290, 104)
        Me.dtpStartDate.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(113, 20)
        Me.dtpStartDate.TabIndex = 10
        '
        'lblPileDiameterTitle
        '
        Me.lblPileDiameterTitle.AutoSize = True
        Me.lblPileDiameterTitle.Location = New System.Drawing.Point(206, 32)
        Me.lblPileDiameterTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPileDiameterTitle.Name = "lblPileDiameterTitle"
        Me.lblPileDiameterTitle.Size = New System.Drawing.Size(72, 13)
        Me.lblPileDiameterTitle.TabIndex = 4
        Me.lblPileDiameterTitle.Text = "Pile Diameter:"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(533, 30)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(85, 34)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.Text = "Search"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 32)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Pile Area:"
        '
        'btnMinSelectedPiles
        '
        Me.btnMinSelectedPiles.Location = New System.Drawing.Point(440, 5)
        Me.btnMinSelectedPiles.Name = "btnMinSelectedPiles"
        Me.btnMinSelectedPiles.Size = New System.Drawing.Size(137, 34)
        Me.btnMinSelectedPiles.TabIndex = 37
        Me.btnMinSelectedPiles.Text = "Minimize Selected Piles"
        '
        'btnExpandSelectedPiles
        '
        Me.btnExpandSelectedPiles.Location = New System.Drawing.Point(289, 5)
        Me.btnExpandSelectedPiles.Name = "btnExpandSelectedPiles"
        Me.btnExpandSelectedPiles.Size = New System.Drawing.Size(145, 34)
        Me.btnExpandSelectedPiles.TabIndex = 37
        Me.btnExpandSelectedPiles.Text = "Expand Selected Piles"
        '
        'btnExpandAll
        '
        Me.btnExpandAll.Location = New System.Drawing.Point(107, 5)
        Me.btnExpandAll.Name = "btnExpandAll"
        Me.btnExpandAll.Size = New System.Drawing.Size(85, 34)
        Me.btnExpandAll.TabIndex = 37
        Me.btnExpandAll.Text = "Expand All"
        '
        'btnMinimizeAll
        '
        Me.btnMinimizeAll.Location = New System.Drawing.Point(198, 5)
        Me.btnMinimizeAll.Name = "btnMinimizeAll"
        Me.btnMinimizeAll.Size = New System.Drawing.Size(85, 34)
        Me.btnMinimizeAll.TabIndex = 37
        Me.btnMinimizeAll.Text = "Minimize All"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(16, 5)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(85, 34)
        Me.btnSelectAll.TabIndex = 37
        Me.btnSelectAll.Text = "Select All"
        '
        'gridView
        '
        Me.gridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridView.CalcManager = Me.UltraCalcManager1
        Appearance68.BackColor = System.Drawing.SystemColors.Window
        Appearance68.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.gridView.DisplayLayout.Appearance = Appearance68
        Me.gridView.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        Me.gridView.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.gridView.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance79.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance79.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance79.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance79.BorderColor = System.Drawing.SystemColors.Window
        Me.gridView.DisplayLayout.GroupByBox.Appearance = Appearance79
        Appearance80.ForeColor = System.Drawing.SystemColors.GrayText
        Me.gridView.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance80
        Me.gridView.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.gridView.DisplayLayout.GroupByBox.Hidden = True
        Appearance81.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance81.BackColor2 = System.Drawing.SystemColors.Control
        Appearance81.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance81.ForeColor = System.Drawing.SystemColors.GrayText
        Me.gridView.DisplayLayout.GroupByBox.PromptAppearance = Appearance81
        Me.gridView.DisplayLayout.MaxColScrollRegions = 1
        Me.gridView.DisplayLayout.MaxRowScrollRegions = 1
        Appearance69.BackColor = System.Drawing.SystemColors.Window
        Appearance69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridView.DisplayLayout.Override.ActiveCellAppearance = Appearance69
        Appearance70.BackColor = System.Drawing.SystemColors.Highlight
        Appearance70.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.gridView.DisplayLayout.Override.ActiveRowAppearance = Appearance70
        Me.gridView.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.gridView.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.gridView.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.gridView.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.gridView.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance71.BackColor = System.Drawing.SystemColors.Window
        Me.gridView.DisplayLayout.Override.CardAreaAppearance = Appearance71
        Appearance72.BorderColor = System.Drawing.Color.Silver
        Appearance72.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.gridView.DisplayLayout.Override.CellAppearance = Appearance72
        Me.gridView.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.gridView.DisplayLayout.Override.CellPadding = 0
        Appearance73.BackColor = System.Drawing.SystemColors.Control
        Appearance73.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance73.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance73.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance73.BorderColor = System.Drawing.SystemColors.Window
        Me.gridView.DisplayLayout.Override.GroupByRowAppearance = Appearance73
        Appearance74.TextHAlignAsString = "Left"
        Me.gridView.DisplayLayout.Override.HeaderAppearance = Appearance74
        Me.gridView.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.gridView.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance75.BackColor = System.Drawing.SystemColors.Window
        Appearance75.BorderColor = System.Drawing.Color.Silver
        Me.gridView.DisplayLayout.Override.RowAppearance = Appearance75
        Me.gridView.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.gridView.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.gridView.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.gridView.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Appearance78.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gridView.DisplayLayout.Override.TemplateAddRowAppearance = Appearance78
        Me.gridView.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.gridView.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.gridView.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.gridView.Location = New System.Drawing.Point(0, 43)
        Me.gridView.Name = "gridView"
        Me.gridView.Size = New System.Drawing.Size(1240, 305)
        Me.gridView.TabIndex = 0
        Me.gridView.Text = "UltraGrid1"
        '
        'UltraCalcManager1
        '
        Me.UltraCalcManager1.ContainingControl = Me
        '
        'bgWorkerExportBatchPDF
        '
        Me.bgWorkerExportBatchPDF.WorkerReportsProgress = True
        Me.bgWorkerExportBatchPDF.WorkerSupportsCancellation = True
        '
        'frmPileInsRecordSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1408, 602)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPileInsRecordSearch"
        Me.ShowIcon = False
        Me.Text = "Form1"
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraCalcManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
