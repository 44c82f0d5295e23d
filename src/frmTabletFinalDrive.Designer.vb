<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletFinalDrive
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabletFinalDrive))
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grbTerminationComment = New System.Windows.Forms.GroupBox()
        Me.txtTerminationComment = New System.Windows.Forms.RichTextBox()
        Me.grbComment = New System.Windows.Forms.GroupBox()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.gbFinalDrive = New System.Windows.Forms.GroupBox()
        Me.txtTempCompression = New System.Windows.Forms.TextBox()
        Me.lblTempCompression = New System.Windows.Forms.Label()
        Me.chkCannotReach = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.txtDepthToTopOfSoil = New System.Windows.Forms.TextBox()
        Me.txtFinalSet = New System.Windows.Forms.TextBox()
        Me.txtOffsetY = New System.Windows.Forms.TextBox()
        Me.txtOffsetX = New System.Windows.Forms.TextBox()
        Me.txtFinalSetPer10Blows = New System.Windows.Forms.TextBox()
        Me.txtDrivenLength = New System.Windows.Forms.TextBox()
        Me.cboVerticalityY = New System.Windows.Forms.ComboBox()
        Me.cboVerticalityX = New System.Windows.Forms.ComboBox()
        Me.cboHammerDrop = New System.Windows.Forms.ComboBox()
        Me.txtPipeLength = New System.Windows.Forms.TextBox()
        Me.lblPipeLengthLabel = New System.Windows.Forms.Label()
        Me.lblDepthToTopOfSoildLabel = New System.Windows.Forms.Label()
        Me.lblBelowPlatFormLabel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblUserName = New System.Windows.Forms.Label()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grbTerminationComment.SuspendLayout()
        Me.grbComment.SuspendLayout()
        Me.gbFinalDrive.SuspendLayout()
        CType(Me.chkCannotReach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraExplorerBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraExplorerBarItem1.Key = "Previous Page"
        UltraExplorerBarItem1.Text = "Previous Page"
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
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(187, 372)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.grbTerminationComment)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grbComment)
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbFinalDrive)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pbLogo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSave)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblUserName)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1108, 581)
        Me.SplitContainer1.SplitterDistance = 915
        Me.SplitContainer1.TabIndex = 0
        '
        'grbTerminationComment
        '
        Me.grbTerminationComment.Controls.Add(Me.txtTerminationComment)
        Me.grbTerminationComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbTerminationComment.Location = New System.Drawing.Point(413, 457)
        Me.grbTerminationComment.Name = "grbTerminationComment"
        Me.grbTerminationComment.Size = New System.Drawing.Size(495, 114)
        Me.grbTerminationComment.TabIndex = 22
        Me.grbTerminationComment.TabStop = False
        Me.grbTerminationComment.Text = "Termination Comments"
        '
        'txtTerminationComment
        '
        Me.txtTerminationComment.Location = New System.Drawing.Point(25, 28)
        Me.txtTerminationComment.Name = "txtTerminationComment"
        Me.txtTerminationComment.Size = New System.Drawing.Size(464, 80)
        Me.txtTerminationComment.TabIndex = 0
        Me.txtTerminationComment.Text = ""
        '
        'grbComment
        '
        Me.grbComment.Controls.Add(Me.txtComment)
        Me.grbComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbComment.Location = New System.Drawing.Point(10, 457)
        Me.grbComment.Name = "grbComment"
        Me.grbComment.Size = New System.Drawing.Size(394, 114)
        Me.grbComment.TabIndex = 21
        Me.grbComment.TabStop = False
        Me.grbComment.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.Location = New System.Drawing.Point(25, 28)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(363, 80)
        Me.txtComment.TabIndex = 15
        '
        'gbFinalDrive
        '
        Me.gbFinalDrive.Controls.Add(Me.txtTempCompression)
        Me.gbFinalDrive.Controls.Add(Me.lblTempCompression)
        Me.gbFinalDrive.Controls.Add(Me.chkCannotReach)
        Me.gbFinalDrive.Controls.Add(Me.txtDepthToTopOfSoil)
        Me.gbFinalDrive.Controls.Add(Me.txtFinalSet)
        Me.gbFinalDrive.Controls.Add(Me.txtOffsetY)
        Me.gbFinalDrive.Controls.Add(Me.txtOffsetX)
        Me.gbFinalDrive.Controls.Add(Me.txtFinalSetPer10Blows)
        Me.gbFinalDrive.Controls.Add(Me.txtDrivenLength)
        Me.gbFinalDrive.Controls.Add(Me.cboVerticalityY)
        Me.gbFinalDrive.Controls.Add(Me.cboVerticalityX)
        Me.gbFinalDrive.Controls.Add(Me.cboHammerDrop)
        Me.gbFinalDrive.Controls.Add(Me.txtPipeLength)
        Me.gbFinalDrive.Controls.Add(Me.lblPipeLengthLabel)
        Me.gbFinalDrive.Controls.Add(Me.lblDepthToTopOfSoildLabel)
        Me.gbFinalDrive.Controls.Add(Me.lblBelowPlatFormLabel)
        Me.gbFinalDrive.Controls.Add(Me.Label5)
        Me.gbFinalDrive.Controls.Add(Me.Label4)
        Me.gbFinalDrive.Controls.Add(Me.Label18)
        Me.gbFinalDrive.Controls.Add(Me.Label17)
        Me.gbFinalDrive.Controls.Add(Me.Label6)
        Me.gbFinalDrive.Controls.Add(Me.Label28)
        Me.gbFinalDrive.Controls.Add(Me.Label29)
        Me.gbFinalDrive.Controls.Add(Me.Label7)
        Me.gbFinalDrive.Controls.Add(Me.Label26)
        Me.gbFinalDrive.Controls.Add(Me.Label27)
        Me.gbFinalDrive.Controls.Add(Me.Label23)
        Me.gbFinalDrive.Controls.Add(Me.Label2)
        Me.gbFinalDrive.Controls.Add(Me.Label21)
        Me.gbFinalDrive.Controls.Add(Me.Label20)
        Me.gbFinalDrive.Controls.Add(Me.Label19)
        Me.gbFinalDrive.Controls.Add(Me.Label8)
        Me.gbFinalDrive.Controls.Add(Me.Label9)
        Me.gbFinalDrive.Controls.Add(Me.Label10)
        Me.gbFinalDrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFinalDrive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbFinalDrive.Location = New System.Drawing.Point(10, 41)
        Me.gbFinalDrive.Name = "gbFinalDrive"
        Me.gbFinalDrive.Size = New System.Drawing.Size(898, 410)
        Me.gbFinalDrive.TabIndex = 18
        Me.gbFinalDrive.TabStop = False
        '
        'txtTempCompression
        '
        Me.txtTempCompression.BackColor = System.Drawing.SystemColors.Window
        Me.txtTempCompression.Location = New System.Drawing.Point(290, 353)
        Me.txtTempCompression.Name = "txtTempCompression"
        Me.txtTempCompression.Size = New System.Drawing.Size(204, 29)
        Me.txtTempCompression.TabIndex = 68
        Me.txtTempCompression.Text = "0"
        '
        'lblTempCompression
        '
        Me.lblTempCompression.AutoSize = True
        Me.lblTempCompression.Location = New System.Drawing.Point(21, 356)
        Me.lblTempCompression.Name = "lblTempCompression"
        Me.lblTempCompression.Size = New System.Drawing.Size(224, 24)
        Me.lblTempCompression.TabIndex = 67
        Me.lblTempCompression.Text = "Temporary Compression:"
        '
        'chkCannotReach
        '
        Appearance3.FontData.SizeInPoints = 14.0!
        Me.chkCannotReach.Appearance = Appearance3
        Me.chkCannotReach.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkCannotReach.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkCannotReach.Location = New System.Drawing.Point(723, 334)
        Me.chkCannotReach.Name = "chkCannotReach"
        Me.chkCannotReach.Size = New System.Drawing.Size(127, 68)
        Me.chkCannotReach.TabIndex = 66
        Me.chkCannotReach.Text = "Can't Reach"
        '
        'txtDepthToTopOfSoil
        '
        Me.txtDepthToTopOfSoil.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepthToTopOfSoil.Location = New System.Drawing.Point(290, 353)
        Me.txtDepthToTopOfSoil.Name = "txtDepthToTopOfSoil"
        Me.txtDepthToTopOfSoil.Size = New System.Drawing.Size(204, 29)
        Me.txtDepthToTopOfSoil.TabIndex = 65
        Me.txtDepthToTopOfSoil.Text = "0"
        '
        'txtFinalSet
        '
        Me.txtFinalSet.BackColor = System.Drawing.SystemColors.Control
        Me.txtFinalSet.Enabled = False
        Me.txtFinalSet.Location = New System.Drawing.Point(290, 95)
        Me.txtFinalSet.Name = "txtFinalSet"
        Me.txtFinalSet.Size = New System.Drawing.Size(204, 29)
        Me.txtFinalSet.TabIndex = 64
        '
        'txtOffsetY
        '
        Me.txtOffsetY.BackColor = System.Drawing.SystemColors.Window
        Me.txtOffsetY.Location = New System.Drawing.Point(290, 245)
        Me.txtOffsetY.Name = "txtOffsetY"
        Me.txtOffsetY.Size = New System.Drawing.Size(204, 29)
        Me.txtOffsetY.TabIndex = 64
        '
        'txtOffsetX
        '
        Me.txtOffsetX.BackColor = System.Drawing.SystemColors.Window
        Me.txtOffsetX.Location = New System.Drawing.Point(290, 209)
        Me.txtOffsetX.Name = "txtOffsetX"
        Me.txtOffsetX.Size = New System.Drawing.Size(205, 29)
        Me.txtOffsetX.TabIndex = 64
        '
        'txtFinalSetPer10Blows
        '
        Me.txtFinalSetPer10Blows.BackColor = System.Drawing.SystemColors.Window
        Me.txtFinalSetPer10Blows.Location = New System.Drawing.Point(290, 60)
        Me.txtFinalSetPer10Blows.Name = "txtFinalSetPer10Blows"
        Me.txtFinalSetPer10Blows.Size = New System.Drawing.Size(204, 29)
        Me.txtFinalSetPer10Blows.TabIndex = 64
        '
        'txtDrivenLength
        '
        Me.txtDrivenLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtDrivenLength.Location = New System.Drawing.Point(289, 318)
        Me.txtDrivenLength.Name = "txtDrivenLength"
        Me.txtDrivenLength.Size = New System.Drawing.Size(205, 29)
        Me.txtDrivenLength.TabIndex = 64
        '
        'cboVerticalityY
        '
        Me.cboVerticalityY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerticalityY.FormattingEnabled = True
        Me.cboVerticalityY.Items.AddRange(New Object() {"Select...", "0", "2", "4", "6", "8", "10", "13", "15", ">20"})
        Me.cboVerticalityY.Location = New System.Drawing.Point(290, 168)
        Me.cboVerticalityY.Name = "cboVerticalityY"
        Me.cboVerticalityY.Size = New System.Drawing.Size(205, 32)
        Me.cboVerticalityY.TabIndex = 57
        '
        'cboVerticalityX
        '
        Me.cboVerticalityX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerticalityX.FormattingEnabled = True
        Me.cboVerticalityX.Items.AddRange(New Object() {"Select...", "0", "2", "4", "6", "8", "10", "13", "15", ">20"})
        Me.cboVerticalityX.Location = New System.Drawing.Point(289, 130)
        Me.cboVerticalityX.Name = "cboVerticalityX"
        Me.cboVerticalityX.Size = New System.Drawing.Size(205, 32)
        Me.cboVerticalityX.TabIndex = 57
        '
        'cboHammerDrop
        '
        Me.cboHammerDrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHammerDrop.FormattingEnabled = True
        Me.cboHammerDrop.Items.AddRange(New Object() {"Select...", "100", "200", "300", "400", "500", "600", "700", "800", "900", "1000", "1100", "1200"})
        Me.cboHammerDrop.Location = New System.Drawing.Point(289, 22)
        Me.cboHammerDrop.Name = "cboHammerDrop"
        Me.cboHammerDrop.Size = New System.Drawing.Size(205, 32)
        Me.cboHammerDrop.TabIndex = 55
        '
        'txtPipeLength
        '
        Me.txtPipeLength.BackColor = System.Drawing.SystemColors.Control
        Me.txtPipeLength.Location = New System.Drawing.Point(290, 283)
        Me.txtPipeLength.Name = "txtPipeLength"
        Me.txtPipeLength.ReadOnly = True
        Me.txtPipeLength.Size = New System.Drawing.Size(205, 29)
        Me.txtPipeLength.TabIndex = 53
        Me.txtPipeLength.Text = "0"
        '
        'lblPipeLengthLabel
        '
        Me.lblPipeLengthLabel.AutoSize = True
        Me.lblPipeLengthLabel.Location = New System.Drawing.Point(21, 286)
        Me.lblPipeLengthLabel.Name = "lblPipeLengthLabel"
        Me.lblPipeLengthLabel.Size = New System.Drawing.Size(116, 24)
        Me.lblPipeLengthLabel.TabIndex = 54
        Me.lblPipeLengthLabel.Text = "Pipe Length:"
        '
        'lblDepthToTopOfSoildLabel
        '
        Me.lblDepthToTopOfSoildLabel.AutoSize = True
        Me.lblDepthToTopOfSoildLabel.Location = New System.Drawing.Point(21, 356)
        Me.lblDepthToTopOfSoildLabel.Name = "lblDepthToTopOfSoildLabel"
        Me.lblDepthToTopOfSoildLabel.Size = New System.Drawing.Size(235, 24)
        Me.lblDepthToTopOfSoildLabel.TabIndex = 47
        Me.lblDepthToTopOfSoildLabel.Text = "Depth To Top Of Soil Plug:"
        '
        'lblBelowPlatFormLabel
        '
        Me.lblBelowPlatFormLabel.AutoSize = True
        Me.lblBelowPlatFormLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBelowPlatFormLabel.ForeColor = System.Drawing.Color.Black
        Me.lblBelowPlatFormLabel.Location = New System.Drawing.Point(501, 356)
        Me.lblBelowPlatFormLabel.Name = "lblBelowPlatFormLabel"
        Me.lblBelowPlatFormLabel.Size = New System.Drawing.Size(216, 24)
        Me.lblBelowPlatFormLabel.TabIndex = 41
        Me.lblBelowPlatFormLabel.Text = "(m) below Platform Level"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(264, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 24)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "x"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(264, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 24)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "y"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(264, 209)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 24)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "x"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(264, 248)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 24)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "y"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(502, 286)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 24)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "(m)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(501, 321)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 24)
        Me.Label28.TabIndex = 26
        Me.Label28.Text = "(m)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(21, 321)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(132, 24)
        Me.Label29.TabIndex = 24
        Me.Label29.Text = "Driven Length:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(502, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(133, 24)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "(mm/10 blows)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(501, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 24)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "(mm)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(21, 25)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(180, 24)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "Final Hammer Drop:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(501, 247)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 24)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "(mm)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(502, 171)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 24)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "(mm/1000 mm)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(500, 209)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 24)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "(mm)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(501, 133)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(136, 24)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "(mm/1000 mm)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(501, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(128, 24)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "(blows/25mm)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 133)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 24)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Verticality:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 209)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 24)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Offset Difference:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(21, 63)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 24)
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
        'pbLogo
        '
        Me.pbLogo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLogo.Image = My.Resources.Resources.garviza_logo
        Me.pbLogo.Location = New System.Drawing.Point(4, 7)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(178, 54)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbLogo.TabIndex = 70
        Me.pbLogo.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.Green
        Me.btnSave.Enabled = False
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.Location = New System.Drawing.Point(3, 483)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(184, 91)
        Me.btnSave.TabIndex = 29
        Me.btnSave.Text = "DRIVE COMPLETE, SAVE AND CLOSE"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'lblUserName
        '
        Me.lblUserName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Blue
        Me.lblUserName.Location = New System.Drawing.Point(4, 64)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUserName.Size = New System.Drawing.Size(178, 28)
        Me.lblUserName.TabIndex = 68
        Me.lblUserName.Text = "Sam Carter"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmTabletFinalDrive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1108, 581)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabletFinalDrive"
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
        Me.grbTerminationComment.ResumeLayout(False)
        Me.grbComment.ResumeLayout(False)
        Me.grbComment.PerformLayout()
        Me.gbFinalDrive.ResumeLayout(False)
        Me.gbFinalDrive.PerformLayout()
        CType(Me.chkCannotReach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbFinalDrive As System.Windows.Forms.GroupBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents grbComment As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblBelowPlatFormLabel As System.Windows.Forms.Label
    Friend WithEvents lblDepthToTopOfSoildLabel As System.Windows.Forms.Label
    Friend WithEvents txtPipeLength As System.Windows.Forms.TextBox
    Friend WithEvents lblPipeLengthLabel As System.Windows.Forms.Label
    Friend WithEvents cboHammerDrop As System.Windows.Forms.ComboBox
    Friend WithEvents cboVerticalityX As System.Windows.Forms.ComboBox
    Friend WithEvents txtDrivenLength As System.Windows.Forms.TextBox
    Friend WithEvents txtDepthToTopOfSoil As System.Windows.Forms.TextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents cboVerticalityY As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFinalSet As System.Windows.Forms.TextBox
    Friend WithEvents txtFinalSetPer10Blows As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkCannotReach As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents txtOffsetY As System.Windows.Forms.TextBox
    Friend WithEvents txtOffsetX As System.Windows.Forms.TextBox
    Friend WithEvents grbTerminationComment As System.Windows.Forms.GroupBox
    Friend WithEvents txtTerminationComment As System.Windows.Forms.RichTextBox
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTempCompression As System.Windows.Forms.Label
    Friend WithEvents txtTempCompression As System.Windows.Forms.TextBox
End Class
