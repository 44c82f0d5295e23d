<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletMenuCoating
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
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnWelding = New System.Windows.Forms.Button()
        Me.btnCoating = New System.Windows.Forms.Button()
        Me.btnMainMenu = New Infragistics.Win.Misc.UltraButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnPileExtension = New System.Windows.Forms.Button()
        Me.tmrShowWarning = New System.Windows.Forms.Timer(Me.components)
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblLastSycned = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblDataModified = New System.Windows.Forms.ToolStripLabel()
        Me.lblWifiStatus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblSyncingStatus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblSyncMode = New System.Windows.Forms.ToolStripLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(290, 57)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(550, 31)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "PILE EXTENSION + WELDING + COATING"
        '
        'btnWelding
        '
        Me.btnWelding.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnWelding.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWelding.Location = New System.Drawing.Point(296, 166)
        Me.btnWelding.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnWelding.Name = "btnWelding"
        Me.btnWelding.Size = New System.Drawing.Size(232, 210)
        Me.btnWelding.TabIndex = 35
        Me.btnWelding.Text = "WELDING"
        Me.btnWelding.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWelding.UseVisualStyleBackColor = False
        '
        'btnCoating
        '
        Me.btnCoating.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnCoating.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCoating.Location = New System.Drawing.Point(569, 166)
        Me.btnCoating.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCoating.Name = "btnCoating"
        Me.btnCoating.Size = New System.Drawing.Size(232, 210)
        Me.btnCoating.TabIndex = 38
        Me.btnCoating.Text = "PILE COATING TOUCH UP"
        Me.btnCoating.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCoating.UseVisualStyleBackColor = False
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
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.garviza_logo
        Me.PictureBox1.Location = New System.Drawing.Point(970, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(106, 54)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 64
        Me.PictureBox1.TabStop = False
        '
        'btnPileExtension
        '
        Me.btnPileExtension.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnPileExtension.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPileExtension.Location = New System.Drawing.Point(22, 166)
        Me.btnPileExtension.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPileExtension.Name = "btnPileExtension"
        Me.btnPileExtension.Size = New System.Drawing.Size(232, 210)
        Me.btnPileExtension.TabIndex = 65
        Me.btnPileExtension.Text = "SELECT EXTENSION PIECE"
        Me.btnPileExtension.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPileExtension.UseVisualStyleBackColor = False
        '
        'tmrShowWarning
        '
        Me.tmrShowWarning.Enabled = True
        Me.tmrShowWarning.Interval = 1000
        '
        'lblUserName
        '
        Me.lblUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Blue
        Me.lblUserName.Location = New System.Drawing.Point(788, 91)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(291, 28)
        Me.lblUserName.TabIndex = 73
        Me.lblUserName.Text = "Hi, Sam Carter"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblLastSycned, Me.ToolStripSeparator1, Me.lblDataModified, Me.lblWifiStatus, Me.ToolStripLabel2, Me.lblSyncingStatus, Me.lblSyncMode, Me.ToolStripLabel3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 546)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1098, 25)
        Me.ToolStrip1.TabIndex = 74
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
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(90, 22)
        Me.ToolStripLabel3.Text = "Sync Mode:"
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
        'frmTabletMenuCoating
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1098, 571)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.btnPileExtension)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnMainMenu)
        Me.Controls.Add(Me.btnCoating)
        Me.Controls.Add(Me.btnWelding)
        Me.Controls.Add(Me.Label24)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmTabletMenuCoating"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Steel Tracking System Menu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnWelding As System.Windows.Forms.Button
    Friend WithEvents btnCoating As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnPileExtension As System.Windows.Forms.Button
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

End Class
