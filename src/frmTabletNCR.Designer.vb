<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletNCR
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
        Me.components = New System.ComponentModel.Container
        Dim Group1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim NextPage_Item1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Close_Item2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabletNCR))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.grbNCRDetail = New System.Windows.Forms.GroupBox
        Me.btnCamera = New System.Windows.Forms.Button
        Me.btnCancelCapture = New System.Windows.Forms.Button
        Me.btnCapture = New System.Windows.Forms.Button
        Me.pbCaptureImg = New System.Windows.Forms.PictureBox
        Me.cboNCRCategory = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNCRRefSuf = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNCRRefPre = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNCRDescription = New System.Windows.Forms.TextBox
        Me.txtPileNo = New System.Windows.Forms.TextBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tmrCloseVideoSrcDlg = New System.Windows.Forms.Timer(Me.components)
        Me.lblUserName = New System.Windows.Forms.Label
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grbNCRDetail.SuspendLayout()
        CType(Me.pbCaptureImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraExplorerBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NextPage_Item1.Key = "Next Page"
        NextPage_Item1.Text = "Next Page"
        Close_Item2.Key = "Close"
        Close_Item2.Text = "Close"
        Group1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {NextPage_Item1, Close_Item2})
        Group1.ItemSettings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.[False]
        Group1.Text = ""
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {Group1})
        Me.UltraExplorerBar1.GroupSettings.Style = CType(5, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(100, 100)
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.ActiveAppearance = Appearance1
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Me.UltraExplorerBar1.ItemSettings.AppearancesLarge.Appearance = Appearance2
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 98)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(187, 482)
        Me.UltraExplorerBar1.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.grbNCRDetail)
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
        'grbNCRDetail
        '
        Me.grbNCRDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbNCRDetail.Controls.Add(Me.btnCamera)
        Me.grbNCRDetail.Controls.Add(Me.btnCancelCapture)
        Me.grbNCRDetail.Controls.Add(Me.btnCapture)
        Me.grbNCRDetail.Controls.Add(Me.pbCaptureImg)
        Me.grbNCRDetail.Controls.Add(Me.cboNCRCategory)
        Me.grbNCRDetail.Controls.Add(Me.Label6)
        Me.grbNCRDetail.Controls.Add(Me.txtNCRRefSuf)
        Me.grbNCRDetail.Controls.Add(Me.Label2)
        Me.grbNCRDetail.Controls.Add(Me.txtNCRRefPre)
        Me.grbNCRDetail.Controls.Add(Me.Label1)
        Me.grbNCRDetail.Controls.Add(Me.txtNCRDescription)
        Me.grbNCRDetail.Controls.Add(Me.txtPileNo)
        Me.grbNCRDetail.Controls.Add(Me.lblLocation)
        Me.grbNCRDetail.Controls.Add(Me.Label5)
        Me.grbNCRDetail.Controls.Add(Me.Label8)
        Me.grbNCRDetail.Controls.Add(Me.Label3)
        Me.grbNCRDetail.Controls.Add(Me.Label7)
        Me.grbNCRDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbNCRDetail.Location = New System.Drawing.Point(17, 41)
        Me.grbNCRDetail.Name = "grbNCRDetail"
        Me.grbNCRDetail.Size = New System.Drawing.Size(879, 526)
        Me.grbNCRDetail.TabIndex = 15
        Me.grbNCRDetail.TabStop = False
        Me.grbNCRDetail.Text = "Non-Conformance Detail"
        '
        'btnCamera
        '
        Me.btnCamera.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnCamera.Image = My.Resources.Resources.CameraDigitalAdd128
        Me.btnCamera.Location = New System.Drawing.Point(29, 251)
        Me.btnCamera.Name = "btnCamera"
        Me.btnCamera.Size = New System.Drawing.Size(132, 130)
        Me.btnCamera.TabIndex = 59
        Me.btnCamera.UseVisualStyleBackColor = False
        '
        'btnCancelCapture
        '
        Me.btnCancelCapture.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnCancelCapture.Image = My.Resources.Resources.CameraDigitalDelete128
        Me.btnCancelCapture.Location = New System.Drawing.Point(29, 387)
        Me.btnCancelCapture.Name = "btnCancelCapture"
        Me.btnCancelCapture.Size = New System.Drawing.Size(132, 130)
        Me.btnCancelCapture.TabIndex = 58
        Me.btnCancelCapture.UseVisualStyleBackColor = False
        Me.btnCancelCapture.Visible = False
        '
        'btnCapture
        '
        Me.btnCapture.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnCapture.Image = My.Resources.Resources.CameraDigital128
        Me.btnCapture.Location = New System.Drawing.Point(29, 251)
        Me.btnCapture.Name = "btnCapture"
        Me.btnCapture.Size = New System.Drawing.Size(132, 130)
        Me.btnCapture.TabIndex = 58
        Me.btnCapture.UseVisualStyleBackColor = False
        Me.btnCapture.Visible = False
        '
        'pbCaptureImg
        '
        Me.pbCaptureImg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbCaptureImg.Location = New System.Drawing.Point(167, 237)
        Me.pbCaptureImg.Name = "pbCaptureImg"
        Me.pbCaptureImg.Size = New System.Drawing.Size(432, 280)
        Me.pbCaptureImg.TabIndex = 57
        Me.pbCaptureImg.TabStop = False
        '
        'cboNCRCategory
        '
        Me.cboNCRCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNCRCategory.FormattingEnabled = True
        Me.cboNCRCategory.Items.AddRange(New Object() {"Select...", "Position Out Of Tolerance", "Incorrect Levels", "Supplier Product", "KW Product", "Rig PIR Failure", "Documents", "KW System Failure", "Other"})
        Me.cboNCRCategory.Location = New System.Drawing.Point(167, 131)
        Me.cboNCRCategory.Name = "cboNCRCategory"
        Me.cboNCRCategory.Size = New System.Drawing.Size(432, 32)
        Me.cboNCRCategory.TabIndex = 56
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(25, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 24)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "NCR Category:"
        '
        'txtNCRRefSuf
        '
        Me.txtNCRRefSuf.Location = New System.Drawing.Point(398, 96)
        Me.txtNCRRefSuf.Name = "txtNCRRefSuf"
        Me.txtNCRRefSuf.Size = New System.Drawing.Size(201, 29)
        Me.txtNCRRefSuf.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(378, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 24)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "|"
        '
        'txtNCRRefPre
        '
        Me.txtNCRRefPre.Location = New System.Drawing.Point(167, 96)
        Me.txtNCRRefPre.Name = "txtNCRRefPre"
        Me.txtNCRRefPre.Size = New System.Drawing.Size(205, 29)
        Me.txtNCRRefPre.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(25, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "NCR Ref:"
        '
        'txtNCRDescription
        '
        Me.txtNCRDescription.Location = New System.Drawing.Point(167, 169)
        Me.txtNCRDescription.Multiline = True
        Me.txtNCRDescription.Name = "txtNCRDescription"
        Me.txtNCRDescription.Size = New System.Drawing.Size(698, 62)
        Me.txtNCRDescription.TabIndex = 32
        '
        'txtPileNo
        '
        Me.txtPileNo.Enabled = False
        Me.txtPileNo.Location = New System.Drawing.Point(167, 61)
        Me.txtPileNo.Name = "txtPileNo"
        Me.txtPileNo.Size = New System.Drawing.Size(205, 29)
        Me.txtPileNo.TabIndex = 32
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.ForeColor = System.Drawing.Color.Black
        Me.lblLocation.Location = New System.Drawing.Point(163, 31)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(81, 24)
        Me.lblLocation.TabIndex = 31
        Me.lblLocation.Text = "Location"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(25, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 24)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Description:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(25, 225)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 24)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Photo:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(25, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 24)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Location:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(25, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 24)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Pile #:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(284, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(325, 31)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Non-Conformance Report"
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
        'tmrCloseVideoSrcDlg
        '
        '
        'lblUserName
        '
        Me.lblUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Blue
        Me.lblUserName.Location = New System.Drawing.Point(4, 64)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUserName.Size = New System.Drawing.Size(173, 28)
        Me.lblUserName.TabIndex = 70
        Me.lblUserName.Text = "Jane Doe"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmTabletNCR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1108, 581)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabletNCR"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Backfill Pile"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grbNCRDetail.ResumeLayout(False)
        Me.grbNCRDetail.PerformLayout()
        CType(Me.pbCaptureImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents grbNCRDetail As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtPileNo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNCRRefPre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNCRRefSuf As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNCRDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboNCRCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnCapture As System.Windows.Forms.Button
    Friend WithEvents pbCaptureImg As System.Windows.Forms.PictureBox
    Friend WithEvents btnCamera As System.Windows.Forms.Button
    Friend WithEvents btnCancelCapture As System.Windows.Forms.Button
    Friend WithEvents tmrCloseVideoSrcDlg As System.Windows.Forms.Timer
    Friend WithEvents lblUserName As System.Windows.Forms.Label
End Class
