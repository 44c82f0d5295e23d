Imports Infragistics.Win.UltraWinEditors
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTabletCoatingBodyP3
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
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSelectFinishTime = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboFinishMin = New System.Windows.Forms.ComboBox()
        Me.cboFinishHour = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboTypeOfTouchUp = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboThinnerUsed = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboMixingRatio = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboProduct = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblQtyThinnerUnit = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpExpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPaintTemp = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPaintPotLife = New System.Windows.Forms.TextBox()
        Me.txtMixingRatioOther = New System.Windows.Forms.TextBox()
        Me.txtProductOther = New System.Windows.Forms.TextBox()
        Me.txtBatchNo = New System.Windows.Forms.TextBox()
        Me.txtQtyThinner = New System.Windows.Forms.TextBox()
        Me.txtQtyMixed = New System.Windows.Forms.TextBox()
        Me.lblQtyThinner = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cboTypeOfTouchUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboThinnerUsed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMixingRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnSelectFinishTime)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cboFinishMin)
        Me.GroupBox2.Controls.Add(Me.cboFinishHour)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.cboTypeOfTouchUp)
        Me.GroupBox2.Controls.Add(Me.cboThinnerUsed)
        Me.GroupBox2.Controls.Add(Me.cboMixingRatio)
        Me.GroupBox2.Controls.Add(Me.cboProduct)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblQtyThinnerUnit)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.dtpExpDate)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtPaintTemp)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtPaintPotLife)
        Me.GroupBox2.Controls.Add(Me.txtMixingRatioOther)
        Me.GroupBox2.Controls.Add(Me.txtProductOther)
        Me.GroupBox2.Controls.Add(Me.txtBatchNo)
        Me.GroupBox2.Controls.Add(Me.txtQtyThinner)
        Me.GroupBox2.Controls.Add(Me.txtQtyMixed)
        Me.GroupBox2.Controls.Add(Me.lblQtyThinner)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(879, 420)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Coating Materials And Mixing"
        '
        'btnSelectFinishTime
        '
        Me.btnSelectFinishTime.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSelectFinishTime.ForeColor = System.Drawing.Color.Black
        Me.btnSelectFinishTime.Location = New System.Drawing.Point(501, 337)
        Me.btnSelectFinishTime.Name = "btnSelectFinishTime"
        Me.btnSelectFinishTime.Size = New System.Drawing.Size(144, 67)
        Me.btnSelectFinishTime.TabIndex = 82
        Me.btnSelectFinishTime.Text = "Select Current Time"
        Me.btnSelectFinishTime.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(327, 358)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 24)
        Me.Label13.TabIndex = 81
        Me.Label13.Text = ":"
        '
        'cboFinishMin
        '
        Me.cboFinishMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinishMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboFinishMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboFinishMin.FormattingEnabled = True
        Me.cboFinishMin.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cboFinishMin.Location = New System.Drawing.Point(348, 355)
        Me.cboFinishMin.Name = "cboFinishMin"
        Me.cboFinishMin.Size = New System.Drawing.Size(109, 32)
        Me.cboFinishMin.TabIndex = 80
        '
        'cboFinishHour
        '
        Me.cboFinishHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinishHour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboFinishHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cboFinishHour.FormattingEnabled = True
        Me.cboFinishHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cboFinishHour.Location = New System.Drawing.Point(206, 355)
        Me.cboFinishHour.Name = "cboFinishHour"
        Me.cboFinishHour.Size = New System.Drawing.Size(115, 32)
        Me.cboFinishHour.TabIndex = 79
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(19, 337)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(170, 55)
        Me.Label14.TabIndex = 78
        Me.Label14.Text = "Time Painting Mixing Complete:"
        '
        'cboTypeOfTouchUp
        '
        Me.cboTypeOfTouchUp.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Appearance3.FontData.SizeInPoints = 30.0!
        Me.cboTypeOfTouchUp.ItemAppearance = Appearance3
        ValueListItem5.DataValue = "Repair"
        ValueListItem5.DisplayText = "Repair"
        ValueListItem6.DataValue = "Extension"
        ValueListItem6.DisplayText = "Extension"
        Me.cboTypeOfTouchUp.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6})
        Me.cboTypeOfTouchUp.Location = New System.Drawing.Point(206, 292)
        Me.cboTypeOfTouchUp.Name = "cboTypeOfTouchUp"
        Me.cboTypeOfTouchUp.Size = New System.Drawing.Size(251, 31)
        Me.cboTypeOfTouchUp.TabIndex = 69
        '
        'cboThinnerUsed
        '
        Me.cboThinnerUsed.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Appearance1.FontData.SizeInPoints = 30.0!
        Me.cboThinnerUsed.ItemAppearance = Appearance1
        ValueListItem1.DataValue = "No"
        ValueListItem1.DisplayText = "No"
        ValueListItem2.DataValue = "Yes"
        ValueListItem2.DisplayText = "Yes"
        Me.cboThinnerUsed.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.cboThinnerUsed.Location = New System.Drawing.Point(206, 114)
        Me.cboThinnerUsed.Name = "cboThinnerUsed"
        Me.cboThinnerUsed.Size = New System.Drawing.Size(251, 31)
        Me.cboThinnerUsed.TabIndex = 69
        '
        'cboMixingRatio
        '
        Me.cboMixingRatio.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Appearance2.FontData.SizeInPoints = 30.0!
        Me.cboMixingRatio.ItemAppearance = Appearance2
        ValueListItem3.DataValue = "3A to 1B"
        ValueListItem3.DisplayText = "3A to 1B"
        ValueListItem4.DataValue = "Other"
        ValueListItem4.DisplayText = "Other"
        Me.cboMixingRatio.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4})
        Me.cboMixingRatio.Location = New System.Drawing.Point(206, 151)
        Me.cboMixingRatio.Name = "cboMixingRatio"
        Me.cboMixingRatio.Size = New System.Drawing.Size(251, 31)
        Me.cboMixingRatio.TabIndex = 69
        '
        'cboProduct
        '
        Me.cboProduct.DropDownListWidth = 600
        Me.cboProduct.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Appearance4.FontData.SizeInPoints = 30.0!
        Me.cboProduct.ItemAppearance = Appearance4
        ValueListItem9.DataValue = "Interzone 505 A + B"
        ValueListItem9.DisplayText = "Interzone 505 A + B"
        ValueListItem10.DataValue = "Other"
        ValueListItem10.DisplayText = "Other"
        Me.cboProduct.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem9, ValueListItem10})
        Me.cboProduct.Location = New System.Drawing.Point(206, 36)
        Me.cboProduct.Name = "cboProduct"
        Me.cboProduct.Size = New System.Drawing.Size(251, 31)
        Me.cboProduct.TabIndex = 69
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(397, 226)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 24)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "(°C)"
        '
        'lblQtyThinnerUnit
        '
        Me.lblQtyThinnerUnit.AutoSize = True
        Me.lblQtyThinnerUnit.ForeColor = System.Drawing.Color.Black
        Me.lblQtyThinnerUnit.Location = New System.Drawing.Point(813, 118)
        Me.lblQtyThinnerUnit.Name = "lblQtyThinnerUnit"
        Me.lblQtyThinnerUnit.Size = New System.Drawing.Size(60, 24)
        Me.lblQtyThinnerUnit.TabIndex = 59
        Me.lblQtyThinnerUnit.Text = "(litres)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(813, 155)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 24)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "(litres)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(397, 261)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 24)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "(hours)"
        '
        'dtpExpDate
        '
        Me.dtpExpDate.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpExpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpExpDate.Location = New System.Drawing.Point(662, 71)
        Me.dtpExpDate.Name = "dtpExpDate"
        Me.dtpExpDate.Size = New System.Drawing.Size(202, 29)
        Me.dtpExpDate.TabIndex = 57
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(19, 296)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 24)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Type Of Touch Up:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(19, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Product:"
        '
        'txtPaintTemp
        '
        Me.txtPaintTemp.Location = New System.Drawing.Point(206, 223)
        Me.txtPaintTemp.Name = "txtPaintTemp"
        Me.txtPaintTemp.Size = New System.Drawing.Size(185, 29)
        Me.txtPaintTemp.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(19, 226)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 24)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Paint Temperature:"
        '
        'txtPaintPotLife
        '
        Me.txtPaintPotLife.Location = New System.Drawing.Point(206, 258)
        Me.txtPaintPotLife.Name = "txtPaintPotLife"
        Me.txtPaintPotLife.Size = New System.Drawing.Size(185, 29)
        Me.txtPaintPotLife.TabIndex = 38
        '
        'txtMixingRatioOther
        '
        Me.txtMixingRatioOther.BackColor = System.Drawing.SystemColors.Info
        Me.txtMixingRatioOther.Location = New System.Drawing.Point(206, 188)
        Me.txtMixingRatioOther.Name = "txtMixingRatioOther"
        Me.txtMixingRatioOther.Size = New System.Drawing.Size(251, 29)
        Me.txtMixingRatioOther.TabIndex = 38
        '
        'txtProductOther
        '
        Me.txtProductOther.BackColor = System.Drawing.SystemColors.Info
        Me.txtProductOther.Location = New System.Drawing.Point(206, 76)
        Me.txtProductOther.Name = "txtProductOther"
        Me.txtProductOther.Size = New System.Drawing.Size(251, 29)
        Me.txtProductOther.TabIndex = 38
        '
        'txtBatchNo
        '
        Me.txtBatchNo.Location = New System.Drawing.Point(662, 37)
        Me.txtBatchNo.Name = "txtBatchNo"
        Me.txtBatchNo.Size = New System.Drawing.Size(202, 29)
        Me.txtBatchNo.TabIndex = 38
        '
        'txtQtyThinner
        '
        Me.txtQtyThinner.Location = New System.Drawing.Point(662, 115)
        Me.txtQtyThinner.Name = "txtQtyThinner"
        Me.txtQtyThinner.Size = New System.Drawing.Size(145, 29)
        Me.txtQtyThinner.TabIndex = 34
        '
        'txtQtyMixed
        '
        Me.txtQtyMixed.Location = New System.Drawing.Point(662, 152)
        Me.txtQtyMixed.Name = "txtQtyMixed"
        Me.txtQtyMixed.Size = New System.Drawing.Size(145, 29)
        Me.txtQtyMixed.TabIndex = 34
        '
        'lblQtyThinner
        '
        Me.lblQtyThinner.AutoSize = True
        Me.lblQtyThinner.ForeColor = System.Drawing.Color.Black
        Me.lblQtyThinner.Location = New System.Drawing.Point(497, 118)
        Me.lblQtyThinner.Name = "lblQtyThinner"
        Me.lblQtyThinner.Size = New System.Drawing.Size(152, 24)
        Me.lblQtyThinner.TabIndex = 33
        Me.lblQtyThinner.Text = "Qty. Of Thinners:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(19, 261)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 24)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Paint Pot Life:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(497, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 24)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Qty. Mixed:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(19, 118)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(139, 24)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Thinners Used:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(497, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 24)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Paint Expiry Date:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(19, 155)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 24)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Mixing Ratios:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(497, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(143, 24)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Paint Batch No.:"
        '
        'ucTabletCoatingBodyP3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "frmTabletCoatingBodyP3"
        Me.Size = New System.Drawing.Size(879, 430)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.cboTypeOfTouchUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboThinnerUsed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMixingRatio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPaintTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMixingRatioOther As System.Windows.Forms.TextBox
    Friend WithEvents txtProductOther As System.Windows.Forms.TextBox
    Friend WithEvents txtBatchNo As System.Windows.Forms.TextBox
    Friend WithEvents txtQtyMixed As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPaintPotLife As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpExpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboProduct As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboMixingRatio As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboTypeOfTouchUp As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblQtyThinnerUnit As System.Windows.Forms.Label
    Friend WithEvents txtQtyThinner As System.Windows.Forms.TextBox
    Friend WithEvents lblQtyThinner As System.Windows.Forms.Label
    Friend WithEvents cboThinnerUsed As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents btnSelectFinishTime As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboFinishMin As System.Windows.Forms.ComboBox
    Friend WithEvents cboFinishHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label

End Class
