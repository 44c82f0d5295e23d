<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletPileCutOff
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
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblPileNo = New System.Windows.Forms.Label()
        Me.txtPileNo = New System.Windows.Forms.TextBox()
        Me.lblCutOffLevelAboveSite = New System.Windows.Forms.Label()
        Me.txtCutOffLevelAboveSite = New System.Windows.Forms.TextBox()
        Me.lblCutOffLevelAbovePlatform = New System.Windows.Forms.Label()
        Me.txtCutOffLevelAbovePlatform = New System.Windows.Forms.TextBox()
        Me.lblExpectedOffCutLength = New System.Windows.Forms.Label()
        Me.txtExpectedOffCutLength = New System.Windows.Forms.TextBox()
        Me.lblActualOffCutLength = New System.Windows.Forms.Label()
        Me.txtActualOffCutLength = New System.Windows.Forms.TextBox()
        Me.chkMarkedLevelOnPile = New System.Windows.Forms.CheckBox()
        Me.chkExpectedNActLengthMatch = New System.Windows.Forms.CheckBox()
        Me.chkMarkedPileNoOnOffCut = New System.Windows.Forms.CheckBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.txtOperator = New System.Windows.Forms.TextBox()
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
        UltraExplorerBarItem1.Key = "Save"
        UltraExplorerBarItem1.Text = "Save & Close"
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
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.dtpDate)
        Me.GroupBox1.Controls.Add(Me.lblPileNo)
        Me.GroupBox1.Controls.Add(Me.txtPileNo)
        Me.GroupBox1.Controls.Add(Me.lblCutOffLevelAboveSite)
        Me.GroupBox1.Controls.Add(Me.txtCutOffLevelAboveSite)
        Me.GroupBox1.Controls.Add(Me.lblCutOffLevelAbovePlatform)
        Me.GroupBox1.Controls.Add(Me.txtCutOffLevelAbovePlatform)
        Me.GroupBox1.Controls.Add(Me.lblExpectedOffCutLength)
        Me.GroupBox1.Controls.Add(Me.txtExpectedOffCutLength)
        Me.GroupBox1.Controls.Add(Me.lblActualOffCutLength)
        Me.GroupBox1.Controls.Add(Me.txtActualOffCutLength)
        Me.GroupBox1.Controls.Add(Me.chkMarkedLevelOnPile)
        Me.GroupBox1.Controls.Add(Me.chkExpectedNActLengthMatch)
        Me.GroupBox1.Controls.Add(Me.chkMarkedPileNoOnOffCut)
        Me.GroupBox1.Controls.Add(Me.lblComment)
        Me.GroupBox1.Controls.Add(Me.txtComment)
        Me.GroupBox1.Controls.Add(Me.lblOperator)
        Me.GroupBox1.Controls.Add(Me.txtOperator)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(17, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(879, 526)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cut Off"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.ForeColor = System.Drawing.Color.Black
        Me.lblDate.Location = New System.Drawing.Point(37, 39)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.TabIndex = 2
        Me.lblDate.Text = "Date:"
        '
        'dtpDate
        '
        Me.dtpDate.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(333, 36)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(322, 29)
        Me.dtpDate.TabIndex = 3
        '
        'lblPileNo
        '
        Me.lblPileNo.AutoSize = True
        Me.lblPileNo.ForeColor = System.Drawing.Color.Black
        Me.lblPileNo.Location = New System.Drawing.Point(37, 79)
        Me.lblPileNo.Name = "lblPileNo"
        Me.lblPileNo.TabIndex = 4
        Me.lblPileNo.Text = "Pile #:"
        '
        'txtPileNo
        '
        Me.txtPileNo.Enabled = False
        Me.txtPileNo.Location = New System.Drawing.Point(333, 76)
        Me.txtPileNo.Name = "txtPileNo"
        Me.txtPileNo.Size = New System.Drawing.Size(322, 29)
        Me.txtPileNo.TabIndex = 5
        '
        'lblCutOffLevelAboveSite
        '
        Me.lblCutOffLevelAboveSite.AutoSize = True
        Me.lblCutOffLevelAboveSite.ForeColor = System.Drawing.Color.Black
        Me.lblCutOffLevelAboveSite.Location = New System.Drawing.Point(37, 119)
        Me.lblCutOffLevelAboveSite.Name = "lblCutOffLevelAboveSite"
        Me.lblCutOffLevelAboveSite.TabIndex = 6
        Me.lblCutOffLevelAboveSite.Text = "Cut Off Level Above Site:"
        '
        'txtCutOffLevelAboveSite
        '
        Me.txtCutOffLevelAboveSite.Enabled = False
        Me.txtCutOffLevelAboveSite.Location = New System.Drawing.Point(333, 116)
        Me.txtCutOffLevelAboveSite.Name = "txtCutOffLevelAboveSite"
        Me.txtCutOffLevelAboveSite.Size = New System.Drawing.Size(322, 29)
        Me.txtCutOffLevelAboveSite.TabIndex = 7
        '
        'lblCutOffLevelAbovePlatform
        '
        Me.lblCutOffLevelAbovePlatform.AutoSize = True
        Me.lblCutOffLevelAbovePlatform.ForeColor = System.Drawing.Color.Black
        Me.lblCutOffLevelAbovePlatform.Location = New System.Drawing.Point(37, 159)
        Me.lblCutOffLevelAbovePlatform.Name = "lblCutOffLevelAbovePlatform"
        Me.lblCutOffLevelAbovePlatform.TabIndex = 8
        Me.lblCutOffLevelAbovePlatform.Text = "Cut Off Level Above Platform:"
        '
        'txtCutOffLevelAbovePlatform
        '
        Me.txtCutOffLevelAbovePlatform.Enabled = False
        Me.txtCutOffLevelAbovePlatform.Location = New System.Drawing.Point(333, 156)
        Me.txtCutOffLevelAbovePlatform.Name = "txtCutOffLevelAbovePlatform"
        Me.txtCutOffLevelAbovePlatform.Size = New System.Drawing.Size(322, 29)
        Me.txtCutOffLevelAbovePlatform.TabIndex = 9
        '
        'lblExpectedOffCutLength
        '
        Me.lblExpectedOffCutLength.AutoSize = True
        Me.lblExpectedOffCutLength.ForeColor = System.Drawing.Color.Black
        Me.lblExpectedOffCutLength.Location = New System.Drawing.Point(37, 199)
        Me.lblExpectedOffCutLength.Name = "lblExpectedOffCutLength"
        Me.lblExpectedOffCutLength.TabIndex = 10
        Me.lblExpectedOffCutLength.Text = "Expected Off-Cut Length:"
        '
        'txtExpectedOffCutLength
        '
        Me.txtExpectedOffCutLength.Enabled = False
        Me.txtExpectedOffCutLength.Location = New System.Drawing.Point(333, 196)
        Me.txtExpectedOffCutLength.Name = "txtExpectedOffCutLength"
        Me.txtExpectedOffCutLength.Size = New System.Drawing.Size(322, 29)
        Me.txtExpectedOffCutLength.TabIndex = 11
        '
        'lblActualOffCutLength
        '
        Me.lblActualOffCutLength.AutoSize = True
        Me.lblActualOffCutLength.ForeColor = System.Drawing.Color.Black
        Me.lblActualOffCutLength.Location = New System.Drawing.Point(37, 239)
        Me.lblActualOffCutLength.Name = "lblActualOffCutLength"
        Me.lblActualOffCutLength.TabIndex = 12
        Me.lblActualOffCutLength.Text = "Actual Off-Cut Length:"
        '
        'txtActualOffCutLength
        '
        Me.txtActualOffCutLength.Location = New System.Drawing.Point(333, 236)
        Me.txtActualOffCutLength.Name = "txtActualOffCutLength"
        Me.txtActualOffCutLength.Size = New System.Drawing.Size(322, 29)
        Me.txtActualOffCutLength.TabIndex = 13
        '
        'chkMarkedLevelOnPile
        '
        Me.chkMarkedLevelOnPile.AutoSize = True
        Me.chkMarkedLevelOnPile.Location = New System.Drawing.Point(37, 276)
        Me.chkMarkedLevelOnPile.Name = "chkMarkedLevelOnPile"
        Me.chkMarkedLevelOnPile.TabIndex = 14
        Me.chkMarkedLevelOnPile.Text = "Level Marked On Pile"
        Me.chkMarkedLevelOnPile.UseVisualStyleBackColor = True
        '
        'chkExpectedNActLengthMatch
        '
        Me.chkExpectedNActLengthMatch.AutoSize = True
        Me.chkExpectedNActLengthMatch.Location = New System.Drawing.Point(37, 316)
        Me.chkExpectedNActLengthMatch.Name = "chkExpectedNActLengthMatch"
        Me.chkExpectedNActLengthMatch.TabIndex = 15
        Me.chkExpectedNActLengthMatch.Text = "Expected And Actual Lengths Match"
        Me.chkExpectedNActLengthMatch.UseVisualStyleBackColor = True
        '
        'chkMarkedPileNoOnOffCut
        '
        Me.chkMarkedPileNoOnOffCut.AutoSize = True
        Me.chkMarkedPileNoOnOffCut.Location = New System.Drawing.Point(37, 356)
        Me.chkMarkedPileNoOnOffCut.Name = "chkMarkedPileNoOnOffCut"
        Me.chkMarkedPileNoOnOffCut.TabIndex = 16
        Me.chkMarkedPileNoOnOffCut.Text = "Pile # Marked On Off-Cut"
        Me.chkMarkedPileNoOnOffCut.UseVisualStyleBackColor = True
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.ForeColor = System.Drawing.Color.Black
        Me.lblComment.Location = New System.Drawing.Point(37, 399)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.TabIndex = 17
        Me.lblComment.Text = "Comment:"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(333, 396)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(322, 29)
        Me.txtComment.TabIndex = 18
        '
        'lblOperator
        '
        Me.lblOperator.AutoSize = True
        Me.lblOperator.ForeColor = System.Drawing.Color.Black
        Me.lblOperator.Location = New System.Drawing.Point(37, 439)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.TabIndex = 19
        Me.lblOperator.Text = "Cut Off By:"
        '
        'txtOperator
        '
        Me.txtOperator.Enabled = False
        Me.txtOperator.Location = New System.Drawing.Point(333, 436)
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New System.Drawing.Size(322, 29)
        Me.txtOperator.TabIndex = 20
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFormTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormTitle.Location = New System.Drawing.Point(17, 7)
        Me.lblFormTitle.Name = "lblFormTitle"
        Me.lblFormTitle.Size = New System.Drawing.Size(878, 31)
        Me.lblFormTitle.TabIndex = 21
        Me.lblFormTitle.Text = "Pile Cut Off"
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
        'frmTabletPileCutOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1108, 581)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabletPileCutOff"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pile Cut Off"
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
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPileNo As System.Windows.Forms.Label
    Friend WithEvents txtPileNo As System.Windows.Forms.TextBox
    Friend WithEvents lblCutOffLevelAboveSite As System.Windows.Forms.Label
    Friend WithEvents txtCutOffLevelAboveSite As System.Windows.Forms.TextBox
    Friend WithEvents lblCutOffLevelAbovePlatform As System.Windows.Forms.Label
    Friend WithEvents txtCutOffLevelAbovePlatform As System.Windows.Forms.TextBox
    Friend WithEvents lblExpectedOffCutLength As System.Windows.Forms.Label
    Friend WithEvents txtExpectedOffCutLength As System.Windows.Forms.TextBox
    Friend WithEvents lblActualOffCutLength As System.Windows.Forms.Label
    Friend WithEvents txtActualOffCutLength As System.Windows.Forms.TextBox
    Friend WithEvents chkMarkedLevelOnPile As System.Windows.Forms.CheckBox
    Friend WithEvents chkExpectedNActLengthMatch As System.Windows.Forms.CheckBox
    Friend WithEvents chkMarkedPileNoOnOffCut As System.Windows.Forms.CheckBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents txtOperator As System.Windows.Forms.TextBox
    Friend WithEvents lblFormTitle As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
End Class
