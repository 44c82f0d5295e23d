<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeypadNumeric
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
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.but7 = New System.Windows.Forms.Button()
        Me.but8 = New System.Windows.Forms.Button()
        Me.but9 = New System.Windows.Forms.Button()
        Me.but4 = New System.Windows.Forms.Button()
        Me.but5 = New System.Windows.Forms.Button()
        Me.but6 = New System.Windows.Forms.Button()
        Me.but1 = New System.Windows.Forms.Button()
        Me.but2 = New System.Windows.Forms.Button()
        Me.but3 = New System.Windows.Forms.Button()
        Me.butMinus = New System.Windows.Forms.Button()
        Me.but0 = New System.Windows.Forms.Button()
        Me.butPoint = New System.Windows.Forms.Button()
        Me.butBackspace = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.butOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPrompt
        '
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.Location = New System.Drawing.Point(7, 13)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(356, 32)
        Me.lblPrompt.TabIndex = 20
        Me.lblPrompt.Text = "Enter number:"
        '
        'txtText
        '
        Me.txtText.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtText.Location = New System.Drawing.Point(7, 49)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(356, 44)
        Me.txtText.TabIndex = 0
        '
        'but7
        '
        Me.but7.Location = New System.Drawing.Point(7, 100)
        Me.but7.Margin = New System.Windows.Forms.Padding(0)
        Me.but7.Name = "but7"
        Me.but7.Size = New System.Drawing.Size(76, 72)
        Me.but7.TabIndex = 1
        Me.but7.Text = "7"
        '
        'but8
        '
        Me.but8.Location = New System.Drawing.Point(87, 100)
        Me.but8.Margin = New System.Windows.Forms.Padding(0)
        Me.but8.Name = "but8"
        Me.but8.Size = New System.Drawing.Size(76, 72)
        Me.but8.TabIndex = 2
        Me.but8.Text = "8"
        '
        'but9
        '
        Me.but9.Location = New System.Drawing.Point(167, 100)
        Me.but9.Margin = New System.Windows.Forms.Padding(0)
        Me.but9.Name = "but9"
        Me.but9.Size = New System.Drawing.Size(76, 72)
        Me.but9.TabIndex = 3
        Me.but9.Text = "9"
        '
        'but4
        '
        Me.but4.Location = New System.Drawing.Point(7, 176)
        Me.but4.Margin = New System.Windows.Forms.Padding(0)
        Me.but4.Name = "but4"
        Me.but4.Size = New System.Drawing.Size(76, 72)
        Me.but4.TabIndex = 4
        Me.but4.Text = "4"
        '
        'but5
        '
        Me.but5.Location = New System.Drawing.Point(87, 176)
        Me.but5.Margin = New System.Windows.Forms.Padding(0)
        Me.but5.Name = "but5"
        Me.but5.Size = New System.Drawing.Size(76, 72)
        Me.but5.TabIndex = 5
        Me.but5.Text = "5"
        '
        'but6
        '
        Me.but6.Location = New System.Drawing.Point(167, 176)
        Me.but6.Margin = New System.Windows.Forms.Padding(0)
        Me.but6.Name = "but6"
        Me.but6.Size = New System.Drawing.Size(76, 72)
        Me.but6.TabIndex = 6
        Me.but6.Text = "6"
        '
        'but1
        '
        Me.but1.Location = New System.Drawing.Point(7, 252)
        Me.but1.Margin = New System.Windows.Forms.Padding(0)
        Me.but1.Name = "but1"
        Me.but1.Size = New System.Drawing.Size(76, 72)
        Me.but1.TabIndex = 7
        Me.but1.Text = "1"
        '
        'but2
        '
        Me.but2.Location = New System.Drawing.Point(87, 252)
        Me.but2.Margin = New System.Windows.Forms.Padding(0)
        Me.but2.Name = "but2"
        Me.but2.Size = New System.Drawing.Size(76, 72)
        Me.but2.TabIndex = 8
        Me.but2.Text = "2"
        '
        'but3
        '
        Me.but3.Location = New System.Drawing.Point(167, 252)
        Me.but3.Margin = New System.Windows.Forms.Padding(0)
        Me.but3.Name = "but3"
        Me.but3.Size = New System.Drawing.Size(76, 72)
        Me.but3.TabIndex = 9
        Me.but3.Text = "3"
        '
        'butMinus
        '
        Me.butMinus.Location = New System.Drawing.Point(7, 328)
        Me.butMinus.Margin = New System.Windows.Forms.Padding(0)
        Me.butMinus.Name = "butMinus"
        Me.butMinus.Size = New System.Drawing.Size(76, 72)
        Me.butMinus.TabIndex = 10
        Me.butMinus.Text = "-"
        '
        'but0
        '
        Me.but0.Location = New System.Drawing.Point(87, 328)
        Me.but0.Margin = New System.Windows.Forms.Padding(0)
        Me.but0.Name = "but0"
        Me.but0.Size = New System.Drawing.Size(76, 72)
        Me.but0.TabIndex = 11
        Me.but0.Text = "0"
        '
        'butPoint
        '
        Me.butPoint.Location = New System.Drawing.Point(167, 328)
        Me.butPoint.Margin = New System.Windows.Forms.Padding(0)
        Me.butPoint.Name = "butPoint"
        Me.butPoint.Size = New System.Drawing.Size(76, 72)
        Me.butPoint.TabIndex = 12
        Me.butPoint.Text = "."
        '
        'butBackspace
        '
        Me.butBackspace.Location = New System.Drawing.Point(247, 100)
        Me.butBackspace.Margin = New System.Windows.Forms.Padding(0)
        Me.butBackspace.Name = "butBackspace"
        Me.butBackspace.Size = New System.Drawing.Size(116, 72)
        Me.butBackspace.TabIndex = 13
        Me.butBackspace.Text = "Back"
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(247, 176)
        Me.butCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(116, 72)
        Me.butCancel.TabIndex = 14
        Me.butCancel.Text = "Cancel"
        '
        'butOK
        '
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOK.Location = New System.Drawing.Point(247, 252)
        Me.butOK.Margin = New System.Windows.Forms.Padding(0)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(116, 148)
        Me.butOK.TabIndex = 15
        Me.butOK.Text = "OK"
        '
        'frmKeypadNumeric
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(370, 407)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.but7)
        Me.Controls.Add(Me.but8)
        Me.Controls.Add(Me.but9)
        Me.Controls.Add(Me.but4)
        Me.Controls.Add(Me.but5)
        Me.Controls.Add(Me.but6)
        Me.Controls.Add(Me.but1)
        Me.Controls.Add(Me.but2)
        Me.Controls.Add(Me.but3)
        Me.Controls.Add(Me.butMinus)
        Me.Controls.Add(Me.but0)
        Me.Controls.Add(Me.butPoint)
        Me.Controls.Add(Me.butBackspace)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeypadNumeric"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Keypad"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents but7 As System.Windows.Forms.Button
    Friend WithEvents but8 As System.Windows.Forms.Button
    Friend WithEvents but9 As System.Windows.Forms.Button
    Friend WithEvents but4 As System.Windows.Forms.Button
    Friend WithEvents but5 As System.Windows.Forms.Button
    Friend WithEvents but6 As System.Windows.Forms.Button
    Friend WithEvents but1 As System.Windows.Forms.Button
    Friend WithEvents but2 As System.Windows.Forms.Button
    Friend WithEvents but3 As System.Windows.Forms.Button
    Friend WithEvents butMinus As System.Windows.Forms.Button
    Friend WithEvents but0 As System.Windows.Forms.Button
    Friend WithEvents butPoint As System.Windows.Forms.Button
    Friend WithEvents butBackspace As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butOK As System.Windows.Forms.Button
End Class
