<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletWelding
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
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabletWelding))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtWeldVerticalityV = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtWeldVerticalityH = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkWeldVerticalityVNo = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkWeldVerticalityHNo = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkWeldVerticalityVYes = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkWeldVerticalityHYes = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtOther = New System.Windows.Forms.TextBox
        Me.chkCleanWBrush = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkCleanUseGrinder = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkOther = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkSandblast = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkPreheat = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboWeldBatchNo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboWelderName = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtWeldBatchOther = New System.Windows.Forms.TextBox
        Me.txtWelderNameOther = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkRaining = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkWet = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkCold = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkOvercast = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkSunny = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.chkVerticalitySquare = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtPileLength = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPileDiameter = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSpliceSegLength = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPileNo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboWeldProcedure = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.chkWeldVerticalityVNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWeldVerticalityHNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWeldVerticalityVYes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWeldVerticalityHYes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.chkCleanWBrush, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCleanUseGrinder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOther, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSandblast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPreheat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cboWeldBatchNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboWelderName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.chkRaining, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOvercast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSunny, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.chkVerticalitySquare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboWeldProcedure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraExplorerBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraExplorerBarItem1.Key = "Inspection"
        UltraExplorerBarItem1.Text = "Do Inspection"
        UltraExplorerBarItem2.Key = "Save & Close"
        UltraExplorerBarItem2.Text = "Save & Close"
        UltraExplorerBarItem3.Key = "Close"
        UltraExplorerBarItem3.Text = "Close"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem2, UltraExplorerBarItem3})
        UltraExplorerBarGroup1.ItemSettings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup1.Text = ""
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
        Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(100, 100)
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.ActiveAppearance = Appearance1
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.Appearance = Appearance2
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 98)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(187, 481)
        Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.UltraExplorerBar1.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblUserName)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1108, 581)
        Me.SplitContainer1.SplitterDistance = 915
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtWeldVerticalityV)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.txtWeldVerticalityH)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.chkWeldVerticalityVNo)
        Me.GroupBox5.Controls.Add(Me.chkWeldVerticalityHNo)
        Me.GroupBox5.Controls.Add(Me.chkWeldVerticalityVYes)
        Me.GroupBox5.Controls.Add(Me.chkWeldVerticalityHYes)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 460)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(879, 110)
        Me.GroupBox5.TabIndex = 19
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Verticality Measurement"
        '
        'txtWeldVerticalityV
        '
        Me.txtWeldVerticalityV.Location = New System.Drawing.Point(85, 67)
        Me.txtWeldVerticalityV.Name = "txtWeldVerticalityV"
        Me.txtWeldVerticalityV.Size = New System.Drawing.Size(133, 26)
        Me.txtWeldVerticalityV.TabIndex = 62
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(24, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 20)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "V:"
        '
        'txtWeldVerticalityH
        '
        Me.txtWeldVerticalityH.Location = New System.Drawing.Point(85, 25)
        Me.txtWeldVerticalityH.Name = "txtWeldVerticalityH"
        Me.txtWeldVerticalityH.Size = New System.Drawing.Size(133, 26)
        Me.txtWeldVerticalityH.TabIndex = 62
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(224, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 20)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "(mm)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(406, 73)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(131, 20)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Within Tolerance:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(406, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(131, 20)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Within Tolerance:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(224, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 20)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "(mm)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(24, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 20)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "H:"
        '
        'chkWeldVerticalityVNo
        '
        Me.chkWeldVerticalityVNo.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkWeldVerticalityVNo.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkWeldVerticalityVNo.Location = New System.Drawing.Point(696, 58)
        Me.chkWeldVerticalityVNo.Name = "chkWeldVerticalityVNo"
        Me.chkWeldVerticalityVNo.Size = New System.Drawing.Size(88, 45)
        Me.chkWeldVerticalityVNo.TabIndex = 40
        Me.chkWeldVerticalityVNo.Text = "No"
        '
        'chkWeldVerticalityHNo
        '
        Me.chkWeldVerticalityHNo.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkWeldVerticalityHNo.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkWeldVerticalityHNo.Location = New System.Drawing.Point(696, 15)
        Me.chkWeldVerticalityHNo.Name = "chkWeldVerticalityHNo"
        Me.chkWeldVerticalityHNo.Size = New System.Drawing.Size(88, 45)
        Me.chkWeldVerticalityHNo.TabIndex = 40
        Me.chkWeldVerticalityHNo.Text = "No"
        '
        'chkWeldVerticalityVYes
        '
        Me.chkWeldVerticalityVYes.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkWeldVerticalityVYes.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkWeldVerticalityVYes.Location = New System.Drawing.Point(577, 58)
        Me.chkWeldVerticalityVYes.Name = "chkWeldVerticalityVYes"
        Me.chkWeldVerticalityVYes.Size = New System.Drawing.Size(88, 45)
        Me.chkWeldVerticalityVYes.TabIndex = 40
        Me.chkWeldVerticalityVYes.Text = "Yes"
        '
        'chkWeldVerticalityHYes
        '
        Me.chkWeldVerticalityHYes.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkWeldVerticalityHYes.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkWeldVerticalityHYes.Location = New System.Drawing.Point(577, 15)
        Me.chkWeldVerticalityHYes.Name = "chkWeldVerticalityHYes"
        Me.chkWeldVerticalityHYes.Size = New System.Drawing.Size(88, 45)
        Me.chkWeldVerticalityHYes.TabIndex = 40
        Me.chkWeldVerticalityHYes.Text = "Yes"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtOther)
        Me.GroupBox4.Controls.Add(Me.chkCleanWBrush)
        Me.GroupBox4.Controls.Add(Me.chkCleanUseGrinder)
        Me.GroupBox4.Controls.Add(Me.chkOther)
        Me.GroupBox4.Controls.Add(Me.chkSandblast)
        Me.GroupBox4.Controls.Add(Me.chkPreheat)
        Me.GroupBox4.Location = New System.Drawing.Point(343, 191)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(547, 160)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Pile Surface Preparation"
        '
        'txtOther
        '
        Me.txtOther.Location = New System.Drawing.Point(245, 119)
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(282, 26)
        Me.txtOther.TabIndex = 62
        Me.txtOther.Visible = False
        '
        'chkCleanWBrush
        '
        Me.chkCleanWBrush.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkCleanWBrush.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkCleanWBrush.Location = New System.Drawing.Point(15, 19)
        Me.chkCleanWBrush.Name = "chkCleanWBrush"
        Me.chkCleanWBrush.Size = New System.Drawing.Size(224, 47)
        Me.chkCleanWBrush.TabIndex = 55
        Me.chkCleanWBrush.Text = "Clean with wire brush"
        '
        'chkCleanUseGrinder
        '
        Me.chkCleanUseGrinder.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkCleanUseGrinder.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkCleanUseGrinder.Location = New System.Drawing.Point(245, 19)
        Me.chkCleanUseGrinder.Name = "chkCleanUseGrinder"
        Me.chkCleanUseGrinder.Size = New System.Drawing.Size(261, 47)
        Me.chkCleanUseGrinder.TabIndex = 56
        Me.chkCleanUseGrinder.Text = "Clean using grinder"
        '
        'chkOther
        '
        Me.chkOther.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkOther.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkOther.Location = New System.Drawing.Point(245, 64)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(110, 47)
        Me.chkOther.TabIndex = 61
        Me.chkOther.Text = "Other"
        '
        'chkSandblast
        '
        Me.chkSandblast.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkSandblast.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkSandblast.Location = New System.Drawing.Point(15, 64)
        Me.chkSandblast.Name = "chkSandblast"
        Me.chkSandblast.Size = New System.Drawing.Size(190, 47)
        Me.chkSandblast.TabIndex = 57
        Me.chkSandblast.Text = "Sandblast"
        '
        'chkPreheat
        '
        Me.chkPreheat.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkPreheat.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkPreheat.Location = New System.Drawing.Point(15, 109)
        Me.chkPreheat.Name = "chkPreheat"
        Me.chkPreheat.Size = New System.Drawing.Size(224, 47)
        Me.chkPreheat.TabIndex = 58
        Me.chkPreheat.Text = "Preheat steel as WPS"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboWeldProcedure)
        Me.GroupBox2.Controls.Add(Me.cboWeldBatchNo)
        Me.GroupBox2.Controls.Add(Me.cboWelderName)
        Me.GroupBox2.Controls.Add(Me.txtWeldBatchOther)
        Me.GroupBox2.Controls.Add(Me.txtWelderNameOther)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(10, 357)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(880, 95)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Weld Detail"
        '
        'cboWeldBatchNo
        '
        Me.cboWeldBatchNo.DropDownListWidth = 400
        Me.cboWeldBatchNo.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Appearance3.FontData.SizeInPoints = 30.0!
        Me.cboWeldBatchNo.ItemAppearance = Appearance3
        Me.cboWeldBatchNo.Location = New System.Drawing.Point(245, 57)
        Me.cboWeldBatchNo.Name = "cboWeldBatchNo"
        Me.cboWeldBatchNo.Size = New System.Drawing.Size(148, 28)
        Me.cboWeldBatchNo.TabIndex = 69
        '
        'cboWelderName
        '
        Me.cboWelderName.DropDownListWidth = 400
        Me.cboWelderName.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Appearance4.FontData.SizeInPoints = 30.0!
        Me.cboWelderName.ItemAppearance = Appearance4
        ValueListItem1.DataValue = "Test Gear No1"
        ValueListItem1.DisplayText = "Test Gear No1"
        ValueListItem2.DataValue = "Test Gear No2"
        ValueListItem2.DisplayText = "Test Gear No2"
        Me.cboWelderName.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.cboWelderName.Location = New System.Drawing.Point(245, 23)
        Me.cboWelderName.Name = "cboWelderName"
        Me.cboWelderName.Size = New System.Drawing.Size(303, 28)
        Me.cboWelderName.TabIndex = 68
        '
        'txtWeldBatchOther
        '
        Me.txtWeldBatchOther.Location = New System.Drawing.Point(399, 58)
        Me.txtWeldBatchOther.Name = "txtWeldBatchOther"
        Me.txtWeldBatchOther.Size = New System.Drawing.Size(149, 26)
        Me.txtWeldBatchOther.TabIndex = 62
        Me.txtWeldBatchOther.Visible = False
        '
        'txtWelderNameOther
        '
        Me.txtWelderNameOther.Location = New System.Drawing.Point(577, 25)
        Me.txtWelderNameOther.Name = "txtWelderNameOther"
        Me.txtWelderNameOther.Size = New System.Drawing.Size(282, 26)
        Me.txtWelderNameOther.TabIndex = 62
        Me.txtWelderNameOther.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(25, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(212, 20)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Weld Consumable Batch No:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(25, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(109, 20)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Welder Name:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkRaining)
        Me.GroupBox1.Controls.Add(Me.chkWet)
        Me.GroupBox1.Controls.Add(Me.chkCold)
        Me.GroupBox1.Controls.Add(Me.chkOvercast)
        Me.GroupBox1.Controls.Add(Me.chkSunny)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 190)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 161)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Site Weather Condition"
        '
        'chkRaining
        '
        Me.chkRaining.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkRaining.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkRaining.Location = New System.Drawing.Point(29, 110)
        Me.chkRaining.Name = "chkRaining"
        Me.chkRaining.Size = New System.Drawing.Size(110, 47)
        Me.chkRaining.TabIndex = 44
        Me.chkRaining.Text = "Raining"
        '
        'chkWet
        '
        Me.chkWet.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkWet.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkWet.Location = New System.Drawing.Point(162, 65)
        Me.chkWet.Name = "chkWet"
        Me.chkWet.Size = New System.Drawing.Size(110, 47)
        Me.chkWet.TabIndex = 43
        Me.chkWet.Text = "Wet"
        '
        'chkCold
        '
        Me.chkCold.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkCold.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkCold.Location = New System.Drawing.Point(29, 65)
        Me.chkCold.Name = "chkCold"
        Me.chkCold.Size = New System.Drawing.Size(110, 47)
        Me.chkCold.TabIndex = 42
        Me.chkCold.Text = "Cold"
        '
        'chkOvercast
        '
        Me.chkOvercast.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkOvercast.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkOvercast.Location = New System.Drawing.Point(162, 20)
        Me.chkOvercast.Name = "chkOvercast"
        Me.chkOvercast.Size = New System.Drawing.Size(137, 47)
        Me.chkOvercast.TabIndex = 41
        Me.chkOvercast.Text = "Overcast"
        '
        'chkSunny
        '
        Me.chkSunny.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkSunny.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkSunny.Location = New System.Drawing.Point(29, 20)
        Me.chkSunny.Name = "chkSunny"
        Me.chkSunny.Size = New System.Drawing.Size(98, 47)
        Me.chkSunny.TabIndex = 40
        Me.chkSunny.Text = "Sunny"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.chkVerticalitySquare)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtPileLength)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtPileDiameter)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtSpliceSegLength)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtPileNo)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.dtpDate)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(10, 41)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(880, 143)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pile Detail"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(814, 63)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 20)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "(m)"
        '
        'chkVerticalitySquare
        '
        Me.chkVerticalitySquare.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVerticalitySquare.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkVerticalitySquare.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkVerticalitySquare.Location = New System.Drawing.Point(443, 91)
        Me.chkVerticalitySquare.Name = "chkVerticalitySquare"
        Me.chkVerticalitySquare.Size = New System.Drawing.Size(365, 43)
        Me.chkVerticalitySquare.TabIndex = 55
        Me.chkVerticalitySquare.Text = "Verticality of Pile to Splice is Square?"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(329, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 20)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "(m)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(329, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 20)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "(mm)"
        '
        'txtPileLength
        '
        Me.txtPileLength.Enabled = False
        Me.txtPileLength.Location = New System.Drawing.Point(162, 92)
        Me.txtPileLength.Name = "txtPileLength"
        Me.txtPileLength.Size = New System.Drawing.Size(161, 26)
        Me.txtPileLength.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(25, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 20)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Pile Length:"
        '
        'txtPileDiameter
        '
        Me.txtPileDiameter.Enabled = False
        Me.txtPileDiameter.Location = New System.Drawing.Point(162, 60)
        Me.txtPileDiameter.Name = "txtPileDiameter"
        Me.txtPileDiameter.Size = New System.Drawing.Size(161, 26)
        Me.txtPileDiameter.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(25, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 20)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Pile Diameter:"
        '
        'txtSpliceSegLength
        '
        Me.txtSpliceSegLength.Enabled = False
        Me.txtSpliceSegLength.Location = New System.Drawing.Point(645, 60)
        Me.txtSpliceSegLength.Name = "txtSpliceSegLength"
        Me.txtSpliceSegLength.Size = New System.Drawing.Size(163, 26)
        Me.txtSpliceSegLength.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(442, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(197, 20)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Length of Splice Segment:"
        '
        'txtPileNo
        '
        Me.txtPileNo.Enabled = False
        Me.txtPileNo.Location = New System.Drawing.Point(162, 28)
        Me.txtPileNo.Name = "txtPileNo"
        Me.txtPileNo.Size = New System.Drawing.Size(161, 26)
        Me.txtPileNo.TabIndex = 30
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(25, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 20)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Pile #:"
        '
        'dtpDate
        '
        Me.dtpDate.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(645, 25)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(163, 26)
        Me.dtpDate.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(442, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 20)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Date:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(285, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(355, 31)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Welding - Pile Splice Record"
        '
        'lblUserName
        '
        Me.lblUserName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Blue
        Me.lblUserName.Location = New System.Drawing.Point(4, 64)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUserName.Size = New System.Drawing.Size(173, 28)
        Me.lblUserName.TabIndex = 68
        Me.lblUserName.Text = "Jane Smith"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox1.Image = My.Resources.Resources.garviza_logo
        Me.PictureBox1.Location = New System.Drawing.Point(43, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(106, 54)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 67
        Me.PictureBox1.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(574, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(126, 20)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Weld Procedure:"
        '
        'cboWeldProcedure
        '
        Me.cboWeldProcedure.DropDownListWidth = 400
        Me.cboWeldProcedure.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Appearance5.FontData.SizeInPoints = 30.0!
        Me.cboWeldProcedure.ItemAppearance = Appearance5
        Me.cboWeldProcedure.Location = New System.Drawing.Point(727, 57)
        Me.cboWeldProcedure.Name = "cboWeldProcedure"
        Me.cboWeldProcedure.Size = New System.Drawing.Size(133, 28)
        Me.cboWeldProcedure.TabIndex = 69
        '
        'frmTabletWelding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1108, 581)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabletWelding"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Welding - Pile Splice Record"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.chkWeldVerticalityVNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeldVerticalityHNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeldVerticalityVYes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeldVerticalityHYes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.chkCleanWBrush, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCleanUseGrinder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOther, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSandblast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPreheat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.cboWeldBatchNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboWelderName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.chkRaining, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOvercast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSunny, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.chkVerticalitySquare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboWeldProcedure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPileNo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPileLength As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPileDiameter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSpliceSegLength As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkRaining As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkWet As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkCold As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkOvercast As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkSunny As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents chkCleanWBrush As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkCleanUseGrinder As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkOther As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkSandblast As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkPreheat As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents chkVerticalitySquare As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtWeldVerticalityV As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtWeldVerticalityH As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkWeldVerticalityVNo As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkWeldVerticalityHNo As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkWeldVerticalityVYes As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkWeldVerticalityHYes As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents txtWelderNameOther As System.Windows.Forms.TextBox
    Friend WithEvents cboWelderName As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboWeldBatchNo As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents txtWeldBatchOther As System.Windows.Forms.TextBox
    Friend WithEvents cboWeldProcedure As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
