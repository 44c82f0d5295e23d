<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTabletCoatingMenuBar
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
        Me.gbSelectPile = New System.Windows.Forms.GroupBox()
        Me.btnRemovePile = New System.Windows.Forms.Button()
        Me.btnPileNo5 = New System.Windows.Forms.Button()
        Me.btnPileNo4 = New System.Windows.Forms.Button()
        Me.btnPileNo3 = New System.Windows.Forms.Button()
        Me.btnPileNo2 = New System.Windows.Forms.Button()
        Me.btnPileNo1 = New System.Windows.Forms.Button()
        Me.gbSelectPile.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSelectPile
        '
        Me.gbSelectPile.Controls.Add(Me.btnRemovePile)
        Me.gbSelectPile.Controls.Add(Me.btnPileNo5)
        Me.gbSelectPile.Controls.Add(Me.btnPileNo4)
        Me.gbSelectPile.Controls.Add(Me.btnPileNo3)
        Me.gbSelectPile.Controls.Add(Me.btnPileNo2)
        Me.gbSelectPile.Controls.Add(Me.btnPileNo1)
        Me.gbSelectPile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbSelectPile.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSelectPile.Location = New System.Drawing.Point(0, 0)
        Me.gbSelectPile.Name = "gbSelectPile"
        Me.gbSelectPile.Size = New System.Drawing.Size(879, 100)
        Me.gbSelectPile.TabIndex = 17
        Me.gbSelectPile.TabStop = False
        Me.gbSelectPile.Text = "Pile #"
        '
        'btnRemovePile
        '
        Me.btnRemovePile.BackColor = System.Drawing.Color.Red
        Me.btnRemovePile.ForeColor = System.Drawing.Color.Black
        Me.btnRemovePile.Location = New System.Drawing.Point(767, 16)
        Me.btnRemovePile.Name = "btnRemovePile"
        Me.btnRemovePile.Size = New System.Drawing.Size(106, 78)
        Me.btnRemovePile.TabIndex = 6
        Me.btnRemovePile.Text = "Remove Pile"
        Me.btnRemovePile.UseVisualStyleBackColor = False
        '
        'btnPileNo5
        '
        Me.btnPileNo5.BackColor = System.Drawing.SystemColors.Control
        Me.btnPileNo5.ForeColor = System.Drawing.Color.Black
        Me.btnPileNo5.Location = New System.Drawing.Point(602, 28)
        Me.btnPileNo5.Name = "btnPileNo5"
        Me.btnPileNo5.Size = New System.Drawing.Size(137, 52)
        Me.btnPileNo5.TabIndex = 5
        Me.btnPileNo5.Text = "Select Pile..."
        Me.btnPileNo5.UseVisualStyleBackColor = False
        '
        'btnPileNo4
        '
        Me.btnPileNo4.BackColor = System.Drawing.SystemColors.Control
        Me.btnPileNo4.ForeColor = System.Drawing.Color.Black
        Me.btnPileNo4.Location = New System.Drawing.Point(453, 28)
        Me.btnPileNo4.Name = "btnPileNo4"
        Me.btnPileNo4.Size = New System.Drawing.Size(137, 52)
        Me.btnPileNo4.TabIndex = 4
        Me.btnPileNo4.Text = "Select Pile..."
        Me.btnPileNo4.UseVisualStyleBackColor = False
        '
        'btnPileNo3
        '
        Me.btnPileNo3.BackColor = System.Drawing.SystemColors.Control
        Me.btnPileNo3.ForeColor = System.Drawing.Color.Black
        Me.btnPileNo3.Location = New System.Drawing.Point(304, 28)
        Me.btnPileNo3.Name = "btnPileNo3"
        Me.btnPileNo3.Size = New System.Drawing.Size(137, 52)
        Me.btnPileNo3.TabIndex = 3
        Me.btnPileNo3.Text = "Select Pile..."
        Me.btnPileNo3.UseVisualStyleBackColor = False
        '
        'btnPileNo2
        '
        Me.btnPileNo2.BackColor = System.Drawing.SystemColors.Control
        Me.btnPileNo2.ForeColor = System.Drawing.Color.Black
        Me.btnPileNo2.Location = New System.Drawing.Point(155, 28)
        Me.btnPileNo2.Name = "btnPileNo2"
        Me.btnPileNo2.Size = New System.Drawing.Size(137, 52)
        Me.btnPileNo2.TabIndex = 2
        Me.btnPileNo2.Text = "Select Pile..."
        Me.btnPileNo2.UseVisualStyleBackColor = False
        '
        'btnPileNo1
        '
        Me.btnPileNo1.BackColor = System.Drawing.Color.Green
        Me.btnPileNo1.ForeColor = System.Drawing.Color.Black
        Me.btnPileNo1.Location = New System.Drawing.Point(6, 28)
        Me.btnPileNo1.Name = "btnPileNo1"
        Me.btnPileNo1.Size = New System.Drawing.Size(137, 52)
        Me.btnPileNo1.TabIndex = 1
        Me.btnPileNo1.Text = "101D-3T-001"
        Me.btnPileNo1.UseVisualStyleBackColor = False
        '
        'frmTabletCoatingMenuBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.gbSelectPile)
        Me.Name = "frmTabletCoatingMenuBar"
        Me.Size = New System.Drawing.Size(879, 100)
        Me.gbSelectPile.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbSelectPile As System.Windows.Forms.GroupBox
    Friend WithEvents btnPileNo5 As System.Windows.Forms.Button
    Friend WithEvents btnPileNo4 As System.Windows.Forms.Button
    Friend WithEvents btnPileNo3 As System.Windows.Forms.Button
    Friend WithEvents btnPileNo2 As System.Windows.Forms.Button
    Friend WithEvents btnPileNo1 As System.Windows.Forms.Button
    Friend WithEvents btnRemovePile As System.Windows.Forms.Button

End Class
