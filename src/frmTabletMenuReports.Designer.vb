<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletMenuReports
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
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnOutOfRangeReport = New System.Windows.Forms.Button()
        Me.btnMainMenu = New Infragistics.Win.Misc.UltraButton()
        Me.btnNonConformance = New System.Windows.Forms.Button()
        Me.btnDailyReport = New System.Windows.Forms.Button()
        Me.btnWeeklyReport = New System.Windows.Forms.Button()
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
        Me.lblSyncMode = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(454, 57)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(146, 31)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "REPORTS"
        '
        'btnOutOfRangeReport
        '
        Me.btnOutOfRangeReport.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnOutOfRangeReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOutOfRangeReport.Location = New System.Drawing.Point(570, 166)
        Me.btnOutOfRangeReport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnOutOfRangeReport.Name = "btnOutOfRangeReport"
        Me.btnOutOfRangeReport.Size = New System.Drawing.Size(232, 210)
        Me.btnOutOfRangeReport.TabIndex = 39
        Me.btnOutOfRangeReport.Text = "OUT OF RANGE REPORT"
        Me.btnOutOfRangeReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOutOfRangeReport.UseVisualStyleBackColor = False
        '
        'btnMainMenu
        '
        Me.btnMainMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.Color.Green
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.btnMainMenu.Appearance = Appearance1
        Me.btnMainMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainMenu.Location = New System.Drawing.Point(859, 451)
        Me.btnMainMenu.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.Size = New System.Drawing.Size(216, 88)
        Me.btnMainMenu.TabIndex = 42
        Me.btnMainMenu.Text = "Main Menu"
        '
        'btnNonConformance
        '
        Me.btnNonConformance.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnNonConformance.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNonConformance.Location = New System.Drawing.Point(844, 166)
        Me.btnNonConformance.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnNonConformance.Name = "btnNonConformance"
        Me.btnNonConformance.Size = New System.Drawing.Size(232, 210)
        Me.btnNonConformance.TabIndex = 43
        Me.btnNonConformance.Text = "NON CONFORMANCE REPORT"
        Me.btnNonConformance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNonConformance.UseVisualStyleBackColor = False
        '
        'btnDailyReport
        '
        Me.btnDailyReport.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnDailyReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDailyReport.Location = New System.Drawing.Point(22, 166)
        Me.btnDailyReport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDailyReport.Name = "btnDailyReport"
        Me.btnDailyReport.Size = New System.Drawing.Size(232, 210)
        Me.btnDailyReport.TabIndex = 45
        Me.btnDailyReport.Text = "DAILY PRODUCTION REPORT"
        Me.btnDailyReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDailyReport.UseVisualStyleBackColor = False
        '
        'btnWeeklyReport
        '
        Me.btnWeeklyReport.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnWeeklyReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeeklyReport.Location = New System.Drawing.Point(296, 166)
        Me.btnWeeklyReport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnWeeklyReport.Name = "btnWeeklyReport"
        Me.btnWeeklyReport.Size = New System.Drawing.Size(232, 210)
        Me.btnWeeklyReport.TabIndex = 45
        Me.btnWeeklyReport.Text = "WEEKLY PRODUCTION REPORT"
        Me.btnWeeklyReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWeeklyReport.UseVisualStyleBackColor = False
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
        Me.lblUserName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUserName.Location = New System.Drawing.Point(863, 91)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(213, 28)
        Me.lblUserName.TabIndex = 71
        Me.lblUserName.Text = "Hi, Jane Doe"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblLastSycned, Me.ToolStripSeparator1, Me.lblDataModified, Me.lblWifiStatus, Me.ToolStripLabel2, Me.lblSyncingStatus, Me.lblSyncMode, Me.ToolStripLabel3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 546)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1098, 25)
        Me.ToolStrip1.TabIndex = 72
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
        'pbLogo
        '
        Me.pbLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLogo.Image = My.Resources.Resources.garviza_logo
        Me.pbLogo.Location = New System.Drawing.Point(863, 34)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(213, 54)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbLogo.TabIndex = 73
        Me.pbLogo.TabStop = False
        '
        'frmTabletMenuReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1098, 571)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.btnWeeklyReport)
        Me.Controls.Add(Me.btnDailyReport)
        Me.Controls.Add(Me.btnNonConformance)
        Me.Controls.Add(Me.btnMainMenu)
        Me.Controls.Add(Me.btnOutOfRangeReport)
        Me.Controls.Add(Me.Label24)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmTabletMenuReports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Steel Tracking System Menu"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnOutOfRangeReport As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnNonConformance As System.Windows.Forms.Button
    Friend WithEvents btnDailyReport As System.Windows.Forms.Button
    Friend WithEvents btnWeeklyReport As System.Windows.Forms.Button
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
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
End Class
