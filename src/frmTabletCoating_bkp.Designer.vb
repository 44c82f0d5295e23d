<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletCoating_bkp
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
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabletCoating_bkp))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.cboStartMin = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboStartHour = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.cboHammerDrop = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.UltraCheckEditor3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.UltraCheckEditor2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.UltraCheckEditor1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkSunny = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPileNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gbSelectPile = New System.Windows.Forms.GroupBox()
        Me.btnPileNo5 = New System.Windows.Forms.Button()
        Me.btnPileNo4 = New System.Windows.Forms.Button()
        Me.btnPileNo3 = New System.Windows.Forms.Button()
        Me.btnPileNo2 = New System.Windows.Forms.Button()
        Me.btnPileNo1 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.UltraCheckEditor3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraCheckEditor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraCheckEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSunny, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelectPile.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.ActiveAppearance = Appearance1
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.Appearance = Appearance2
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 98)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(187, 482)
        Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbSelectPile)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1108, 581)
        Me.SplitContainer1.SplitterDistance = 915
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.btnStart)
        Me.GroupBox2.Controls.Add(Me.ComboBox3)
        Me.GroupBox2.Controls.Add(Me.cboStartMin)
        Me.GroupBox2.Controls.Add(Me.ComboBox2)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.cboStartHour)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.cboHammerDrop)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(17, 348)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(879, 219)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pre-Surface Preparation By Solvent Cleaning"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(654, 110)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 89)
        Me.Button1.TabIndex = 61
        Me.Button1.Text = "Select"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnStart.ForeColor = System.Drawing.Color.Black
        Me.btnStart.Location = New System.Drawing.Point(206, 110)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(144, 89)
        Me.btnStart.TabIndex = 61
        Me.btnStart.Text = "Select"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.ComboBox3.Location = New System.Drawing.Point(770, 66)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(89, 32)
        Me.ComboBox3.TabIndex = 60
        '
        'cboStartMin
        '
        Me.cboStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboStartMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboStartMin.FormattingEnabled = True
        Me.cboStartMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cboStartMin.Location = New System.Drawing.Point(322, 72)
        Me.cboStartMin.Name = "cboStartMin"
        Me.cboStartMin.Size = New System.Drawing.Size(89, 32)
        Me.cboStartMin.TabIndex = 60
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.ComboBox2.Location = New System.Drawing.Point(654, 72)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(89, 32)
        Me.ComboBox2.TabIndex = 59
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(749, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 24)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = ":"
        '
        'cboStartHour
        '
        Me.cboStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartHour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboStartHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboStartHour.FormattingEnabled = True
        Me.cboStartHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cboStartHour.Location = New System.Drawing.Point(206, 72)
        Me.cboStartHour.Name = "cboStartHour"
        Me.cboStartHour.Size = New System.Drawing.Size(89, 32)
        Me.cboStartHour.TabIndex = 59
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(301, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 24)
        Me.Label15.TabIndex = 58
        Me.Label15.Text = ":"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Select...", "None", "Dents", "Minor Pitting", "Deep Pitting", "Cutting Damage"})
        Me.ComboBox1.Location = New System.Drawing.Point(654, 34)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(205, 32)
        Me.ComboBox1.TabIndex = 56
        '
        'cboHammerDrop
        '
        Me.cboHammerDrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHammerDrop.FormattingEnabled = True
        Me.cboHammerDrop.Items.AddRange(New Object() {"Select...", "Yes", "No"})
        Me.cboHammerDrop.Location = New System.Drawing.Point(206, 34)
        Me.cboHammerDrop.Name = "cboHammerDrop"
        Me.cboHammerDrop.Size = New System.Drawing.Size(205, 32)
        Me.cboHammerDrop.TabIndex = 56
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(481, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 24)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Finish Time:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(481, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 24)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Surface Defects:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(19, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 24)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Start Time:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(19, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 24)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Solvent Cleaning:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.UltraCheckEditor3)
        Me.GroupBox3.Controls.Add(Me.UltraCheckEditor2)
        Me.GroupBox3.Controls.Add(Me.UltraCheckEditor1)
        Me.GroupBox3.Controls.Add(Me.chkSunny)
        Me.GroupBox3.Controls.Add(Me.lblLocation)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtPileNo)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.dtpDate)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(17, 147)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(879, 195)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        '
        'UltraCheckEditor3
        '
        Me.UltraCheckEditor3.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("UltraCheckEditor3.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.UltraCheckEditor3.Location = New System.Drawing.Point(710, 138)
        Me.UltraCheckEditor3.Name = "UltraCheckEditor3"
        Me.UltraCheckEditor3.Size = New System.Drawing.Size(133, 47)
        Me.UltraCheckEditor3.TabIndex = 64
        Me.UltraCheckEditor3.Text = "Paint Sprayer"
        '
        'UltraCheckEditor2
        '
        Me.UltraCheckEditor2.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("UltraCheckEditor2.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.UltraCheckEditor2.Location = New System.Drawing.Point(534, 138)
        Me.UltraCheckEditor2.Name = "UltraCheckEditor2"
        Me.UltraCheckEditor2.Size = New System.Drawing.Size(133, 47)
        Me.UltraCheckEditor2.TabIndex = 63
        Me.UltraCheckEditor2.Text = "Paint Roller"
        '
        'UltraCheckEditor1
        '
        Me.UltraCheckEditor1.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("UltraCheckEditor1.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.UltraCheckEditor1.Location = New System.Drawing.Point(358, 138)
        Me.UltraCheckEditor1.Name = "UltraCheckEditor1"
        Me.UltraCheckEditor1.Size = New System.Drawing.Size(133, 47)
        Me.UltraCheckEditor1.TabIndex = 62
        Me.UltraCheckEditor1.Text = "Paint Brush"
        '
        'chkSunny
        '
        Me.chkSunny.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkSunny.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkSunny.Location = New System.Drawing.Point(206, 138)
        Me.chkSunny.Name = "chkSunny"
        Me.chkSunny.Size = New System.Drawing.Size(133, 47)
        Me.chkSunny.TabIndex = 61
        Me.chkSunny.Text = "Bristle Blaster"
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.ForeColor = System.Drawing.Color.Black
        Me.lblLocation.Location = New System.Drawing.Point(202, 31)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(86, 24)
        Me.lblLocation.TabIndex = 60
        Me.lblLocation.Text = "Location:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(19, 29)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(86, 24)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "Location:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(19, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 24)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Equipment:"
        '
        'txtPileNo
        '
        Me.txtPileNo.Enabled = False
        Me.txtPileNo.Location = New System.Drawing.Point(206, 63)
        Me.txtPileNo.Name = "txtPileNo"
        Me.txtPileNo.Size = New System.Drawing.Size(211, 29)
        Me.txtPileNo.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(19, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 24)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Pile #:"
        '
        'dtpDate
        '
        Me.dtpDate.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(206, 98)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(211, 29)
        Me.dtpDate.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(19, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 24)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Date:"
        '
        'gbSelectPile
        '
        Me.gbSelectPile.Controls.Add(Me.btnPileNo5)
        Me.gbSelectPile.Controls.Add(Me.btnPileNo4)
        Me.gbSelectPile.Controls.Add(Me.btnPileNo3)
        Me.gbSelectPile.Controls.Add(Me.btnPileNo2)
        Me.gbSelectPile.Controls.Add(Me.btnPileNo1)
        Me.gbSelectPile.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSelectPile.Location = New System.Drawing.Point(17, 41)
        Me.gbSelectPile.Name = "gbSelectPile"
        Me.gbSelectPile.Size = New System.Drawing.Size(879, 100)
        Me.gbSelectPile.TabIndex = 16
        Me.gbSelectPile.TabStop = False
        Me.gbSelectPile.Text = "Pile #"
        '
        'btnPileNo5
        '
        Me.btnPileNo5.BackColor = System.Drawing.SystemColors.Control
        Me.btnPileNo5.ForeColor = System.Drawing.Color.Black
        Me.btnPileNo5.Location = New System.Drawing.Point(710, 28)
        Me.btnPileNo5.Name = "btnPileNo5"
        Me.btnPileNo5.Size = New System.Drawing.Size(149, 52)
        Me.btnPileNo5.TabIndex = 30
        Me.btnPileNo5.Text = "Select Pile..."
        Me.btnPileNo5.UseVisualStyleBackColor = False
        '
        'btnPileNo4
        '
        Me.btnPileNo4.BackColor = System.Drawing.SystemColors.Control
        Me.btnPileNo4.ForeColor = System.Drawing.Color.Black
        Me.btnPileNo4.Location = New System.Drawing.Point(534, 28)
        Me.btnPileNo4.Name = "btnPileNo4"
        Me.btnPileNo4.Size = New System.Drawing.Size(149, 52)
        Me.btnPileNo4.TabIndex = 30
        Me.btnPileNo4.Text = "Select Pile..."
        Me.btnPileNo4.UseVisualStyleBackColor = False
        '
        'btnPileNo3
        '
        Me.btnPileNo3.BackColor = System.Drawing.SystemColors.Control
        Me.btnPileNo3.ForeColor = System.Drawing.Color.Black
        Me.btnPileNo3.Location = New System.Drawing.Point(358, 28)
        Me.btnPileNo3.Name = "btnPileNo3"
        Me.btnPileNo3.Size = New System.Drawing.Size(149, 52)
        Me.btnPileNo3.TabIndex = 30
        Me.btnPileNo3.Text = "Select Pile..."
        Me.btnPileNo3.UseVisualStyleBackColor = False
        '
        'btnPileNo2
        '
        Me.btnPileNo2.BackColor = System.Drawing.SystemColors.Control
        Me.btnPileNo2.ForeColor = System.Drawing.Color.Black
        Me.btnPileNo2.Location = New System.Drawing.Point(182, 28)
        Me.btnPileNo2.Name = "btnPileNo2"
        Me.btnPileNo2.Size = New System.Drawing.Size(149, 52)
        Me.btnPileNo2.TabIndex = 30
        Me.btnPileNo2.Text = "Select Pile..."
        Me.btnPileNo2.UseVisualStyleBackColor = False
        '
        'btnPileNo1
        '
        Me.btnPileNo1.BackColor = System.Drawing.Color.Green
        Me.btnPileNo1.ForeColor = System.Drawing.Color.Black
        Me.btnPileNo1.Location = New System.Drawing.Point(6, 28)
        Me.btnPileNo1.Name = "btnPileNo1"
        Me.btnPileNo1.Size = New System.Drawing.Size(149, 52)
        Me.btnPileNo1.TabIndex = 30
        Me.btnPileNo1.Text = "101D-3T-001"
        Me.btnPileNo1.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(277, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(343, 31)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Coating Touch Up (Page 1)"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox1.Image = My.Resources.Resources.garviza_logo
        Me.PictureBox1.Location = New System.Drawing.Point(43, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(106, 54)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 69
        Me.PictureBox1.TabStop = False
        '
        'frmTabletCoating_bkp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1108, 581)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabletCoating"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Coating Inspection"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.UltraCheckEditor3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraCheckEditor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraCheckEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSunny, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelectPile.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents gbSelectPile As System.Windows.Forms.GroupBox
    Friend WithEvents btnPileNo5 As System.Windows.Forms.Button
    Friend WithEvents btnPileNo4 As System.Windows.Forms.Button
    Friend WithEvents btnPileNo3 As System.Windows.Forms.Button
    Friend WithEvents btnPileNo2 As System.Windows.Forms.Button
    Friend WithEvents btnPileNo1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPileNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents UltraCheckEditor3 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraCheckEditor2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraCheckEditor1 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkSunny As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboHammerDrop As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
