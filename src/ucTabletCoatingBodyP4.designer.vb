<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTabletCoatingBodyP4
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
        Me.btnWeatherRecTime = New System.Windows.Forms.Button
        Me.btnSelectStartTime = New System.Windows.Forms.Button
        Me.btnSelectFinishTime = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboFinishMin = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboFinishHour = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtTempOfSteel = New System.Windows.Forms.TextBox
        Me.txtRelativeHumidity = New System.Windows.Forms.TextBox
        Me.txtDewPoint = New System.Windows.Forms.TextBox
        Me.txtWetBulbTemp = New System.Windows.Forms.TextBox
        Me.txtDryBulbTemp = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboWeatherRecMin = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboWeatherRecHour = New System.Windows.Forms.ComboBox
        Me.cboStartMin = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cboStartHour = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.gbBody.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbBody
        '
        Me.gbBody.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBody.Controls.Add(Me.btnWeatherRecTime)
        Me.gbBody.Controls.Add(Me.btnSelectStartTime)
        Me.gbBody.Controls.Add(Me.btnSelectFinishTime)
        Me.gbBody.Controls.Add(Me.Label14)
        Me.gbBody.Controls.Add(Me.Label9)
        Me.gbBody.Controls.Add(Me.Label7)
        Me.gbBody.Controls.Add(Me.Label4)
        Me.gbBody.Controls.Add(Me.Label8)
        Me.gbBody.Controls.Add(Me.cboFinishMin)
        Me.gbBody.Controls.Add(Me.Label18)
        Me.gbBody.Controls.Add(Me.cboFinishHour)
        Me.gbBody.Controls.Add(Me.Label1)
        Me.gbBody.Controls.Add(Me.Label13)
        Me.gbBody.Controls.Add(Me.txtTempOfSteel)
        Me.gbBody.Controls.Add(Me.txtRelativeHumidity)
        Me.gbBody.Controls.Add(Me.txtDewPoint)
        Me.gbBody.Controls.Add(Me.txtWetBulbTemp)
        Me.gbBody.Controls.Add(Me.txtDryBulbTemp)
        Me.gbBody.Controls.Add(Me.Label12)
        Me.gbBody.Controls.Add(Me.Label6)
        Me.gbBody.Controls.Add(Me.Label3)
        Me.gbBody.Controls.Add(Me.Label11)
        Me.gbBody.Controls.Add(Me.Label10)
        Me.gbBody.Controls.Add(Me.cboWeatherRecMin)
        Me.gbBody.Controls.Add(Me.Label2)
        Me.gbBody.Controls.Add(Me.cboWeatherRecHour)
        Me.gbBody.Controls.Add(Me.cboStartMin)
        Me.gbBody.Controls.Add(Me.Label17)
        Me.gbBody.Controls.Add(Me.cboStartHour)
        Me.gbBody.Controls.Add(Me.Label16)
        Me.gbBody.Controls.Add(Me.Label5)
        Me.gbBody.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbBody.Location = New System.Drawing.Point(0, 5)
        Me.gbBody.Name = "gbBody"
        Me.gbBody.Size = New System.Drawing.Size(879, 420)
        Me.gbBody.TabIndex = 19
        Me.gbBody.TabStop = False
        Me.gbBody.Text = "First Coat Painting"
        '
        'btnWeatherRecTime
        '
        Me.btnWeatherRecTime.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnWeatherRecTime.ForeColor = System.Drawing.Color.Black
        Me.btnWeatherRecTime.Location = New System.Drawing.Point(470, 11)
        Me.btnWeatherRecTime.Name = "btnWeatherRecTime"
        Me.btnWeatherRecTime.Size = New System.Drawing.Size(144, 67)
        Me.btnWeatherRecTime.TabIndex = 84
        Me.btnWeatherRecTime.Text = "Select Current Time"
        Me.btnWeatherRecTime.UseVisualStyleBackColor = False
        '
        'btnSelectStartTime
        '
        Me.btnSelectStartTime.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSelectStartTime.ForeColor = System.Drawing.Color.Black
        Me.btnSelectStartTime.Location = New System.Drawing.Point(470, 270)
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
        Me.btnSelectFinishTime.Location = New System.Drawing.Point(470, 347)
        Me.btnSelectFinishTime.Name = "btnSelectFinishTime"
        Me.btnSelectFinishTime.Size = New System.Drawing.Size(144, 67)
        Me.btnSelectFinishTime.TabIndex = 85
        Me.btnSelectFinishTime.Text = "Select Current Time"
        Me.btnSelectFinishTime.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(466, 233)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 24)
        Me.Label14.TabIndex = 79
        Me.Label14.Text = "(°C)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(466, 200)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 24)
        Me.Label9.TabIndex = 79
        Me.Label9.Text = "(°C)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(466, 165)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 24)
        Me.Label7.TabIndex = 79
        Me.Label7.Text = "(%)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(466, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 24)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "(°C)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(466, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 24)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "(°C)"
        '
        'cboFinishMin
        '
        Me.cboFinishMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinishMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboFinishMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboFinishMin.FormattingEnabled = True
        Me.cboFinishMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cboFinishMin.Location = New System.Drawing.Point(371, 365)
        Me.cboFinishMin.Name = "cboFinishMin"
        Me.cboFinishMin.Size = New System.Drawing.Size(89, 32)
        Me.cboFinishMin.TabIndex = 75
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(350, 31)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 24)
        Me.Label18.TabIndex = 73
        Me.Label18.Text = ":"
        '
        'cboFinishHour
        '
        Me.cboFinishHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinishHour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboFinishHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboFinishHour.FormattingEnabled = True
        Me.cboFinishHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cboFinishHour.Location = New System.Drawing.Point(255, 365)
        Me.cboFinishHour.Name = "cboFinishHour"
        Me.cboFinishHour.Size = New System.Drawing.Size(89, 32)
        Me.cboFinishHour.TabIndex = 74
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(350, 291)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 24)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = ":"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(350, 371)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 24)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = ":"
        '
        'txtTempOfSteel
        '
        Me.txtTempOfSteel.Location = New System.Drawing.Point(255, 232)
        Me.txtTempOfSteel.Name = "txtTempOfSteel"
        Me.txtTempOfSteel.Size = New System.Drawing.Size(205, 29)
        Me.txtTempOfSteel.TabIndex = 68
        '
        'txtRelativeHumidity
        '
        Me.txtRelativeHumidity.Location = New System.Drawing.Point(255, 162)
        Me.txtRelativeHumidity.Name = "txtRelativeHumidity"
        Me.txtRelativeHumidity.Size = New System.Drawing.Size(205, 29)
        Me.txtRelativeHumidity.TabIndex = 69
        '
        'txtDewPoint
        '
        Me.txtDewPoint.Location = New System.Drawing.Point(255, 197)
        Me.txtDewPoint.Name = "txtDewPoint"
        Me.txtDewPoint.Size = New System.Drawing.Size(205, 29)
        Me.txtDewPoint.TabIndex = 70
        '
        'txtWetBulbTemp
        '
        Me.txtWetBulbTemp.Location = New System.Drawing.Point(255, 127)
        Me.txtWetBulbTemp.Name = "txtWetBulbTemp"
        Me.txtWetBulbTemp.Size = New System.Drawing.Size(205, 29)
        Me.txtWetBulbTemp.TabIndex = 71
        '
        'txtDryBulbTemp
        '
        Me.txtDryBulbTemp.Location = New System.Drawing.Point(255, 92)
        Me.txtDryBulbTemp.Name = "txtDryBulbTemp"
        Me.txtDryBulbTemp.Size = New System.Drawing.Size(205, 29)
        Me.txtDryBulbTemp.TabIndex = 72
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(19, 368)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(216, 24)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "Time Painting Complete:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(19, 235)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(205, 24)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "Surface Temp Of Steel:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(19, 165)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 24)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Relative Humidity:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(19, 202)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 24)
        Me.Label11.TabIndex = 65
        Me.Label11.Text = "Dew Point:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(19, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(146, 24)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Wet Bulb Temp:"
        '
        'cboWeatherRecMin
        '
        Me.cboWeatherRecMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeatherRecMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboWeatherRecMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboWeatherRecMin.FormattingEnabled = True
        Me.cboWeatherRecMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cboWeatherRecMin.Location = New System.Drawing.Point(371, 28)
        Me.cboWeatherRecMin.Name = "cboWeatherRecMin"
        Me.cboWeatherRecMin.Size = New System.Drawing.Size(89, 32)
        Me.cboWeatherRecMin.TabIndex = 60
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(19, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(141, 24)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Dry Bulb Temp:"
        '
        'cboWeatherRecHour
        '
        Me.cboWeatherRecHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeatherRecHour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboWeatherRecHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboWeatherRecHour.FormattingEnabled = True
        Me.cboWeatherRecHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cboWeatherRecHour.Location = New System.Drawing.Point(255, 28)
        Me.cboWeatherRecHour.Name = "cboWeatherRecHour"
        Me.cboWeatherRecHour.Size = New System.Drawing.Size(89, 32)
        Me.cboWeatherRecHour.TabIndex = 59
        '
        'cboStartMin
        '
        Me.cboStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboStartMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboStartMin.FormattingEnabled = True
        Me.cboStartMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cboStartMin.Location = New System.Drawing.Point(371, 288)
        Me.cboStartMin.Name = "cboStartMin"
        Me.cboStartMin.Size = New System.Drawing.Size(89, 32)
        Me.cboStartMin.TabIndex = 60
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(322, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 24)
        Me.Label17.TabIndex = 58
        Me.Label17.Text = ":"
        '
        'cboStartHour
        '
        Me.cboStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartHour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboStartHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboStartHour.FormattingEnabled = True
        Me.cboStartHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cboStartHour.Location = New System.Drawing.Point(255, 288)
        Me.cboStartHour.Name = "cboStartHour"
        Me.cboStartHour.Size = New System.Drawing.Size(89, 32)
        Me.cboStartHour.TabIndex = 59
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(19, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(223, 24)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Time Weather Recorded:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(19, 291)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(193, 24)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Time Painting Started:"
        '
        'frmTabletCoatingBodyP4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.gbBody)
        Me.Name = "frmTabletCoatingBodyP4"
        Me.Size = New System.Drawing.Size(879, 430)
        Me.gbBody.ResumeLayout(False)
        Me.gbBody.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbBody As System.Windows.Forms.GroupBox
    Friend WithEvents cboFinishMin As System.Windows.Forms.ComboBox
    Friend WithEvents cboFinishHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTempOfSteel As System.Windows.Forms.TextBox
    Friend WithEvents txtRelativeHumidity As System.Windows.Forms.TextBox
    Friend WithEvents txtDewPoint As System.Windows.Forms.TextBox
    Friend WithEvents txtWetBulbTemp As System.Windows.Forms.TextBox
    Friend WithEvents txtDryBulbTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboWeatherRecMin As System.Windows.Forms.ComboBox
    Friend WithEvents cboWeatherRecHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnSelectStartTime As System.Windows.Forms.Button
    Friend WithEvents btnSelectFinishTime As System.Windows.Forms.Button
    Friend WithEvents btnWeatherRecTime As System.Windows.Forms.Button

End Class
