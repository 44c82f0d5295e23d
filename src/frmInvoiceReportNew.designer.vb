Partial Class frmInvoiceReportNew
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvoiceReportNew))
        Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker
        Me.lblToDate = New System.Windows.Forms.Label
        Me.lblFromDate = New System.Windows.Forms.Label
        Me.btnSearch = New Infragistics.Win.Misc.UltraButton
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tpPipeDelivery = New System.Windows.Forms.TabPage
        Me.dgPipeDelivery = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.tpProductionPiles = New System.Windows.Forms.TabPage
        Me.dgProductionPiles = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.tpDolly = New System.Windows.Forms.TabPage
        Me.dgDolly = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.tpPreDrill = New System.Windows.Forms.TabPage
        Me.dgPreDrill = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.tpTrimming = New System.Windows.Forms.TabPage
        Me.dgTrimming = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.tpDataSheet = New System.Windows.Forms.TabPage
        Me.dgDataSheet = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.bgWorker = New System.ComponentModel.BackgroundWorker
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
        Me.tabMain.SuspendLayout()
        Me.tpPipeDelivery.SuspendLayout()
        CType(Me.dgPipeDelivery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpProductionPiles.SuspendLayout()
        CType(Me.dgProductionPiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpDolly.SuspendLayout()
        CType(Me.dgDolly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPreDrill.SuspendLayout()
        CType(Me.dgPreDrill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpTrimming.SuspendLayout()
        CType(Me.dgTrimming, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpDataSheet.SuspendLayout()
        CType(Me.dgDataSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExplorerBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        UltraExplorerBarItem1.Key = "Export Excel"
        UltraExplorerBarItem1.Text = "Export Excel"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1})
        UltraExplorerBarGroup1.ItemSettings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup1.Text = "Invoice Report"
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
        Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(64, 64)
        appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.ActiveAppearance = appearance1
        appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.Appearance = appearance2
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 0)
        Me.UltraExplorerBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(160, 598)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(946, 602)
        Me.SplitContainer1.SplitterDistance = 779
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
        Me.SplitContainer2.Panel2.Controls.Add(Me.tabMain)
        Me.SplitContainer2.Panel2.Controls.Add(Me.WebBrowser1)
        Me.SplitContainer2.Size = New System.Drawing.Size(779, 602)
        Me.SplitContainer2.SplitterDistance = 124
        Me.SplitContainer2.SplitterWidth = 6
        Me.SplitContainer2.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtpEndDate)
        Me.GroupBox1.Controls.Add(Me.dtpStartDate)
        Me.GroupBox1.Controls.Add(Me.lblToDate)
        Me.GroupBox1.Controls.Add(Me.lblFromDate)
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 14)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(745, 92)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Invoice Report"
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndDate.Location = New System.Drawing.Point(125, 51)
        Me.dtpEndDate.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(229, 20)
        Me.dtpEndDate.TabIndex = 38
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartDate.Location = New System.Drawing.Point(125, 26)
        Me.dtpStartDate.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(229, 20)
        Me.dtpStartDate.TabIndex = 37
        Me.dtpStartDate.Value = New Date(2013, 5, 1, 0, 1, 0, 0)
        '
        'lblToDate
        '
        Me.lblToDate.AutoSize = True
        Me.lblToDate.Location = New System.Drawing.Point(37, 55)
        Me.lblToDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(49, 13)
        Me.lblToDate.TabIndex = 36
        Me.lblToDate.Text = "To Date:"
        '
        'lblFromDate
        '
        Me.lblFromDate.AutoSize = True
        Me.lblFromDate.Location = New System.Drawing.Point(37, 31)
        Me.lblFromDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(59, 13)
        Me.lblFromDate.TabIndex = 35
        Me.lblFromDate.Text = "From Date:"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(368, 30)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(121, 34)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.Text = "Search"
        '
        'tabMain
        '
        Me.tabMain.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tabMain.Controls.Add(Me.tpPipeDelivery)
        Me.tabMain.Controls.Add(Me.tpProductionPiles)
        Me.tabMain.Controls.Add(Me.tpDolly)
        Me.tabMain.Controls.Add(Me.tpPreDrill)
        Me.tabMain.Controls.Add(Me.tpTrimming)
        Me.tabMain.Controls.Add(Me.tpDataSheet)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(775, 468)
        Me.tabMain.TabIndex = 1
        '
        'tpPipeDelivery
        '
        Me.tpPipeDelivery.Controls.Add(Me.dgPipeDelivery)
        Me.tpPipeDelivery.Location = New System.Drawing.Point(4, 4)
        Me.tpPipeDelivery.Name = "tpPipeDelivery"
        Me.tpPipeDelivery.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPipeDelivery.Size = New System.Drawing.Size(767, 442)
        Me.tpPipeDelivery.TabIndex = 1
        Me.tpPipeDelivery.Text = "Pipe Delivery"
        Me.tpPipeDelivery.UseVisualStyleBackColor = True
        '
        'dgPipeDelivery
        '
        appearance3.BackColor = System.Drawing.SystemColors.Window
        appearance3.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgPipeDelivery.DisplayLayout.Appearance = appearance3
        Me.dgPipeDelivery.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgPipeDelivery.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
        appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance4.BorderColor = System.Drawing.SystemColors.Window
        Me.dgPipeDelivery.DisplayLayout.GroupByBox.Appearance = appearance4
        appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgPipeDelivery.DisplayLayout.GroupByBox.BandLabelAppearance = appearance5
        Me.dgPipeDelivery.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgPipeDelivery.DisplayLayout.GroupByBox.Hidden = True
        appearance6.BackColor = System.Drawing.SystemColors.ControlLightLight
        appearance6.BackColor2 = System.Drawing.SystemColors.Control
        appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgPipeDelivery.DisplayLayout.GroupByBox.PromptAppearance = appearance6
        Me.dgPipeDelivery.DisplayLayout.MaxColScrollRegions = 1
        Me.dgPipeDelivery.DisplayLayout.MaxRowScrollRegions = 1
        appearance7.BackColor = System.Drawing.SystemColors.Window
        appearance7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPipeDelivery.DisplayLayout.Override.ActiveCellAppearance = appearance7
        appearance8.BackColor = System.Drawing.SystemColors.Highlight
        appearance8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgPipeDelivery.DisplayLayout.Override.ActiveRowAppearance = appearance8
        Me.dgPipeDelivery.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dgPipeDelivery.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgPipeDelivery.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgPipeDelivery.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgPipeDelivery.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        appearance9.BackColor = System.Drawing.SystemColors.Window
        Me.dgPipeDelivery.DisplayLayout.Override.CardAreaAppearance = appearance9
        appearance10.BorderColor = System.Drawing.Color.Silver
        appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgPipeDelivery.DisplayLayout.Override.CellAppearance = appearance10
        Me.dgPipeDelivery.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgPipeDelivery.DisplayLayout.Override.CellPadding = 0
        Me.dgPipeDelivery.DisplayLayout.Override.FixedRowSortOrder = Infragistics.Win.UltraWinGrid.FixedRowSortOrder.Sorted
        appearance11.BackColor = System.Drawing.SystemColors.Control
        appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.dgPipeDelivery.DisplayLayout.Override.GroupByRowAppearance = appearance11
        appearance12.TextHAlignAsString = "Left"
        Me.dgPipeDelivery.DisplayLayout.Override.HeaderAppearance = appearance12
        Me.dgPipeDelivery.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgPipeDelivery.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        appearance13.BackColor = System.Drawing.SystemColors.Window
        appearance13.BorderColor = System.Drawing.Color.Silver
        Me.dgPipeDelivery.DisplayLayout.Override.RowAppearance = appearance13
        Me.dgPipeDelivery.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        appearance14.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgPipeDelivery.DisplayLayout.Override.TemplateAddRowAppearance = appearance14
        Me.dgPipeDelivery.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgPipeDelivery.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgPipeDelivery.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgPipeDelivery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPipeDelivery.Location = New System.Drawing.Point(3, 3)
        Me.dgPipeDelivery.Name = "dgPipeDelivery"
        Me.dgPipeDelivery.Size = New System.Drawing.Size(761, 436)
        Me.dgPipeDelivery.TabIndex = 3
        Me.dgPipeDelivery.Text = "UltraGrid1"
        '
        'tpProductionPiles
        '
        Me.tpProductionPiles.Controls.Add(Me.dgProductionPiles)
        Me.tpProductionPiles.Location = New System.Drawing.Point(4, 4)
        Me.tpProductionPiles.Name = "tpProductionPiles"
        Me.tpProductionPiles.Size = New System.Drawing.Size(762, 438)
        Me.tpProductionPiles.TabIndex = 2
        Me.tpProductionPiles.Text = "Production Piles"
        Me.tpProductionPiles.UseVisualStyleBackColor = True
        '
        'dgProductionPiles
        '
        appearance15.BackColor = System.Drawing.SystemColors.Window
        appearance15.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgProductionPiles.DisplayLayout.Appearance = appearance15
        Me.dgProductionPiles.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgProductionPiles.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        appearance16.BackColor = System.Drawing.SystemColors.ActiveBorder
        appearance16.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance16.BorderColor = System.Drawing.SystemColors.Window
        Me.dgProductionPiles.DisplayLayout.GroupByBox.Appearance = appearance16
        appearance17.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgProductionPiles.DisplayLayout.GroupByBox.BandLabelAppearance = appearance17
        Me.dgProductionPiles.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgProductionPiles.DisplayLayout.GroupByBox.Hidden = True
        appearance18.BackColor = System.Drawing.SystemColors.ControlLightLight
        appearance18.BackColor2 = System.Drawing.SystemColors.Control
        appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance18.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgProductionPiles.DisplayLayout.GroupByBox.PromptAppearance = appearance18
        Me.dgProductionPiles.DisplayLayout.MaxColScrollRegions = 1
        Me.dgProductionPiles.DisplayLayout.MaxRowScrollRegions = 1
        appearance19.BackColor = System.Drawing.SystemColors.Window
        appearance19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgProductionPiles.DisplayLayout.Override.ActiveCellAppearance = appearance19
        appearance20.BackColor = System.Drawing.SystemColors.Highlight
        appearance20.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgProductionPiles.DisplayLayout.Override.ActiveRowAppearance = appearance20
        Me.dgProductionPiles.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dgProductionPiles.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgProductionPiles.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgProductionPiles.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgProductionPiles.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        appearance21.BackColor = System.Drawing.SystemColors.Window
        Me.dgProductionPiles.DisplayLayout.Override.CardAreaAppearance = appearance21
        appearance22.BorderColor = System.Drawing.Color.Silver
        appearance22.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgProductionPiles.DisplayLayout.Override.CellAppearance = appearance22
        Me.dgProductionPiles.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgProductionPiles.DisplayLayout.Override.CellPadding = 0
        Me.dgProductionPiles.DisplayLayout.Override.FixedRowSortOrder = Infragistics.Win.UltraWinGrid.FixedRowSortOrder.Sorted
        appearance23.BackColor = System.Drawing.SystemColors.Control
        appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance23.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance23.BorderColor = System.Drawing.SystemColors.Window
        Me.dgProductionPiles.DisplayLayout.Override.GroupByRowAppearance = appearance23
        appearance24.TextHAlignAsString = "Left"
        Me.dgProductionPiles.DisplayLayout.Override.HeaderAppearance = appearance24
        Me.dgProductionPiles.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgProductionPiles.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        appearance25.BackColor = System.Drawing.SystemColors.Window
        appearance25.BorderColor = System.Drawing.Color.Silver
        Me.dgProductionPiles.DisplayLayout.Override.RowAppearance = appearance25
        Me.dgProductionPiles.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        appearance26.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgProductionPiles.DisplayLayout.Override.TemplateAddRowAppearance = appearance26
        Me.dgProductionPiles.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgProductionPiles.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgProductionPiles.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgProductionPiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgProductionPiles.Location = New System.Drawing.Point(0, 0)
        Me.dgProductionPiles.Name = "dgProductionPiles"
        Me.dgProductionPiles.Size = New System.Drawing.Size(762, 438)
        Me.dgProductionPiles.TabIndex = 3
        Me.dgProductionPiles.Text = "UltraGrid1"
        '
        'tpDolly
        '
        Me.tpDolly.Controls.Add(Me.dgDolly)
        Me.tpDolly.Location = New System.Drawing.Point(4, 4)
        Me.tpDolly.Name = "tpDolly"
        Me.tpDolly.Size = New System.Drawing.Size(762, 438)
        Me.tpDolly.TabIndex = 3
        Me.tpDolly.Text = "Dolly"
        Me.tpDolly.UseVisualStyleBackColor = True
        '
        'dgDolly
        '
        appearance27.BackColor = System.Drawing.SystemColors.Window
        appearance27.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgDolly.DisplayLayout.Appearance = appearance27
        Me.dgDolly.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgDolly.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        appearance28.BackColor = System.Drawing.SystemColors.ActiveBorder
        appearance28.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance28.BorderColor = System.Drawing.SystemColors.Window
        Me.dgDolly.DisplayLayout.GroupByBox.Appearance = appearance28
        appearance29.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgDolly.DisplayLayout.GroupByBox.BandLabelAppearance = appearance29
        Me.dgDolly.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgDolly.DisplayLayout.GroupByBox.Hidden = True
        appearance30.BackColor = System.Drawing.SystemColors.ControlLightLight
        appearance30.BackColor2 = System.Drawing.SystemColors.Control
        appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance30.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgDolly.DisplayLayout.GroupByBox.PromptAppearance = appearance30
        Me.dgDolly.DisplayLayout.MaxColScrollRegions = 1
        Me.dgDolly.DisplayLayout.MaxRowScrollRegions = 1
        appearance31.BackColor = System.Drawing.SystemColors.Window
        appearance31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgDolly.DisplayLayout.Override.ActiveCellAppearance = appearance31
        appearance32.BackColor = System.Drawing.SystemColors.Highlight
        appearance32.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgDolly.DisplayLayout.Override.ActiveRowAppearance = appearance32
        Me.dgDolly.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dgDolly.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgDolly.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgDolly.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgDolly.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        appearance33.BackColor = System.Drawing.SystemColors.Window
        Me.dgDolly.DisplayLayout.Override.CardAreaAppearance = appearance33
        appearance34.BorderColor = System.Drawing.Color.Silver
        appearance34.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgDolly.DisplayLayout.Override.CellAppearance = appearance34
        Me.dgDolly.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgDolly.DisplayLayout.Override.CellPadding = 0
        Me.dgDolly.DisplayLayout.Override.FixedRowSortOrder = Infragistics.Win.UltraWinGrid.FixedRowSortOrder.Sorted
        appearance35.BackColor = System.Drawing.SystemColors.Control
        appearance35.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance35.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance35.BorderColor = System.Drawing.SystemColors.Window
        Me.dgDolly.DisplayLayout.Override.GroupByRowAppearance = appearance35
        appearance36.TextHAlignAsString = "Left"
        Me.dgDolly.DisplayLayout.Override.HeaderAppearance = appearance36
        Me.dgDolly.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgDolly.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        appearance37.BackColor = System.Drawing.SystemColors.Window
        appearance37.BorderColor = System.Drawing.Color.Silver
        Me.dgDolly.DisplayLayout.Override.RowAppearance = appearance37
        Me.dgDolly.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        appearance38.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgDolly.DisplayLayout.Override.TemplateAddRowAppearance = appearance38
        Me.dgDolly.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgDolly.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgDolly.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgDolly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDolly.Location = New System.Drawing.Point(0, 0)
        Me.dgDolly.Name = "dgDolly"
        Me.dgDolly.Size = New System.Drawing.Size(762, 438)
        Me.dgDolly.TabIndex = 3
        Me.dgDolly.Text = "UltraGrid1"
        '
        'tpPreDrill
        '
        Me.tpPreDrill.Controls.Add(Me.dgPreDrill)
        Me.tpPreDrill.Location = New System.Drawing.Point(4, 4)
        Me.tpPreDrill.Name = "tpPreDrill"
        Me.tpPreDrill.Size = New System.Drawing.Size(762, 438)
        Me.tpPreDrill.TabIndex = 4
        Me.tpPreDrill.Text = "Pre-Drill"
        Me.tpPreDrill.UseVisualStyleBackColor = True
        '
        'dgPreDrill
        '
        appearance39.BackColor = System.Drawing.SystemColors.Window
        appearance39.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgPreDrill.DisplayLayout.Appearance = appearance39
        Me.dgPreDrill.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgPreDrill.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        appearance40.BackColor = System.Drawing.SystemColors.ActiveBorder
        appearance40.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance40.BorderColor = System.Drawing.SystemColors.Window
        Me.dgPreDrill.DisplayLayout.GroupByBox.Appearance = appearance40
        appearance41.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgPreDrill.DisplayLayout.GroupByBox.BandLabelAppearance = appearance41
        Me.dgPreDrill.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgPreDrill.DisplayLayout.GroupByBox.Hidden = True
        appearance42.BackColor = System.Drawing.SystemColors.ControlLightLight
        appearance42.BackColor2 = System.Drawing.SystemColors.Control
        appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance42.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgPreDrill.DisplayLayout.GroupByBox.PromptAppearance = appearance42
        Me.dgPreDrill.DisplayLayout.MaxColScrollRegions = 1
        Me.dgPreDrill.DisplayLayout.MaxRowScrollRegions = 1
        appearance43.BackColor = System.Drawing.SystemColors.Window
        appearance43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPreDrill.DisplayLayout.Override.ActiveCellAppearance = appearance43
        appearance44.BackColor = System.Drawing.SystemColors.Highlight
        appearance44.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgPreDrill.DisplayLayout.Override.ActiveRowAppearance = appearance44
        Me.dgPreDrill.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dgPreDrill.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgPreDrill.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgPreDrill.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgPreDrill.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        appearance45.BackColor = System.Drawing.SystemColors.Window
        Me.dgPreDrill.DisplayLayout.Override.CardAreaAppearance = appearance45
        appearance46.BorderColor = System.Drawing.Color.Silver
        appearance46.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgPreDrill.DisplayLayout.Override.CellAppearance = appearance46
        Me.dgPreDrill.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgPreDrill.DisplayLayout.Override.CellPadding = 0
        Me.dgPreDrill.DisplayLayout.Override.FixedRowSortOrder = Infragistics.Win.UltraWinGrid.FixedRowSortOrder.Sorted
        appearance47.BackColor = System.Drawing.SystemColors.Control
        appearance47.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance47.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance47.BorderColor = System.Drawing.SystemColors.Window
        Me.dgPreDrill.DisplayLayout.Override.GroupByRowAppearance = appearance47
        appearance48.TextHAlignAsString = "Left"
        Me.dgPreDrill.DisplayLayout.Override.HeaderAppearance = appearance48
        Me.dgPreDrill.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgPreDrill.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        appearance49.BackColor = System.Drawing.SystemColors.Window
        appearance49.BorderColor = System.Drawing.Color.Silver
        Me.dgPreDrill.DisplayLayout.Override.RowAppearance = appearance49
        Me.dgPreDrill.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        appearance50.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgPreDrill.DisplayLayout.Override.TemplateAddRowAppearance = appearance50
        Me.dgPreDrill.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgPreDrill.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgPreDrill.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgPreDrill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPreDrill.Location = New System.Drawing.Point(0, 0)
        Me.dgPreDrill.Name = "dgPreDrill"
        Me.dgPreDrill.Size = New System.Drawing.Size(762, 438)
        Me.dgPreDrill.TabIndex = 3
        Me.dgPreDrill.Text = "UltraGrid1"
        '
        'tpTrimming
        '
        Me.tpTrimming.Controls.Add(Me.dgTrimming)
        Me.tpTrimming.Location = New System.Drawing.Point(4, 4)
        Me.tpTrimming.Name = "tpTrimming"
        Me.tpTrimming.Size = New System.Drawing.Size(762, 438)
        Me.tpTrimming.TabIndex = 5
        Me.tpTrimming.Text = "Trimming"
        Me.tpTrimming.UseVisualStyleBackColor = True
        '
        'dgTrimming
        '
        appearance51.BackColor = System.Drawing.SystemColors.Window
        appearance51.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgTrimming.DisplayLayout.Appearance = appearance51
        Me.dgTrimming.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgTrimming.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        appearance52.BackColor = System.Drawing.SystemColors.ActiveBorder
        appearance52.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance52.BorderColor = System.Drawing.SystemColors.Window
        Me.dgTrimming.DisplayLayout.GroupByBox.Appearance = appearance52
        appearance53.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgTrimming.DisplayLayout.GroupByBox.BandLabelAppearance = appearance53
        Me.dgTrimming.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgTrimming.DisplayLayout.GroupByBox.Hidden = True
        appearance54.BackColor = System.Drawing.SystemColors.ControlLightLight
        appearance54.BackColor2 = System.Drawing.SystemColors.Control
        appearance54.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance54.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgTrimming.DisplayLayout.GroupByBox.PromptAppearance = appearance54
        Me.dgTrimming.DisplayLayout.MaxColScrollRegions = 1
        Me.dgTrimming.DisplayLayout.MaxRowScrollRegions = 1
        appearance55.BackColor = System.Drawing.SystemColors.Window
        appearance55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTrimming.DisplayLayout.Override.ActiveCellAppearance = appearance55
        appearance56.BackColor = System.Drawing.SystemColors.Highlight
        appearance56.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgTrimming.DisplayLayout.Override.ActiveRowAppearance = appearance56
        Me.dgTrimming.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dgTrimming.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgTrimming.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgTrimming.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgTrimming.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        appearance57.BackColor = System.Drawing.SystemColors.Window
        Me.dgTrimming.DisplayLayout.Override.CardAreaAppearance = appearance57
        appearance58.BorderColor = System.Drawing.Color.Silver
        appearance58.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgTrimming.DisplayLayout.Override.CellAppearance = appearance58
        Me.dgTrimming.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgTrimming.DisplayLayout.Override.CellPadding = 0
        Me.dgTrimming.DisplayLayout.Override.FixedRowSortOrder = Infragistics.Win.UltraWinGrid.FixedRowSortOrder.Sorted
        appearance59.BackColor = System.Drawing.SystemColors.Control
        appearance59.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance59.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        appearance59.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance59.BorderColor = System.Drawing.SystemColors.Window
        Me.dgTrimming.DisplayLayout.Override.GroupByRowAppearance = appearance59
        appearance60.TextHAlignAsString = "Left"
        Me.dgTrimming.DisplayLayout.Override.HeaderAppearance = appearance60
        Me.dgTrimming.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgTrimming.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        appearance61.BackColor = System.Drawing.SystemColors.Window
        appearance61.BorderColor = System.Drawing.Color.Silver
        Me.dgTrimming.DisplayLayout.Override.RowAppearance = appearance61
        Me.dgTrimming.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        appearance62.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgTrimming.DisplayLayout.Override.TemplateAddRowAppearance = appearance62
        Me.dgTrimming.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgTrimming.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgTrimming.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgTrimming.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTrimming.Location = New System.Drawing.Point(0, 0)
        Me.dgTrimming.Name = "dgTrimming"
        Me.dgTrimming.Size = New System.Drawing.Size(762, 438)
        Me.dgTrimming.TabIndex = 3
        Me.dgTrimming.Text = "UltraGrid1"
        '
        'tpDataSheet
        '
        Me.tpDataSheet.Controls.Add(Me.dgDataSheet)
        Me.tpDataSheet.Location = New System.Drawing.Point(4, 4)
        Me.tpDataSheet.Name = "tpDataSheet"
        Me.tpDataSheet.Size = New System.Drawing.Size(762, 438)
        Me.tpDataSheet.TabIndex = 6
        Me.tpDataSheet.Text = "Data Sheet"
        Me.tpDataSheet.UseVisualStyleBackColor = True
        '
        'dgDataSheet
        '
        appearance63.BackColor = System.Drawing.SystemColors.Window
        appearance63.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgDataSheet.DisplayLayout.Appearance = appearance63
        Me.dgDataSheet.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgDataSheet.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        appearance64.BackColor = System.Drawing.SystemColors.ActiveBorder
        appearance64.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance64.BorderColor = System.Drawing.SystemColors.Window
        Me.dgDataSheet.DisplayLayout.GroupByBox.Appearance = appearance64
        appearance65.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgDataSheet.DisplayLayout.GroupByBox.BandLabelAppearance = appearance65
        Me.dgDataSheet.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgDataSheet.DisplayLayout.GroupByBox.Hidden = True
        appearance66.BackColor = System.Drawing.SystemColors.ControlLightLight
        appearance66.BackColor2 = System.Drawing.SystemColors.Control
        appearance66.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance66.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgDataSheet.DisplayLayout.GroupByBox.PromptAppearance = appearance66
        Me.dgDataSheet.DisplayLayout.MaxColScrollRegions = 1
        Me.dgDataSheet.DisplayLayout.MaxRowScrollRegions = 1
        appearance67.BackColor = System.Drawing.SystemColors.Window
        appearance67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgDataSheet.DisplayLayout.Override.ActiveCellAppearance = appearance67
        appearance68.BackColor = System.Drawing.SystemColors.Highlight
        appearance68.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgDataSheet.DisplayLayout.Override.ActiveRowAppearance = appearance68
        Me.dgDataSheet.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dgDataSheet.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgDataSheet.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgDataSheet.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgDataSheet.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        appearance69.BackColor = System.Drawing.SystemColors.Window
        Me.dgDataSheet.DisplayLayout.Override.CardAreaAppearance = appearance69
        appearance70.BorderColor = System.Drawing.Color.Silver
        appearance70.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgDataSheet.DisplayLayout.Override.CellAppearance = appearance70
        Me.dgDataSheet.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgDataSheet.DisplayLayout.Override.CellPadding = 0
        Me.dgDataSheet.DisplayLayout.Override.FixedRowSortOrder = Infragistics.Win.UltraWinGrid.FixedRowSortOrder.Sorted
        appearance71.BackColor = System.Drawing.SystemColors.Control
        appearance71.BackColor2 = System.Drawing.SystemColors.ControlDark
        appearance71.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        appearance71.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        appearance71.BorderColor = System.Drawing.SystemColors.Window
        Me.dgDataSheet.DisplayLayout.Override.GroupByRowAppearance = appearance71
        appearance72.TextHAlignAsString = "Left"
        Me.dgDataSheet.DisplayLayout.Override.HeaderAppearance = appearance72
        Me.dgDataSheet.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgDataSheet.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        appearance73.BackColor = System.Drawing.SystemColors.Window
        appearance73.BorderColor = System.Drawing.Color.Silver
        Me.dgDataSheet.DisplayLayout.Override.RowAppearance = appearance73
        Me.dgDataSheet.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        appearance74.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgDataSheet.DisplayLayout.Override.TemplateAddRowAppearance = appearance74
        Me.dgDataSheet.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgDataSheet.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgDataSheet.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgDataSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDataSheet.Location = New System.Drawing.Point(0, 0)
        Me.dgDataSheet.Name = "dgDataSheet"
        Me.dgDataSheet.Size = New System.Drawing.Size(762, 438)
        Me.dgDataSheet.TabIndex = 3
        Me.dgDataSheet.Text = "UltraGrid1"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(775, 468)
        Me.WebBrowser1.TabIndex = 0
        '
        'bgWorker
        '
        Me.bgWorker.WorkerReportsProgress = True
        Me.bgWorker.WorkerSupportsCancellation = True
        '
        'frmInvoiceReportNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(946, 602)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInvoiceReportNew"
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
        Me.tabMain.ResumeLayout(False)
        Me.tpPipeDelivery.ResumeLayout(False)
        CType(Me.dgPipeDelivery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpProductionPiles.ResumeLayout(False)
        CType(Me.dgProductionPiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpDolly.ResumeLayout(False)
        CType(Me.dgDolly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPreDrill.ResumeLayout(False)
        CType(Me.dgPreDrill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpTrimming.ResumeLayout(False)
        CType(Me.dgTrimming, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpDataSheet.ResumeLayout(False)
        CType(Me.dgDataSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
