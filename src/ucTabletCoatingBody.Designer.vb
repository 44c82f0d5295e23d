<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTabletCoatingBody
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTabletCoatingBody))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSelectStartTime = New System.Windows.Forms.Button()
        Me.btnSelectFinishTime = New System.Windows.Forms.Button()
        Me.cboSolventCleaning = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboSurfaceDefects = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboFinishMin = New System.Windows.Forms.ComboBox()
        Me.cboStartMin = New System.Windows.Forms.ComboBox()
        Me.cboFinishHour = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboStartHour = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkPaintSprayer = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkPaintRoller = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkPaintBrush = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkBristleBlaster = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPileNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cboSolventCleaning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSurfaceDefects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.chkPaintSprayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPaintRoller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPaintBrush, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBristleBlaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnSelectStartTime)
        Me.GroupBox2.Controls.Add(Me.btnSelectFinishTime)
        Me.GroupBox2.Controls.Add(Me.cboSolventCleaning)
        Me.GroupBox2.Controls.Add(Me.cboSurfaceDefects)
        Me.GroupBox2.Controls.Add(Me.cboFinishMin)
        Me.GroupBox2.Controls.Add(Me.cboStartMin)
        Me.GroupBox2.Controls.Add(Me.cboFinishHour)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.cboStartHour)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 206)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(879, 219)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pre-Surface Preparation By Solvent Cleaning"
        '
        'btnSelectStartTime
        '
        Me.btnSelectStartTime.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSelectStartTime.ForeColor = System.Drawing.Color.Black
        Me.btnSelectStartTime.Location = New System.Drawing.Point(206, 110)
        Me.btnSelectStartTime.Name = "btnSelectStartTime"
        Me.btnSelectStartTime.Size = New System.Drawing.Size(144, 67)
        Me.btnSelectStartTime.TabIndex = 83
        Me.btnSelectStartTime.Text = "Select Current Time"
        Me.btnSelectStartTime.UseVisualStyleBackColor = False
        '
        'btnSelectFinishTime
        '
        Me.btnSelectFinishTime.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSelectFinishTime.ForeColor = System.Drawing.Color.Black
        Me.btnSelectFinishTime.Location = New System.Drawing.Point(654, 110)
        Me.btnSelectFinishTime.Name = "btnSelectFinishTime"
        Me.btnSelectFinishTime.Size = New System.Drawing.Size(144, 67)
        Me.btnSelectFinishTime.TabIndex = 83
        Me.btnSelectFinishTime.Text = "Select Current Time"
        Me.btnSelectFinishTime.UseVisualStyleBackColor = False
        '
        'cboSolventCleaning
        '
        Me.cboSolventCleaning.DropDownListWidth = 350
        Me.cboSolventCleaning.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Appearance1.FontData.SizeInPoints = 30.0!
        Me.cboSolventCleaning.ItemAppearance = Appearance1
        ValueListItem1.DataValue = "No"
        ValueListItem1.DisplayText = "No"
        ValueListItem2.DataValue = "Yes"
        ValueListItem2.DisplayText = "Yes"
        Me.cboSolventCleaning.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.cboSolventCleaning.Location = New System.Drawing.Point(206, 33)
        Me.cboSolventCleaning.Name = "cboSolventCleaning"
        Me.cboSolventCleaning.Size = New System.Drawing.Size(205, 31)
        Me.cboSolventCleaning.TabIndex = 68
        '
        'cboSurfaceDefects
        '
        Me.cboSurfaceDefects.DropDownListWidth = 350
        Me.cboSurfaceDefects.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Appearance2.FontData.SizeInPoints = 30.0!
        Me.cboSurfaceDefects.ItemAppearance = Appearance2
        ValueListItem3.DataValue = "None"
        ValueListItem3.DisplayText = "None"
        ValueListItem4.DataValue = "Minor Pitting"
        ValueListItem4.DisplayText = "Minor Pitting"
        ValueListItem5.DataValue = "Deep Pitting"
        ValueListItem5.DisplayText = "Deep Pitting"
        ValueListItem6.DataValue = "Cutting Pitting"
        ValueListItem6.DisplayText = "Cutting Pitting"
        Me.cboSurfaceDefects.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6})
        Me.cboSurfaceDefects.Location = New System.Drawing.Point(654, 33)
        Me.cboSurfaceDefects.Name = "cboSurfaceDefects"
        Me.cboSurfaceDefects.Size = New System.Drawing.Size(205, 31)
        Me.cboSurfaceDefects.TabIndex = 68
        '
        'cboFinishMin
        '
        Me.cboFinishMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinishMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboFinishMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboFinishMin.FormattingEnabled = True
        Me.cboFinishMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cboFinishMin.Location = New System.Drawing.Point(770, 71)
        Me.cboFinishMin.Name = "cboFinishMin"
        Me.cboFinishMin.Size = New System.Drawing.Size(89, 32)
        Me.cboFinishMin.TabIndex = 60
        '
        'cboStartMin
        '
        Me.cboStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboStartMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboStartMin.FormattingEnabled = True
        Me.cboStartMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cboStartMin.Location = New System.Drawing.Point(322, 72)
        Me.cboStartMin.Name = "cboStartMin"
        Me.cboStartMin.Size = New System.Drawing.Size(89, 32)
        Me.cboStartMin.TabIndex = 60
        '
        'cboFinishHour
        '
        Me.cboFinishHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinishHour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboFinishHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboFinishHour.FormattingEnabled = True
        Me.cboFinishHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cboFinishHour.Location = New System.Drawing.Point(654, 72)
        Me.cboFinishHour.Name = "cboFinishHour"
        Me.cboFinishHour.Size = New System.Drawing.Size(89, 32)
        Me.cboFinishHour.TabIndex = 59
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(749, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 24)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = ":"
        '
        'cboStartHour
        '
        Me.cboStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartHour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboStartHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboStartHour.FormattingEnabled = True
        Me.cboStartHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cboStartHour.Location = New System.Drawing.Point(206, 72)
        Me.cboStartHour.Name = "cboStartHour"
        Me.cboStartHour.Size = New System.Drawing.Size(89, 32)
        Me.cboStartHour.TabIndex = 59
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(301, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 24)
        Me.Label15.TabIndex = 58
        Me.Label15.Text = ":"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(481, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 24)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Finish Time:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(481, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 24)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Surface Defects:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(19, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 24)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Start Time:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(19, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 24)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Solvent Cleaning:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.chkPaintSprayer)
        Me.GroupBox3.Controls.Add(Me.chkPaintRoller)
        Me.GroupBox3.Controls.Add(Me.chkPaintBrush)
        Me.GroupBox3.Controls.Add(Me.chkBristleBlaster)
        Me.GroupBox3.Controls.Add(Me.lblLocation)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtPileNo)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.dtpDate)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(0, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(879, 195)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        '
        'chkPaintSprayer
        '
        Me.chkPaintSprayer.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkPaintSprayer.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkPaintSprayer.Location = New System.Drawing.Point(710, 138)
        Me.chkPaintSprayer.Name = "chkPaintSprayer"
        Me.chkPaintSprayer.Size = New System.Drawing.Size(133, 47)
        Me.chkPaintSprayer.TabIndex = 64
        Me.chkPaintSprayer.Text = "Paint Sprayer"
        '
        'chkPaintRoller
        '
        Me.chkPaintRoller.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkPaintRoller.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkPaintRoller.Location = New System.Drawing.Point(534, 138)
        Me.chkPaintRoller.Name = "chkPaintRoller"
        Me.chkPaintRoller.Size = New System.Drawing.Size(133, 47)
        Me.chkPaintRoller.TabIndex = 63
        Me.chkPaintRoller.Text = "Paint Roller"
        '
        'chkPaintBrush
        '
        Me.chkPaintBrush.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkPaintBrush.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkPaintBrush.Location = New System.Drawing.Point(358, 138)
        Me.chkPaintBrush.Name = "chkPaintBrush"
        Me.chkPaintBrush.Size = New System.Drawing.Size(133, 47)
        Me.chkPaintBrush.TabIndex = 62
        Me.chkPaintBrush.Text = "Paint Brush"
        '
        'chkBristleBlaster
        '
        Me.chkBristleBlaster.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("chkBristleBlaster.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.chkBristleBlaster.Location = New System.Drawing.Point(206, 138)
        Me.chkBristleBlaster.Name = "chkBristleBlaster"
        Me.chkBristleBlaster.Size = New System.Drawing.Size(133, 47)
        Me.chkBristleBlaster.TabIndex = 61
        Me.chkBristleBlaster.Text = "Bristle Blaster"
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.ForeColor = System.Drawing.Color.Black
        Me.lblLocation.Location = New System.Drawing.Point(202, 31)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(86, 24)
        Me.lblLocation.TabIndex = 60
        Me.lblLocation.Text = "Location:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(19, 29)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(86, 24)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "Location:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(19, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 24)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Equipment:"
        '
        'txtPileNo
        '
        Me.txtPileNo.Enabled = False
        Me.txtPileNo.Location = New System.Drawing.Point(206, 63)
        Me.txtPileNo.Name = "txtPileNo"
        Me.txtPileNo.Size = New System.Drawing.Size(211, 29)
        Me.txtPileNo.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(19, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 24)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Pile #:"
        '
        'dtpDate
        '
        Me.dtpDate.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(206, 98)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(211, 29)
        Me.dtpDate.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(19, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 24)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Date:"
        '
        'frmTabletCoatingBody
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "frmTabletCoatingBody"
        Me.Size = New System.Drawing.Size(879, 430)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.cboSolventCleaning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSurfaceDefects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.chkPaintSprayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPaintRoller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPaintBrush, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBristleBlaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFinishMin As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents cboFinishHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPaintSprayer As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkPaintRoller As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkPaintBrush As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkBristleBlaster As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPileNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboSolventCleaning As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboSurfaceDefects As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents btnSelectFinishTime As System.Windows.Forms.Button
    Friend WithEvents btnSelectStartTime As System.Windows.Forms.Button

End Class
