<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTabletCoatingBodyP5
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.gbBody = New System.Windows.Forms.GroupBox
        Me.btnSelectStartTime = New System.Windows.Forms.Button
        Me.btnSelectFinishTime = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboStartHour = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboStartMin = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboFinishHour = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboFinishMin = New System.Windows.Forms.ComboBox
        Me.gbBody.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbBody
        '
        Me.gbBody.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBody.Controls.Add(Me.btnSelectStartTime)
        Me.gbBody.Controls.Add(Me.btnSelectFinishTime)
        Me.gbBody.Controls.Add(Me.Label5)
        Me.gbBody.Controls.Add(Me.cboStartHour)
        Me.gbBody.Controls.Add(Me.Label1)
        Me.gbBody.Controls.Add(Me.cboStartMin)
        Me.gbBody.Controls.Add(Me.Label12)
        Me.gbBody.Controls.Add(Me.cboFinishHour)
        Me.gbBody.Controls.Add(Me.Label13)
        Me.gbBody.Controls.Add(Me.cboFinishMin)
        Me.gbBody.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbBody.Location = New System.Drawing.Point(0, 5)
        Me.gbBody.Name = "gbBody"
        Me.gbBody.Size = New System.Drawing.Size(879, 420)
        Me.gbBody.TabIndex = 19
        Me.gbBody.TabStop = False
        Me.gbBody.Text = "Second Coat Painting"
        '
        'btnSelectStartTime
        '
        Me.btnSelectStartTime.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSelectStartTime.ForeColor = System.Drawing.Color.Black
        Me.btnSelectStartTime.Location = New System.Drawing.Point(470, 14)
        Me.btnSelectStartTime.Name = "btnSelectStartTime"
        Me.btnSelectStartTime.Size = New System.Drawing.Size(144, 67)
        Me.btnSelectStartTime.TabIndex = 84
        Me.btnSelectStartTime.Text = "Select Current Time"
        Me.btnSelectStartTime.UseVisualStyleBackColor = False
        '
        'btnSelectFinishTime
        '
        Me.btnSelectFinishTime.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSelectFinishTime.ForeColor = System.Drawing.Color.Black
        Me.btnSelectFinishTime.Location = New System.Drawing.Point(470, 91)
        Me.btnSelectFinishTime.Name = "btnSelectFinishTime"
        Me.btnSelectFinishTime.Size = New System.Drawing.Size(144, 67)
        Me.btnSelectFinishTime.TabIndex = 85
        Me.btnSelectFinishTime.Text = "Select Current Time"
        Me.btnSelectFinishTime.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(19, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(193, 24)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Time Painting Started:"
        '
        'cboStartHour
        '
        Me.cboStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartHour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboStartHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboStartHour.FormattingEnabled = True
        Me.cboStartHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cboStartHour.Location = New System.Drawing.Point(255, 32)
        Me.cboStartHour.Name = "cboStartHour"
        Me.cboStartHour.Size = New System.Drawing.Size(89, 32)
        Me.cboStartHour.TabIndex = 59
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(350, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 24)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = ":"
        '
        'cboStartMin
        '
        Me.cboStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboStartMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboStartMin.FormattingEnabled = True
        Me.cboStartMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cboStartMin.Location = New System.Drawing.Point(371, 32)
        Me.cboStartMin.Name = "cboStartMin"
        Me.cboStartMin.Size = New System.Drawing.Size(89, 32)
        Me.cboStartMin.TabIndex = 60
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(19, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(214, 24)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Time Painting Complete:"
        '
        'cboFinishHour
        '
        Me.cboFinishHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinishHour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboFinishHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboFinishHour.FormattingEnabled = True
        Me.cboFinishHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cboFinishHour.Location = New System.Drawing.Point(255, 109)
        Me.cboFinishHour.Name = "cboFinishHour"
        Me.cboFinishHour.Size = New System.Drawing.Size(89, 32)
        Me.cboFinishHour.TabIndex = 74
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(350, 112)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 24)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = ":"
        '
        'cboFinishMin
        '
        Me.cboFinishMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinishMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboFinishMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboFinishMin.FormattingEnabled = True
        Me.cboFinishMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cboFinishMin.Location = New System.Drawing.Point(371, 109)
        Me.cboFinishMin.Name = "cboFinishMin"
        Me.cboFinishMin.Size = New System.Drawing.Size(89, 32)
        Me.cboFinishMin.TabIndex = 75
        '
        'ucTabletCoatingBodyP5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.gbBody)
        Me.Name = "ucTabletCoatingBodyP5"
        Me.Size = New System.Drawing.Size(879, 430)
        Me.gbBody.ResumeLayout(False)
        Me.gbBody.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbBody As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectStartTime As System.Windows.Forms.Button
    Friend WithEvents btnSelectFinishTime As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboFinishHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboFinishMin As System.Windows.Forms.ComboBox

End Class
