<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabletSyncDataSettings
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
        Me.grpSync = New System.Windows.Forms.GroupBox()
        Me.chkAutoSync = New System.Windows.Forms.CheckBox()
        Me.lblWebServiceURI = New System.Windows.Forms.Label()
        Me.txtWebServiceURI = New System.Windows.Forms.TextBox()
        Me.lblWebServiceUserName = New System.Windows.Forms.Label()
        Me.txtWebServiceUserName = New System.Windows.Forms.TextBox()
        Me.lblWebServicePassword = New System.Windows.Forms.Label()
        Me.txtWebServicePassword = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.grpSync.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSync
        '
        Me.grpSync.Controls.Add(Me.chkAutoSync)
        Me.grpSync.Controls.Add(Me.lblWebServiceURI)
        Me.grpSync.Controls.Add(Me.txtWebServiceURI)
        Me.grpSync.Controls.Add(Me.lblWebServiceUserName)
        Me.grpSync.Controls.Add(Me.txtWebServiceUserName)
        Me.grpSync.Controls.Add(Me.lblWebServicePassword)
        Me.grpSync.Controls.Add(Me.txtWebServicePassword)
        Me.grpSync.Location = New System.Drawing.Point(17, 15)
        Me.grpSync.Name = "grpSync"
        Me.grpSync.Size = New System.Drawing.Size(666, 250)
        Me.grpSync.TabIndex = 0
        Me.grpSync.TabStop = False
        Me.grpSync.Text = "Sync Settings"
        '
        'chkAutoSync
        '
        Me.chkAutoSync.AutoSize = True
        Me.chkAutoSync.Location = New System.Drawing.Point(24, 38)
        Me.chkAutoSync.Name = "chkAutoSync"
        Me.chkAutoSync.Size = New System.Drawing.Size(180, 28)
        Me.chkAutoSync.TabIndex = 0
        Me.chkAutoSync.Text = "Auto Sync Mode"
        '
        'lblWebServiceURI
        '
        Me.lblWebServiceURI.AutoSize = True
        Me.lblWebServiceURI.Location = New System.Drawing.Point(20, 88)
        Me.lblWebServiceURI.Name = "lblWebServiceURI"
        Me.lblWebServiceURI.Size = New System.Drawing.Size(170, 24)
        Me.lblWebServiceURI.TabIndex = 10
        Me.lblWebServiceURI.Text = "Web Service URI:"
        '
        'txtWebServiceURI
        '
        Me.txtWebServiceURI.Location = New System.Drawing.Point(230, 85)
        Me.txtWebServiceURI.Name = "txtWebServiceURI"
        Me.txtWebServiceURI.Size = New System.Drawing.Size(410, 29)
        Me.txtWebServiceURI.TabIndex = 1
        '
        'lblWebServiceUserName
        '
        Me.lblWebServiceUserName.AutoSize = True
        Me.lblWebServiceUserName.Location = New System.Drawing.Point(20, 138)
        Me.lblWebServiceUserName.Name = "lblWebServiceUserName"
        Me.lblWebServiceUserName.Size = New System.Drawing.Size(120, 24)
        Me.lblWebServiceUserName.TabIndex = 11
        Me.lblWebServiceUserName.Text = "Username:"
        '
        'txtWebServiceUserName
        '
        Me.txtWebServiceUserName.Location = New System.Drawing.Point(230, 135)
        Me.txtWebServiceUserName.Name = "txtWebServiceUserName"
        Me.txtWebServiceUserName.Size = New System.Drawing.Size(410, 29)
        Me.txtWebServiceUserName.TabIndex = 2
        '
        'lblWebServicePassword
        '
        Me.lblWebServicePassword.AutoSize = True
        Me.lblWebServicePassword.Location = New System.Drawing.Point(20, 188)
        Me.lblWebServicePassword.Name = "lblWebServicePassword"
        Me.lblWebServicePassword.Size = New System.Drawing.Size(120, 24)
        Me.lblWebServicePassword.TabIndex = 12
        Me.lblWebServicePassword.Text = "Password:"
        '
        'txtWebServicePassword
        '
        Me.txtWebServicePassword.Location = New System.Drawing.Point(230, 185)
        Me.txtWebServicePassword.Name = "txtWebServicePassword"
        Me.txtWebServicePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtWebServicePassword.Size = New System.Drawing.Size(410, 29)
        Me.txtWebServicePassword.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSave.Location = New System.Drawing.Point(300, 280)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(185, 67)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(498, 280)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(185, 67)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        '
        'frmTabletSyncDataSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(700, 365)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grpSync)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTabletSyncDataSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sync Settings"
        Me.grpSync.ResumeLayout(False)
        Me.grpSync.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpSync As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoSync As System.Windows.Forms.CheckBox
    Friend WithEvents lblWebServiceURI As System.Windows.Forms.Label
    Friend WithEvents txtWebServiceURI As System.Windows.Forms.TextBox
    Friend WithEvents lblWebServiceUserName As System.Windows.Forms.Label
    Friend WithEvents txtWebServiceUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblWebServicePassword As System.Windows.Forms.Label
    Friend WithEvents txtWebServicePassword As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
