<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletFinalReDrive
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
        Dim UltraExplorerBar1_Group0 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBar1_ItemNoTaskList As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBar1_ItemManageForm As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabletFinalReDrive))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.gbCurrFinalDrive = New System.Windows.Forms.GroupBox
        Me.txtOffsetY = New System.Windows.Forms.TextBox
        Me.txtOffsetX = New System.Windows.Forms.TextBox
        Me.txtTerminationComment = New System.Windows.Forms.RichTextBox
        Me.chkCannotReach = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.txtDepthToTopOfSoil = New System.Windows.Forms.TextBox
        Me.txtDrivenLength = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.cboVerticalityY = New System.Windows.Forms.ComboBox
        Me.cboVerticalityX = New System.Windows.Forms.ComboBox
        Me.txtFinalSetPer10Blows = New System.Windows.Forms.TextBox
        Me.txtFinalSet = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboHammerDrop = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPipeLength = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.gbLastFinalDrive = New System.Windows.Forms.GroupBox
        Me.txtLastTerminationComment = New System.Windows.Forms.RichTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtLastComment = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLastDepthToTopOfSpoil = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtLastPipeLength = New System.Windows.Forms.TextBox
        Me.txtLastOffSetY = New System.Windows.Forms.TextBox
        Me.txtLastOffSetX = New System.Windows.Forms.TextBox
        Me.txtLastVerticalityY = New System.Windows.Forms.TextBox
        Me.txtLastVerticalityX = New System.Windows.Forms.TextBox
        Me.txtLastFinalSetPer10Blows = New System.Windows.Forms.TextBox
        Me.txtLastFinalSet = New System.Windows.Forms.TextBox
        Me.txtLastHammerDrop = New System.Windows.Forms.TextBox
        Me.txtLastDrivenLength = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.pbLogo = New System.Windows.Forms.PictureBox
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbCurrFinalDrive.SuspendLayout()
        CType(Me.chkCannotReach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLastFinalDrive.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraExplorerBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraExplorerBar1_ItemNoTaskList.Key = "Previous Page"
        UltraExplorerBar1_ItemNoTaskList.Text = "Previous Page"
        UltraExplorerBar1_ItemManageForm.Key = "Close"
        UltraExplorerBar1_ItemManageForm.Text = "Close"
        UltraExplorerBar1_Group0.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBar1_ItemNoTaskList, UltraExplorerBar1_ItemManageForm})
        UltraExplorerBar1_Group0.ItemSettings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBar1_Group0.Text = ""
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBar1_Group0})
        Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ExplorerBarItemFlat
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(100, 100)
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.ActiveAppearance = Appearance1
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.Appearance = Appearance2
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 98)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(187, 379)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbCurrFinalDrive)
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbLastFinalDrive)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblUserName)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSave)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pbLogo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1108, 581)
        Me.SplitContainer1.SplitterDistance = 915
        Me.SplitContainer1.TabIndex = 0
        '
        'gbCurrFinalDrive
        '
        Me.gbCurrFinalDrive.Controls.Add(Me.txtOffsetY)
        Me.gbCurrFinalDrive.Controls.Add(Me.txtOffsetX)
        Me.gbCurrFinalDrive.Controls.Add(Me.txtTerminationComment)
        Me.gbCurrFinalDrive.Controls.Add(Me.chkCannotReach)
        Me.gbCurrFinalDrive.Controls.Add(Me.txtComment)
        Me.gbCurrFinalDrive.Controls.Add(Me.txtDepthToTopOfSoil)
        Me.gbCurrFinalDrive.Controls.Add(Me.txtDrivenLength)
        Me.gbCurrFinalDrive.Controls.Add(Me.Label25)
        Me.gbCurrFinalDrive.Controls.Add(Me.Label7)
        Me.gbCurrFinalDrive.Controls.Add(Me.Label28)
        Me.gbCurrFinalDrive.Controls.Add(Me.Label26)
        Me.gbCurrFinalDrive.Controls.Add(Me.cboVerticalityY)
        Me.gbCurrFinalDrive.Controls.Add(Me.cboVerticalityX)
        Me.gbCurrFinalDrive.Controls.Add(Me.txtFinalSetPer10Blows)
        Me.gbCurrFinalDrive.Controls.Add(Me.txtFinalSet)
        Me.gbCurrFinalDrive.Controls.Add(Me.Label23)
        Me.gbCurrFinalDrive.Controls.Add(Me.Label21)
        Me.gbCurrFinalDrive.Controls.Add(Me.cboHammerDrop)
        Me.gbCurrFinalDrive.Controls.Add(Me.Label4)
        Me.gbCurrFinalDrive.Controls.Add(Me.txtPipeLength)
        Me.gbCurrFinalDrive.Controls.Add(Me.Label20)
        Me.gbCurrFinalDrive.Controls.Add(Me.Label11)
        Me.gbCurrFinalDrive.Controls.Add(Me.Label19)
        Me.gbCurrFinalDrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCurrFinalDrive.Location = New System.Drawing.Point(483, 41)
        Me.gbCurrFinalDrive.Name = "gbCurrFinalDrive"
        Me.gbCurrFinalDrive.Size = New System.Drawing.Size(425, 533)
        Me.gbCurrFinalDrive.TabIndex = 30
        Me.gbCurrFinalDrive.TabStop = False
        Me.gbCurrFinalDrive.Text = "For This Drive"
        '
        'txtOffsetY
        '
        Me.txtOffsetY.BackColor = System.Drawing.SystemColors.Window
        Me.txtOffsetY.Location = New System.Drawing.Point(24, 221)
        Me.txtOffsetY.Name = "txtOffsetY"
        Me.txtOffsetY.Size = New System.Drawing.Size(204, 26)
        Me.txtOffsetY.TabIndex = 83
        '
        'txtOffsetX
        '
        Me.txtOffsetX.BackColor = System.Drawing.SystemColors.Window
        Me.txtOffsetX.Location = New System.Drawing.Point(24, 188)
        Me.txtOffsetX.Name = "txtOffsetX"
        Me.txtOffsetX.Size = New System.Drawing.Size(205, 26)
        Me.txtOffsetX.TabIndex = 84
        '
        'txtTerminationComment
        '
        Me.txtTerminationComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerminationComment.Location = New System.Drawing.Point(24, 380)
        Me.txtTerminationComment.Name = "txtTerminationComment"
        Me.txtTerminationComment.Size = New System.Drawing.Size(375, 79)
        Me.txtTerminationComment.TabIndex = 68
        Me.txtTerminationComment.Text = ""
        '
        'chkCannotReach
        '
        Appearance19.FontData.BoldAsString = "False"
        Appearance19.FontData.SizeInPoints = 12.0!
        Me.chkCannotReach.Appearance = Appearance19
        Me.chkCannotReach.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkCannotReach.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkCannotReach.Location = New System.Drawing.Point(275, 304)
        Me.chkCannotReach.Name = "chkCannotReach"
        Me.chkCannotReach.Size = New System.Drawing.Size(124, 68)
        Me.chkCannotReach.TabIndex = 82
        Me.chkCannotReach.Text = "Can't Reach"
        '
        'txtComment
        '
        Me.txtComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.Location = New System.Drawing.Point(23, 465)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(376, 61)
        Me.txtComment.TabIndex = 66
        '
        'txtDepthToTopOfSoil
        '
        Me.txtDepthToTopOfSoil.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepthToTopOfSoil.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepthToTopOfSoil.Location = New System.Drawing.Point(24, 318)
        Me.txtDepthToTopOfSoil.Name = "txtDepthToTopOfSoil"
        Me.txtDepthToTopOfSoil.Size = New System.Drawing.Size(205, 26)
        Me.txtDepthToTopOfSoil.TabIndex = 65
        '
        'txtDrivenLength
        '
        Me.txtDrivenLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtDrivenLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrivenLength.Location = New System.Drawing.Point(24, 288)
        Me.txtDrivenLength.Name = "txtDrivenLength"
        Me.txtDrivenLength.Size = New System.Drawing.Size(205, 26)
        Me.txtDrivenLength.TabIndex = 64
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(20, 347)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(164, 20)
        Me.Label25.TabIndex = 81
        Me.Label25.Text = "(below Platform Level)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(235, 321)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 20)
        Me.Label7.TabIndex = 80
        Me.Label7.Text = "(m)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(234, 291)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(32, 20)
        Me.Label28.TabIndex = 80
        Me.Label28.Text = "(m)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(233, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 20)
        Me.Label26.TabIndex = 79
        Me.Label26.Text = "(mm)"
        '
        'cboVerticalityY
        '
        Me.cboVerticalityY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerticalityY.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVerticalityY.FormattingEnabled = True
        Me.cboVerticalityY.Items.AddRange(New Object() {"Select...", "0", "2", "4", "6", "8", "10", "13", "15", ">20"})
        Me.cboVerticalityY.Location = New System.Drawing.Point(24, 154)
        Me.cboVerticalityY.Name = "cboVerticalityY"
        Me.cboVerticalityY.Size = New System.Drawing.Size(204, 28)
        Me.cboVerticalityY.TabIndex = 57
        '
        'cboVerticalityX
        '
        Me.cboVerticalityX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerticalityX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVerticalityX.FormattingEnabled = True
        Me.cboVerticalityX.Items.AddRange(New Object() {"Select...", "0", "2", "4", "6", "8", "10", "13", "15", ">20"})
        Me.cboVerticalityX.Location = New System.Drawing.Point(24, 122)
        Me.cboVerticalityX.Name = "cboVerticalityX"
        Me.cboVerticalityX.Size = New System.Drawing.Size(205, 28)
        Me.cboVerticalityX.TabIndex = 57
        '
        'txtFinalSetPer10Blows
        '
        Me.txtFinalSetPer10Blows.BackColor = System.Drawing.SystemColors.Window
        Me.txtFinalSetPer10Blows.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinalSetPer10Blows.Location = New System.Drawing.Point(23, 58)
        Me.txtFinalSetPer10Blows.Name = "txtFinalSetPer10Blows"
        Me.txtFinalSetPer10Blows.Size = New System.Drawing.Size(205, 26)
        Me.txtFinalSetPer10Blows.TabIndex = 64
        '
        'txtFinalSet
        '
        Me.txtFinalSet.BackColor = System.Drawing.SystemColors.Control
        Me.txtFinalSet.Enabled = False
        Me.txtFinalSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinalSet.Location = New System.Drawing.Point(24, 90)
        Me.txtFinalSet.Name = "txtFinalSet"
        Me.txtFinalSet.Size = New System.Drawing.Size(205, 26)
        Me.txtFinalSet.TabIndex = 64
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(232, 224)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(45, 20)
        Me.Label23.TabIndex = 78
        Me.Label23.Text = "(mm)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(233, 190)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 20)
        Me.Label21.TabIndex = 77
        Me.Label21.Text = "(mm)"
        '
        'cboHammerDrop
        '
        Me.cboHammerDrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHammerDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHammerDrop.FormattingEnabled = True
        Me.cboHammerDrop.Items.AddRange(New Object() {"Select...", "100", "200", "300", "400", "500", "600", "700", "800", "900", "1000", "1100", "1200"})
        Me.cboHammerDrop.Location = New System.Drawing.Point(24, 22)
        Me.cboHammerDrop.Name = "cboHammerDrop"
        Me.cboHammerDrop.Size = New System.Drawing.Size(204, 28)
        Me.cboHammerDrop.TabIndex = 55
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(233, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 20)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "(mm/1000 mm)"
        '
        'txtPipeLength
        '
        Me.txtPipeLength.BackColor = System.Drawing.SystemColors.Control
        Me.txtPipeLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPipeLength.Location = New System.Drawing.Point(23, 255)
        Me.txtPipeLength.Name = "txtPipeLength"
        Me.txtPipeLength.ReadOnly = True
        Me.txtPipeLength.Size = New System.Drawing.Size(205, 26)
        Me.txtPipeLength.TabIndex = 53
        Me.txtPipeLength.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(234, 125)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(115, 20)
        Me.Label20.TabIndex = 76
        Me.Label20.Text = "(mm/1000 mm)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(235, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 20)
        Me.Label11.TabIndex = 75
        Me.Label11.Text = "(blows/25mm)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(235, 61)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(111, 20)
        Me.Label19.TabIndex = 75
        Me.Label19.Text = "(mm/10 blows)"
        '
        'gbLastFinalDrive
        '
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastTerminationComment)
        Me.gbLastFinalDrive.Controls.Add(Me.Label2)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastComment)
        Me.gbLastFinalDrive.Controls.Add(Me.Label3)
        Me.gbLastFinalDrive.Controls.Add(Me.Label1)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastDepthToTopOfSpoil)
        Me.gbLastFinalDrive.Controls.Add(Me.Label12)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastPipeLength)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastOffSetY)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastOffSetX)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastVerticalityY)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastVerticalityX)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastFinalSetPer10Blows)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastFinalSet)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastHammerDrop)
        Me.gbLastFinalDrive.Controls.Add(Me.txtLastDrivenLength)
        Me.gbLastFinalDrive.Controls.Add(Me.Label6)
        Me.gbLastFinalDrive.Controls.Add(Me.Label5)
        Me.gbLastFinalDrive.Controls.Add(Me.Label18)
        Me.gbLastFinalDrive.Controls.Add(Me.Label17)
        Me.gbLastFinalDrive.Controls.Add(Me.Label29)
        Me.gbLastFinalDrive.Controls.Add(Me.Label27)
        Me.gbLastFinalDrive.Controls.Add(Me.Label8)
        Me.gbLastFinalDrive.Controls.Add(Me.Label9)
        Me.gbLastFinalDrive.Controls.Add(Me.Label10)
        Me.gbLastFinalDrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLastFinalDrive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbLastFinalDrive.Location = New System.Drawing.Point(10, 41)
        Me.gbLastFinalDrive.Name = "gbLastFinalDrive"
        Me.gbLastFinalDrive.Size = New System.Drawing.Size(467, 533)
        Me.gbLastFinalDrive.TabIndex = 18
        Me.gbLastFinalDrive.TabStop = False
        Me.gbLastFinalDrive.Text = "For Last Drive"
        '
        'txtLastTerminationComment
        '
        Me.txtLastTerminationComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastTerminationComment.Location = New System.Drawing.Point(111, 380)
        Me.txtLastTerminationComment.Name = "txtLastTerminationComment"
        Me.txtLastTerminationComment.Size = New System.Drawing.Size(346, 79)
        Me.txtLastTerminationComment.TabIndex = 68
        Me.txtLastTerminationComment.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 465)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 20)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Comment:"
        '
        'txtLastComment
        '
        Me.txtLastComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLastComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastComment.Enabled = False
        Me.txtLastComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastComment.Location = New System.Drawing.Point(111, 465)
        Me.txtLastComment.Multiline = True
        Me.txtLastComment.Name = "txtLastComment"
        Me.txtLastComment.Size = New System.Drawing.Size(344, 61)
        Me.txtLastComment.TabIndex = 66
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 256)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 20)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Pipe Length:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 321)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 20)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Depth To Top Of Spoil Plug:"
        '
        'txtLastDepthToTopOfSpoil
        '
        Me.txtLastDepthToTopOfSpoil.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastDepthToTopOfSpoil.Enabled = False
        Me.txtLastDepthToTopOfSpoil.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastDepthToTopOfSpoil.Location = New System.Drawing.Point(250, 318)
        Me.txtLastDepthToTopOfSpoil.Name = "txtLastDepthToTopOfSpoil"
        Me.txtLastDepthToTopOfSpoil.Size = New System.Drawing.Size(205, 26)
        Me.txtLastDepthToTopOfSpoil.TabIndex = 65
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(18, 357)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(177, 20)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "Termination Comments:"
        '
        'txtLastPipeLength
        '
        Me.txtLastPipeLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastPipeLength.Enabled = False
        Me.txtLastPipeLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastPipeLength.Location = New System.Drawing.Point(250, 253)
        Me.txtLastPipeLength.Name = "txtLastPipeLength"
        Me.txtLastPipeLength.Size = New System.Drawing.Size(205, 26)
        Me.txtLastPipeLength.TabIndex = 64
        '
        'txtLastOffSetY
        '
        Me.txtLastOffSetY.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastOffSetY.Enabled = False
        Me.txtLastOffSetY.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastOffSetY.Location = New System.Drawing.Point(250, 221)
        Me.txtLastOffSetY.Name = "txtLastOffSetY"
        Me.txtLastOffSetY.Size = New System.Drawing.Size(205, 26)
        Me.txtLastOffSetY.TabIndex = 64
        '
        'txtLastOffSetX
        '
        Me.txtLastOffSetX.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastOffSetX.Enabled = False
        Me.txtLastOffSetX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastOffSetX.Location = New System.Drawing.Point(250, 188)
        Me.txtLastOffSetX.Name = "txtLastOffSetX"
        Me.txtLastOffSetX.Size = New System.Drawing.Size(205, 26)
        Me.txtLastOffSetX.TabIndex = 64
        '
        'txtLastVerticalityY
        '
        Me.txtLastVerticalityY.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastVerticalityY.Enabled = False
        Me.txtLastVerticalityY.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastVerticalityY.Location = New System.Drawing.Point(250, 154)
        Me.txtLastVerticalityY.Name = "txtLastVerticalityY"
        Me.txtLastVerticalityY.Size = New System.Drawing.Size(205, 26)
        Me.txtLastVerticalityY.TabIndex = 64
        '
        'txtLastVerticalityX
        '
        Me.txtLastVerticalityX.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastVerticalityX.Enabled = False
        Me.txtLastVerticalityX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastVerticalityX.Location = New System.Drawing.Point(250, 122)
        Me.txtLastVerticalityX.Name = "txtLastVerticalityX"
        Me.txtLastVerticalityX.Size = New System.Drawing.Size(205, 26)
        Me.txtLastVerticalityX.TabIndex = 64
        '
        'txtLastFinalSetPer10Blows
        '
        Me.txtLastFinalSetPer10Blows.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastFinalSetPer10Blows.Enabled = False
        Me.txtLastFinalSetPer10Blows.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastFinalSetPer10Blows.Location = New System.Drawing.Point(250, 58)
        Me.txtLastFinalSetPer10Blows.Name = "txtLastFinalSetPer10Blows"
        Me.txtLastFinalSetPer10Blows.Size = New System.Drawing.Size(205, 26)
        Me.txtLastFinalSetPer10Blows.TabIndex = 64
        '
        'txtLastFinalSet
        '
        Me.txtLastFinalSet.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastFinalSet.Enabled = False
        Me.txtLastFinalSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastFinalSet.Location = New System.Drawing.Point(250, 90)
        Me.txtLastFinalSet.Name = "txtLastFinalSet"
        Me.txtLastFinalSet.Size = New System.Drawing.Size(205, 26)
        Me.txtLastFinalSet.TabIndex = 64
        '
        'txtLastHammerDrop
        '
        Me.txtLastHammerDrop.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastHammerDrop.Enabled = False
        Me.txtLastHammerDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastHammerDrop.Location = New System.Drawing.Point(250, 24)
        Me.txtLastHammerDrop.Name = "txtLastHammerDrop"
        Me.txtLastHammerDrop.Size = New System.Drawing.Size(205, 26)
        Me.txtLastHammerDrop.TabIndex = 64
        '
        'txtLastDrivenLength
        '
        Me.txtLastDrivenLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastDrivenLength.Enabled = False
        Me.txtLastDrivenLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastDrivenLength.Location = New System.Drawing.Point(250, 286)
        Me.txtLastDrivenLength.Name = "txtLastDrivenLength"
        Me.txtLastDrivenLength.Size = New System.Drawing.Size(205, 26)
        Me.txtLastDrivenLength.TabIndex = 64
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(223, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 20)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "x"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(223, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 20)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "y"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(223, 191)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 20)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "x"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(223, 224)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 20)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "y"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(18, 289)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(112, 20)
        Me.Label29.TabIndex = 24
        Me.Label29.Text = "Driven Length:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(18, 28)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(151, 20)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "Final Hammer Drop:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 125)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 20)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Verticality:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 191)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(135, 20)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Offset Difference:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(18, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 20)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Final Set:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(294, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(312, 31)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "End Of Drive Information"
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
        Me.lblUserName.Text = "Sam Taylor"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSave.BackColor = System.Drawing.Color.Green
        Me.btnSave.Enabled = False
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.Location = New System.Drawing.Point(8, 483)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(170, 91)
        Me.btnSave.TabIndex = 29
        Me.btnSave.Text = "DRIVE COMPLETE, SAVE AND CLOSE"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'pbLogo
        '
        Me.pbLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLogo.Image = Global.DigitalPilingSystem.My.Resources.Resources.garviza_logo
        Me.pbLogo.Location = New System.Drawing.Point(4, 7)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(178, 54)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbLogo.TabIndex = 67
        Me.pbLogo.TabStop = False
        '
        'frmTabletFinalReDrive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1108, 581)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabletFinalReDrive"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Final Drive Information"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbCurrFinalDrive.ResumeLayout(False)
        Me.gbCurrFinalDrive.PerformLayout()
        CType(Me.chkCannotReach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLastFinalDrive.ResumeLayout(False)
        Me.gbLastFinalDrive.PerformLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbLastFinalDrive As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPipeLength As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cboHammerDrop As System.Windows.Forms.ComboBox
    Friend WithEvents cboVerticalityX As System.Windows.Forms.ComboBox
    Friend WithEvents txtDrivenLength As System.Windows.Forms.TextBox
    Friend WithEvents txtDepthToTopOfSoil As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrFinalDrive As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtLastComment As System.Windows.Forms.TextBox
    Friend WithEvents txtLastDepthToTopOfSpoil As System.Windows.Forms.TextBox
    Friend WithEvents txtLastDrivenLength As System.Windows.Forms.TextBox
    Friend WithEvents txtLastPipeLength As System.Windows.Forms.TextBox
    Friend WithEvents txtLastOffSetY As System.Windows.Forms.TextBox
    Friend WithEvents txtLastOffSetX As System.Windows.Forms.TextBox
    Friend WithEvents txtLastVerticalityX As System.Windows.Forms.TextBox
    Friend WithEvents txtLastFinalSet As System.Windows.Forms.TextBox
    Friend WithEvents txtLastHammerDrop As System.Windows.Forms.TextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents cboVerticalityY As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLastVerticalityY As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkCannotReach As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents txtLastFinalSetPer10Blows As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFinalSet As System.Windows.Forms.TextBox
    Friend WithEvents txtFinalSetPer10Blows As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTerminationComment As System.Windows.Forms.RichTextBox
    Friend WithEvents txtLastTerminationComment As System.Windows.Forms.RichTextBox
    Friend WithEvents txtOffsetY As System.Windows.Forms.TextBox
    Friend WithEvents txtOffsetX As System.Windows.Forms.TextBox
End Class
