<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTabletCoatingBodyP2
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
    	Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    	Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
    	Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
    	Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    	Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
    	Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
    	Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
    	Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    	Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
    	Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
    	Me.GroupBox2 = New System.Windows.Forms.GroupBox
    	Me.btnSelectFinishTime = New System.Windows.Forms.Button
    	Me.btnSelectStartTime = New System.Windows.Forms.Button
    	Me.cboActualCleanliness = New Infragistics.Win.UltraWinEditors.UltraComboEditor
    	Me.cboMethod = New Infragistics.Win.UltraWinEditors.UltraComboEditor
    	Me.cboProfileTestEquip = New Infragistics.Win.UltraWinEditors.UltraComboEditor
    	Me.Label17 = New System.Windows.Forms.Label
    	Me.Label18 = New System.Windows.Forms.Label
    	Me.Label16 = New System.Windows.Forms.Label
    	Me.Label22 = New System.Windows.Forms.Label
    	Me.Label20 = New System.Windows.Forms.Label
    	Me.Label23 = New System.Windows.Forms.Label
    	Me.Label14 = New System.Windows.Forms.Label
    	Me.cboFinishMin = New System.Windows.Forms.ComboBox
    	Me.cboFinishHour = New System.Windows.Forms.ComboBox
    	Me.cboStartMin = New System.Windows.Forms.ComboBox
    	Me.cboStartHour = New System.Windows.Forms.ComboBox
    	Me.txtMethodOther = New System.Windows.Forms.TextBox
    	Me.Label13 = New System.Windows.Forms.Label
    	Me.txtAbrasiveSize = New System.Windows.Forms.TextBox
    	Me.Label15 = New System.Windows.Forms.Label
    	Me.txtTempOfSteel = New System.Windows.Forms.TextBox
    	Me.txtRelativeHumidity = New System.Windows.Forms.TextBox
    	Me.txtDewPoint = New System.Windows.Forms.TextBox
    	Me.txtWetBulbTemp = New System.Windows.Forms.TextBox
    	Me.txtDryBulbTemp = New System.Windows.Forms.TextBox
    	Me.txtSpecifiedProfile = New System.Windows.Forms.TextBox
    	Me.Label12 = New System.Windows.Forms.Label
    	Me.Label6 = New System.Windows.Forms.Label
    	Me.Label5 = New System.Windows.Forms.Label
    	Me.Label3 = New System.Windows.Forms.Label
    	Me.Label9 = New System.Windows.Forms.Label
    	Me.Label11 = New System.Windows.Forms.Label
    	Me.txtActualProfile = New System.Windows.Forms.TextBox
    	Me.txtActualCleanlinessOther = New System.Windows.Forms.TextBox
    	Me.txtSpecifiedCleanliness = New System.Windows.Forms.TextBox
    	Me.Label21 = New System.Windows.Forms.Label
    	Me.Label10 = New System.Windows.Forms.Label
    	Me.Label8 = New System.Windows.Forms.Label
    	Me.Label2 = New System.Windows.Forms.Label
    	Me.Label4 = New System.Windows.Forms.Label
    	Me.Label7 = New System.Windows.Forms.Label
    	Me.Label19 = New System.Windows.Forms.Label
    	Me.Label1 = New System.Windows.Forms.Label
    	Me.GroupBox2.SuspendLayout()
    	CType(Me.cboActualCleanliness, System.ComponentModel.ISupportInitialize).BeginInit()
    	CType(Me.cboMethod, System.ComponentModel.ISupportInitialize).BeginInit()
    	CType(Me.cboProfileTestEquip, System.ComponentModel.ISupportInitialize).BeginInit()
    	Me.SuspendLayout()
    	'
    	'GroupBox2
    	'
    	Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
    	            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    	Me.GroupBox2.Controls.Add(Me.btnSelectFinishTime)
    	Me.GroupBox2.Controls.Add(Me.btnSelectStartTime)
    	Me.GroupBox2.Controls.Add(Me.cboActualCleanliness)
    	Me.GroupBox2.Controls.Add(Me.cboMethod)
    	Me.GroupBox2.Controls.Add(Me.cboProfileTestEquip)
    	Me.GroupBox2.Controls.Add(Me.Label17)
    	Me.GroupBox2.Controls.Add(Me.Label18)
    	Me.GroupBox2.Controls.Add(Me.Label16)
    	Me.GroupBox2.Controls.Add(Me.Label22)
    	Me.GroupBox2.Controls.Add(Me.Label20)
    	Me.GroupBox2.Controls.Add(Me.Label23)
    	Me.GroupBox2.Controls.Add(Me.Label14)
    	Me.GroupBox2.Controls.Add(Me.cboFinishMin)
    	Me.GroupBox2.Controls.Add(Me.cboFinishHour)
    	Me.GroupBox2.Controls.Add(Me.cboStartMin)
    	Me.GroupBox2.Controls.Add(Me.cboStartHour)
    	Me.GroupBox2.Controls.Add(Me.txtMethodOther)
    	Me.GroupBox2.Controls.Add(Me.Label13)
    	Me.GroupBox2.Controls.Add(Me.txtAbrasiveSize)
    	Me.GroupBox2.Controls.Add(Me.Label15)
    	Me.GroupBox2.Controls.Add(Me.txtTempOfSteel)
    	Me.GroupBox2.Controls.Add(Me.txtRelativeHumidity)
    	Me.GroupBox2.Controls.Add(Me.txtDewPoint)
    	Me.GroupBox2.Controls.Add(Me.txtWetBulbTemp)
    	Me.GroupBox2.Controls.Add(Me.txtDryBulbTemp)
    	Me.GroupBox2.Controls.Add(Me.txtSpecifiedProfile)
    	Me.GroupBox2.Controls.Add(Me.Label12)
    	Me.GroupBox2.Controls.Add(Me.Label6)
    	Me.GroupBox2.Controls.Add(Me.Label5)
    	Me.GroupBox2.Controls.Add(Me.Label3)
    	Me.GroupBox2.Controls.Add(Me.Label9)
    	Me.GroupBox2.Controls.Add(Me.Label11)
    	Me.GroupBox2.Controls.Add(Me.txtActualProfile)
    	Me.GroupBox2.Controls.Add(Me.txtActualCleanlinessOther)
    	Me.GroupBox2.Controls.Add(Me.txtSpecifiedCleanliness)
    	Me.GroupBox2.Controls.Add(Me.Label21)
    	Me.GroupBox2.Controls.Add(Me.Label10)
    	Me.GroupBox2.Controls.Add(Me.Label8)
    	Me.GroupBox2.Controls.Add(Me.Label2)
    	Me.GroupBox2.Controls.Add(Me.Label4)
    	Me.GroupBox2.Controls.Add(Me.Label7)
    	Me.GroupBox2.Controls.Add(Me.Label19)
    	Me.GroupBox2.Controls.Add(Me.Label1)
    	Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    	Me.GroupBox2.Location = New System.Drawing.Point(0, 5)
    	Me.GroupBox2.Name = "GroupBox2"
    	Me.GroupBox2.Size = New System.Drawing.Size(879, 420)
    	Me.GroupBox2.TabIndex = 19
    	Me.GroupBox2.TabStop = False
    	Me.GroupBox2.Text = "Surface Preparation"
    	'
    	'btnSelectFinishTime
    	'
    	Me.btnSelectFinishTime.BackColor = System.Drawing.SystemColors.MenuHighlight
    	Me.btnSelectFinishTime.ForeColor = System.Drawing.Color.Black
    	Me.btnSelectFinishTime.Location = New System.Drawing.Point(666, 349)
    	Me.btnSelectFinishTime.Name = "btnSelectFinishTime"
    	Me.btnSelectFinishTime.Size = New System.Drawing.Size(144, 67)
    	Me.btnSelectFinishTime.TabIndex = 85
    	Me.btnSelectFinishTime.Text = "Select Current Time"
    	Me.btnSelectFinishTime.UseVisualStyleBackColor = False
    	'
    	'btnSelectStartTime
    	'
    	Me.btnSelectStartTime.BackColor = System.Drawing.SystemColors.MenuHighlight
    	Me.btnSelectStartTime.ForeColor = System.Drawing.Color.Black
    	Me.btnSelectStartTime.Location = New System.Drawing.Point(262, 62)
    	Me.btnSelectStartTime.Name = "btnSelectStartTime"
    	Me.btnSelectStartTime.Size = New System.Drawing.Size(144, 67)
    	Me.btnSelectStartTime.TabIndex = 84
    	Me.btnSelectStartTime.Text = "Select Current Time"
    	Me.btnSelectStartTime.UseVisualStyleBackColor = False
    	'
    	'cboActualCleanliness
    	'
    	Me.cboActualCleanliness.DropDownListWidth = 300
    	Me.cboActualCleanliness.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
    	Appearance3.FontData.SizeInPoints = 30.0!
    	Me.cboActualCleanliness.ItemAppearance = Appearance3
    	ValueListItem1.DataValue = "SA 2 1/2"
    	ValueListItem1.DisplayText = "SA 2 1/2"
    	ValueListItem2.DataValue = "Other"
    	ValueListItem2.DisplayText = "Other"
    	Me.cboActualCleanliness.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
    	Me.cboActualCleanliness.Location = New System.Drawing.Point(666, 134)
    	Me.cboActualCleanliness.Name = "cboActualCleanliness"
    	Me.cboActualCleanliness.Size = New System.Drawing.Size(202, 31)
    	Me.cboActualCleanliness.TabIndex = 69
    	'
    	'cboMethod
    	'
    	Me.cboMethod.DropDownListWidth = 300
    	Me.cboMethod.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
    	Appearance4.FontData.SizeInPoints = 30.0!
    	Me.cboMethod.ItemAppearance = Appearance4
    	ValueListItem3.DataValue = "Bristle Blast"
    	ValueListItem3.DisplayText = "Bristle Blast"
    	ValueListItem4.DataValue = "Shot Blast"
    	ValueListItem4.DisplayText = "Shot Blast"
    	ValueListItem5.DataValue = "Other"
    	ValueListItem5.DisplayText = "Other"
    	Me.cboMethod.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4, ValueListItem5})
    	Me.cboMethod.Location = New System.Drawing.Point(666, 25)
    	Me.cboMethod.Name = "cboMethod"
    	Me.cboMethod.Size = New System.Drawing.Size(202, 31)
    	Me.cboMethod.TabIndex = 68
    	'
    	'cboProfileTestEquip
    	'
    	Me.cboProfileTestEquip.DropDownListWidth = 400
    	Me.cboProfileTestEquip.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
    	Appearance5.FontData.SizeInPoints = 30.0!
    	Me.cboProfileTestEquip.ItemAppearance = Appearance5
    	ValueListItem6.DataValue = "Test Gear No1"
    	ValueListItem6.DisplayText = "Test Gear No1"
    	ValueListItem7.DataValue = "Test Gear No2"
    	ValueListItem7.DisplayText = "Test Gear No2"
    	Me.cboProfileTestEquip.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem6, ValueListItem7})
    	Me.cboProfileTestEquip.Location = New System.Drawing.Point(262, 241)
    	Me.cboProfileTestEquip.Name = "cboProfileTestEquip"
    	Me.cboProfileTestEquip.Size = New System.Drawing.Size(174, 31)
    	Me.cboProfileTestEquip.TabIndex = 67
    	'
    	'Label17
    	'
    	Me.Label17.AutoSize = True
    	Me.Label17.ForeColor = System.Drawing.Color.Black
    	Me.Label17.Location = New System.Drawing.Point(438, 384)
    	Me.Label17.Name = "Label17"
    	Me.Label17.Size = New System.Drawing.Size(41, 24)
    	Me.Label17.TabIndex = 65
    	Me.Label17.Text = "(°C)"
    	'
    	'Label18
    	'
    	Me.Label18.AutoSize = True
    	Me.Label18.ForeColor = System.Drawing.Color.Black
    	Me.Label18.Location = New System.Drawing.Point(438, 314)
    	Me.Label18.Name = "Label18"
    	Me.Label18.Size = New System.Drawing.Size(37, 24)
    	Me.Label18.TabIndex = 65
    	Me.Label18.Text = "(%)"
    	'
    	'Label16
    	'
    	Me.Label16.AutoSize = True
    	Me.Label16.ForeColor = System.Drawing.Color.Black
    	Me.Label16.Location = New System.Drawing.Point(438, 349)
    	Me.Label16.Name = "Label16"
    	Me.Label16.Size = New System.Drawing.Size(41, 24)
    	Me.Label16.TabIndex = 65
    	Me.Label16.Text = "(°C)"
    	'
    	'Label22
    	'
    	Me.Label22.AutoSize = True
    	Me.Label22.ForeColor = System.Drawing.Color.Black
    	Me.Label22.Location = New System.Drawing.Point(821, 210)
    	Me.Label22.Name = "Label22"
    	Me.Label22.Size = New System.Drawing.Size(47, 24)
    	Me.Label22.TabIndex = 65
    	Me.Label22.Text = "(µm)"
    	'
    	'Label20
    	'
    	Me.Label20.AutoSize = True
    	Me.Label20.ForeColor = System.Drawing.Color.Black
    	Me.Label20.Location = New System.Drawing.Point(438, 210)
    	Me.Label20.Name = "Label20"
    	Me.Label20.Size = New System.Drawing.Size(47, 24)
    	Me.Label20.TabIndex = 65
    	Me.Label20.Text = "(µm)"
    	'
    	'Label23
    	'
    	Me.Label23.AutoSize = True
    	Me.Label23.ForeColor = System.Drawing.Color.Black
    	Me.Label23.Location = New System.Drawing.Point(821, 280)
    	Me.Label23.Name = "Label23"
    	Me.Label23.Size = New System.Drawing.Size(41, 24)
    	Me.Label23.TabIndex = 65
    	Me.Label23.Text = "(°C)"
    	'
    	'Label14
    	'
    	Me.Label14.AutoSize = True
    	Me.Label14.ForeColor = System.Drawing.Color.Black
    	Me.Label14.Location = New System.Drawing.Point(438, 280)
    	Me.Label14.Name = "Label14"
    	Me.Label14.Size = New System.Drawing.Size(41, 24)
    	Me.Label14.TabIndex = 65
    	Me.Label14.Text = "(°C)"
    	'
    	'cboFinishMin
    	'
    	Me.cboFinishMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    	Me.cboFinishMin.FlatStyle = System.Windows.Forms.FlatStyle.System
    	Me.cboFinishMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
    	Me.cboFinishMin.FormattingEnabled = True
    	Me.cboFinishMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
    	Me.cboFinishMin.Location = New System.Drawing.Point(779, 311)
    	Me.cboFinishMin.Name = "cboFinishMin"
    	Me.cboFinishMin.Size = New System.Drawing.Size(89, 32)
    	Me.cboFinishMin.TabIndex = 60
    	'
    	'cboFinishHour
    	'
    	Me.cboFinishHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    	Me.cboFinishHour.FlatStyle = System.Windows.Forms.FlatStyle.System
    	Me.cboFinishHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
    	Me.cboFinishHour.FormattingEnabled = True
    	Me.cboFinishHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
    	Me.cboFinishHour.Location = New System.Drawing.Point(666, 311)
    	Me.cboFinishHour.Name = "cboFinishHour"
    	Me.cboFinishHour.Size = New System.Drawing.Size(89, 32)
    	Me.cboFinishHour.TabIndex = 59
    	'
    	'cboStartMin
    	'
    	Me.cboStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    	Me.cboStartMin.FlatStyle = System.Windows.Forms.FlatStyle.System
    	Me.cboStartMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
    	Me.cboStartMin.FormattingEnabled = True
    	Me.cboStartMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
    	Me.cboStartMin.Location = New System.Drawing.Point(375, 26)
    	Me.cboStartMin.Name = "cboStartMin"
    	Me.cboStartMin.Size = New System.Drawing.Size(89, 32)
    	Me.cboStartMin.TabIndex = 60
    	'
    	'cboStartHour
    	'
    	Me.cboStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    	Me.cboStartHour.FlatStyle = System.Windows.Forms.FlatStyle.System
    	Me.cboStartHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
    	Me.cboStartHour.FormattingEnabled = True
    	Me.cboStartHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
    	Me.cboStartHour.Location = New System.Drawing.Point(262, 26)
    	Me.cboStartHour.Name = "cboStartHour"
    	Me.cboStartHour.Size = New System.Drawing.Size(89, 32)
    	Me.cboStartHour.TabIndex = 59
    	'
    	'txtMethodOther
    	'
    	Me.txtMethodOther.BackColor = System.Drawing.SystemColors.Info
    	Me.txtMethodOther.Location = New System.Drawing.Point(666, 64)
    	Me.txtMethodOther.Name = "txtMethodOther"
    	Me.txtMethodOther.Size = New System.Drawing.Size(202, 29)
    	Me.txtMethodOther.TabIndex = 38
    	Me.txtMethodOther.Visible = False
    	'
    	'Label13
    	'
    	Me.Label13.AutoSize = True
    	Me.Label13.ForeColor = System.Drawing.Color.Black
    	Me.Label13.Location = New System.Drawing.Point(761, 317)
    	Me.Label13.Name = "Label13"
    	Me.Label13.Size = New System.Drawing.Size(15, 24)
    	Me.Label13.TabIndex = 58
    	Me.Label13.Text = ":"
    	'
    	'txtAbrasiveSize
    	'
    	Me.txtAbrasiveSize.Location = New System.Drawing.Point(666, 97)
    	Me.txtAbrasiveSize.Name = "txtAbrasiveSize"
    	Me.txtAbrasiveSize.Size = New System.Drawing.Size(202, 29)
    	Me.txtAbrasiveSize.TabIndex = 38
    	'
    	'Label15
    	'
    	Me.Label15.AutoSize = True
    	Me.Label15.ForeColor = System.Drawing.Color.Black
    	Me.Label15.Location = New System.Drawing.Point(356, 32)
    	Me.Label15.Name = "Label15"
    	Me.Label15.Size = New System.Drawing.Size(15, 24)
    	Me.Label15.TabIndex = 58
    	Me.Label15.Text = ":"
    	'
    	'txtTempOfSteel
    	'
    	Me.txtTempOfSteel.Location = New System.Drawing.Point(262, 381)
    	Me.txtTempOfSteel.Name = "txtTempOfSteel"
    	Me.txtTempOfSteel.Size = New System.Drawing.Size(174, 29)
    	Me.txtTempOfSteel.TabIndex = 34
    	'
    	'txtRelativeHumidity
    	'
    	Me.txtRelativeHumidity.Location = New System.Drawing.Point(262, 311)
    	Me.txtRelativeHumidity.Name = "txtRelativeHumidity"
    	Me.txtRelativeHumidity.Size = New System.Drawing.Size(174, 29)
    	Me.txtRelativeHumidity.TabIndex = 34
    	'
    	'txtDewPoint
    	'
    	Me.txtDewPoint.Location = New System.Drawing.Point(262, 346)
    	Me.txtDewPoint.Name = "txtDewPoint"
    	Me.txtDewPoint.Size = New System.Drawing.Size(174, 29)
    	Me.txtDewPoint.TabIndex = 34
    	'
    	'txtWetBulbTemp
    	'
    	Me.txtWetBulbTemp.Location = New System.Drawing.Point(666, 277)
    	Me.txtWetBulbTemp.Name = "txtWetBulbTemp"
    	Me.txtWetBulbTemp.Size = New System.Drawing.Size(155, 29)
    	Me.txtWetBulbTemp.TabIndex = 34
    	'
    	'txtDryBulbTemp
    	'
    	Me.txtDryBulbTemp.Location = New System.Drawing.Point(262, 277)
    	Me.txtDryBulbTemp.Name = "txtDryBulbTemp"
    	Me.txtDryBulbTemp.Size = New System.Drawing.Size(174, 29)
    	Me.txtDryBulbTemp.TabIndex = 34
    	'
    	'txtSpecifiedProfile
    	'
    	Me.txtSpecifiedProfile.BackColor = System.Drawing.SystemColors.Control
    	Me.txtSpecifiedProfile.Location = New System.Drawing.Point(262, 207)
    	Me.txtSpecifiedProfile.Name = "txtSpecifiedProfile"
    	Me.txtSpecifiedProfile.Size = New System.Drawing.Size(174, 29)
    	Me.txtSpecifiedProfile.TabIndex = 34
    	Me.txtSpecifiedProfile.Text = "50-70"
    	'
    	'Label12
    	'
    	Me.Label12.ForeColor = System.Drawing.Color.Black
    	Me.Label12.Location = New System.Drawing.Point(485, 314)
    	Me.Label12.Name = "Label12"
    	Me.Label12.Size = New System.Drawing.Size(169, 58)
    	Me.Label12.TabIndex = 33
    	Me.Label12.Text = "Time Bristle Blasting Complete:"
    	'
    	'Label6
    	'
    	Me.Label6.AutoSize = True
    	Me.Label6.ForeColor = System.Drawing.Color.Black
    	Me.Label6.Location = New System.Drawing.Point(19, 384)
    	Me.Label6.Name = "Label6"
    	Me.Label6.Size = New System.Drawing.Size(205, 24)
    	Me.Label6.TabIndex = 33
    	Me.Label6.Text = "Surface Temp Of Steel:"
    	'
    	'Label5
    	'
    	Me.Label5.AutoSize = True
    	Me.Label5.ForeColor = System.Drawing.Color.Black
    	Me.Label5.Location = New System.Drawing.Point(20, 29)
    	Me.Label5.Name = "Label5"
    	Me.Label5.Size = New System.Drawing.Size(212, 24)
    	Me.Label5.TabIndex = 33
    	Me.Label5.Text = "Time Weather Recored:"
    	'
    	'Label3
    	'
    	Me.Label3.AutoSize = True
    	Me.Label3.ForeColor = System.Drawing.Color.Black
    	Me.Label3.Location = New System.Drawing.Point(20, 314)
    	Me.Label3.Name = "Label3"
    	Me.Label3.Size = New System.Drawing.Size(159, 24)
    	Me.Label3.TabIndex = 33
    	Me.Label3.Text = "Relative Humidity:"
    	'
    	'Label9
    	'
    	Me.Label9.AutoSize = True
    	Me.Label9.ForeColor = System.Drawing.Color.Black
    	Me.Label9.Location = New System.Drawing.Point(489, 210)
    	Me.Label9.Name = "Label9"
    	Me.Label9.Size = New System.Drawing.Size(124, 24)
    	Me.Label9.TabIndex = 33
    	Me.Label9.Text = "Actual Profile:"
    	'
    	'Label11
    	'
    	Me.Label11.AutoSize = True
    	Me.Label11.ForeColor = System.Drawing.Color.Black
    	Me.Label11.Location = New System.Drawing.Point(20, 349)
    	Me.Label11.Name = "Label11"
    	Me.Label11.Size = New System.Drawing.Size(100, 24)
    	Me.Label11.TabIndex = 33
    	Me.Label11.Text = "Dew Point:"
    	'
    	'txtActualProfile
    	'
    	Me.txtActualProfile.BackColor = System.Drawing.SystemColors.Window
    	Me.txtActualProfile.Location = New System.Drawing.Point(666, 207)
    	Me.txtActualProfile.Name = "txtActualProfile"
    	Me.txtActualProfile.Size = New System.Drawing.Size(155, 29)
    	Me.txtActualProfile.TabIndex = 34
    	'
    	'txtActualCleanlinessOther
    	'
    	Me.txtActualCleanlinessOther.BackColor = System.Drawing.SystemColors.Info
    	Me.txtActualCleanlinessOther.Location = New System.Drawing.Point(666, 170)
    	Me.txtActualCleanlinessOther.Name = "txtActualCleanlinessOther"
    	Me.txtActualCleanlinessOther.Size = New System.Drawing.Size(202, 29)
    	Me.txtActualCleanlinessOther.TabIndex = 34
    	Me.txtActualCleanlinessOther.Visible = False
    	'
    	'txtSpecifiedCleanliness
    	'
    	Me.txtSpecifiedCleanliness.BackColor = System.Drawing.SystemColors.Control
    	Me.txtSpecifiedCleanliness.Location = New System.Drawing.Point(262, 135)
    	Me.txtSpecifiedCleanliness.Name = "txtSpecifiedCleanliness"
    	Me.txtSpecifiedCleanliness.Size = New System.Drawing.Size(174, 29)
    	Me.txtSpecifiedCleanliness.TabIndex = 34
    	Me.txtSpecifiedCleanliness.Text = "SA 2 1/2"
    	'
    	'Label21
    	'
    	Me.Label21.AutoSize = True
    	Me.Label21.ForeColor = System.Drawing.Color.Black
    	Me.Label21.Location = New System.Drawing.Point(20, 243)
    	Me.Label21.Name = "Label21"
    	Me.Label21.Size = New System.Drawing.Size(236, 24)
    	Me.Label21.TabIndex = 33
    	Me.Label21.Text = "Profile Testing Equipment: "
    	'
    	'Label10
    	'
    	Me.Label10.AutoSize = True
    	Me.Label10.ForeColor = System.Drawing.Color.Black
    	Me.Label10.Location = New System.Drawing.Point(489, 283)
    	Me.Label10.Name = "Label10"
    	Me.Label10.Size = New System.Drawing.Size(146, 24)
    	Me.Label10.TabIndex = 33
    	Me.Label10.Text = "Wet Bulb Temp:"
    	'
    	'Label8
    	'
    	Me.Label8.AutoSize = True
    	Me.Label8.ForeColor = System.Drawing.Color.Black
    	Me.Label8.Location = New System.Drawing.Point(489, 138)
    	Me.Label8.Name = "Label8"
    	Me.Label8.Size = New System.Drawing.Size(169, 24)
    	Me.Label8.TabIndex = 33
    	Me.Label8.Text = "Actual Cleanliness:"
    	'
    	'Label2
    	'
    	Me.Label2.AutoSize = True
    	Me.Label2.ForeColor = System.Drawing.Color.Black
    	Me.Label2.Location = New System.Drawing.Point(20, 280)
    	Me.Label2.Name = "Label2"
    	Me.Label2.Size = New System.Drawing.Size(141, 24)
    	Me.Label2.TabIndex = 33
    	Me.Label2.Text = "Dry Bulb Temp:"
    	'
    	'Label4
    	'
    	Me.Label4.AutoSize = True
    	Me.Label4.ForeColor = System.Drawing.Color.Black
    	Me.Label4.Location = New System.Drawing.Point(489, 29)
    	Me.Label4.Name = "Label4"
    	Me.Label4.Size = New System.Drawing.Size(79, 24)
    	Me.Label4.TabIndex = 33
    	Me.Label4.Text = "Method:"
    	'
    	'Label7
    	'
    	Me.Label7.AutoSize = True
    	Me.Label7.ForeColor = System.Drawing.Color.Black
    	Me.Label7.Location = New System.Drawing.Point(20, 207)
    	Me.Label7.Name = "Label7"
    	Me.Label7.Size = New System.Drawing.Size(150, 24)
    	Me.Label7.TabIndex = 33
    	Me.Label7.Text = "Specified Profile:"
    	'
    	'Label19
    	'
    	Me.Label19.AutoSize = True
    	Me.Label19.ForeColor = System.Drawing.Color.Black
    	Me.Label19.Location = New System.Drawing.Point(489, 100)
    	Me.Label19.Name = "Label19"
    	Me.Label19.Size = New System.Drawing.Size(129, 24)
    	Me.Label19.TabIndex = 37
    	Me.Label19.Text = "Abrasive Size:"
    	'
    	'Label1
    	'
    	Me.Label1.AutoSize = True
    	Me.Label1.ForeColor = System.Drawing.Color.Black
    	Me.Label1.Location = New System.Drawing.Point(19, 138)
    	Me.Label1.Name = "Label1"
    	Me.Label1.Size = New System.Drawing.Size(195, 24)
    	Me.Label1.TabIndex = 33
    	Me.Label1.Text = "Specified Cleanliness:"
    	'
    	'ucTabletCoatingBodyP2
    	'
    	Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    	Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    	Me.Controls.Add(Me.GroupBox2)
    	Me.Name = "ucTabletCoatingBodyP2"
    	Me.Size = New System.Drawing.Size(879, 430)
    	Me.GroupBox2.ResumeLayout(False)
    	Me.GroupBox2.PerformLayout()
    	CType(Me.cboActualCleanliness, System.ComponentModel.ISupportInitialize).EndInit()
    	CType(Me.cboMethod, System.ComponentModel.ISupportInitialize).EndInit()
    	CType(Me.cboProfileTestEquip, System.ComponentModel.ISupportInitialize).EndInit()
    	Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFinishMin As System.Windows.Forms.ComboBox
    Friend WithEvents cboFinishHour As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents txtMethodOther As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAbrasiveSize As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTempOfSteel As System.Windows.Forms.TextBox
    Friend WithEvents txtRelativeHumidity As System.Windows.Forms.TextBox
    Friend WithEvents txtDewPoint As System.Windows.Forms.TextBox
    Friend WithEvents txtWetBulbTemp As System.Windows.Forms.TextBox
    Friend WithEvents txtDryBulbTemp As System.Windows.Forms.TextBox
    Friend WithEvents txtSpecifiedProfile As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtActualProfile As System.Windows.Forms.TextBox
    Friend WithEvents txtActualCleanlinessOther As System.Windows.Forms.TextBox
    Friend WithEvents txtSpecifiedCleanliness As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboProfileTestEquip As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboMethod As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboActualCleanliness As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents btnSelectStartTime As System.Windows.Forms.Button
    Friend WithEvents btnSelectFinishTime As System.Windows.Forms.Button

End Class
