<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExplodeFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExplodeFrm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LoadBt = New System.Windows.Forms.Button()
        Me.FileBox = New System.Windows.Forms.TextBox()
        Me.XLbl = New System.Windows.Forms.Label()
        Me.XNum = New System.Windows.Forms.NumericUpDown()
        Me.YLbl = New System.Windows.Forms.Label()
        Me.YNum = New System.Windows.Forms.NumericUpDown()
        Me.ZLbl = New System.Windows.Forms.Label()
        Me.ZNum = New System.Windows.Forms.NumericUpDown()
        Me.PointsBox = New System.Windows.Forms.CheckBox()
        Me.BoundBox = New System.Windows.Forms.CheckBox()
        Me.ScaleBox = New System.Windows.Forms.CheckBox()
        Me.ResizeBt = New System.Windows.Forms.Button()
        Me.ViewLbl = New System.Windows.Forms.Label()
        Me.ViewNum = New System.Windows.Forms.NumericUpDown()
        Me.ViewBt = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.XNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LoadBt)
        Me.GroupBox1.Controls.Add(Me.FileBox)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 43)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "M2"
        '
        'LoadBt
        '
        Me.LoadBt.Location = New System.Drawing.Point(343, 16)
        Me.LoadBt.Name = "LoadBt"
        Me.LoadBt.Size = New System.Drawing.Size(75, 20)
        Me.LoadBt.TabIndex = 1
        Me.LoadBt.Text = "Load"
        Me.LoadBt.UseVisualStyleBackColor = True
        '
        'FileBox
        '
        Me.FileBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileBox.Location = New System.Drawing.Point(6, 16)
        Me.FileBox.Name = "FileBox"
        Me.FileBox.Size = New System.Drawing.Size(331, 20)
        Me.FileBox.TabIndex = 0
        '
        'XLbl
        '
        Me.XLbl.AutoSize = True
        Me.XLbl.Location = New System.Drawing.Point(10, 60)
        Me.XLbl.Name = "XLbl"
        Me.XLbl.Size = New System.Drawing.Size(14, 13)
        Me.XLbl.TabIndex = 1
        Me.XLbl.Text = "X"
        '
        'XNum
        '
        Me.XNum.DecimalPlaces = 2
        Me.XNum.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.XNum.Location = New System.Drawing.Point(28, 57)
        Me.XNum.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.XNum.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.XNum.Name = "XNum"
        Me.XNum.Size = New System.Drawing.Size(80, 20)
        Me.XNum.TabIndex = 2
        Me.XNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'YLbl
        '
        Me.YLbl.AutoSize = True
        Me.YLbl.Location = New System.Drawing.Point(120, 60)
        Me.YLbl.Name = "YLbl"
        Me.YLbl.Size = New System.Drawing.Size(14, 13)
        Me.YLbl.TabIndex = 3
        Me.YLbl.Text = "Y"
        '
        'YNum
        '
        Me.YNum.DecimalPlaces = 2
        Me.YNum.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.YNum.Location = New System.Drawing.Point(138, 57)
        Me.YNum.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.YNum.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.YNum.Name = "YNum"
        Me.YNum.Size = New System.Drawing.Size(80, 20)
        Me.YNum.TabIndex = 4
        Me.YNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ZLbl
        '
        Me.ZLbl.AutoSize = True
        Me.ZLbl.Location = New System.Drawing.Point(230, 60)
        Me.ZLbl.Name = "ZLbl"
        Me.ZLbl.Size = New System.Drawing.Size(14, 13)
        Me.ZLbl.TabIndex = 5
        Me.ZLbl.Text = "Z"
        '
        'ZNum
        '
        Me.ZNum.DecimalPlaces = 2
        Me.ZNum.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ZNum.Location = New System.Drawing.Point(248, 57)
        Me.ZNum.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.ZNum.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.ZNum.Name = "ZNum"
        Me.ZNum.Size = New System.Drawing.Size(80, 20)
        Me.ZNum.TabIndex = 6
        Me.ZNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PointsBox
        '
        Me.PointsBox.AutoSize = True
        Me.PointsBox.Checked = True
        Me.PointsBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PointsBox.Location = New System.Drawing.Point(10, 88)
        Me.PointsBox.Name = "PointsBox"
        Me.PointsBox.Size = New System.Drawing.Size(120, 17)
        Me.PointsBox.TabIndex = 7
        Me.PointsBox.Text = "Model points"
        Me.PointsBox.UseVisualStyleBackColor = True
        '
        'BoundBox
        '
        Me.BoundBox.AutoSize = True
        Me.BoundBox.Location = New System.Drawing.Point(140, 88)
        Me.BoundBox.Name = "BoundBox"
        Me.BoundBox.Size = New System.Drawing.Size(120, 17)
        Me.BoundBox.TabIndex = 8
        Me.BoundBox.Text = "Bounding"
        Me.BoundBox.UseVisualStyleBackColor = True
        '
        'ScaleBox
        '
        Me.ScaleBox.AutoSize = True
        Me.ScaleBox.Checked = True
        Me.ScaleBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScaleBox.Location = New System.Drawing.Point(270, 88)
        Me.ScaleBox.Name = "ScaleBox"
        Me.ScaleBox.Size = New System.Drawing.Size(120, 17)
        Me.ScaleBox.TabIndex = 9
        Me.ScaleBox.Text = "Scale"
        Me.ScaleBox.UseVisualStyleBackColor = True
        '
        'ResizeBt
        '
        Me.ResizeBt.Location = New System.Drawing.Point(321, 112)
        Me.ResizeBt.Name = "ResizeBt"
        Me.ResizeBt.Size = New System.Drawing.Size(110, 24)
        Me.ResizeBt.TabIndex = 10
        Me.ResizeBt.Text = "Resize"
        Me.ResizeBt.UseVisualStyleBackColor = True
        '
        'ViewLbl
        '
        Me.ViewLbl.AutoSize = True
        Me.ViewLbl.Location = New System.Drawing.Point(10, 150)
        Me.ViewLbl.Name = "ViewLbl"
        Me.ViewLbl.Size = New System.Drawing.Size(30, 13)
        Me.ViewLbl.TabIndex = 11
        Me.ViewLbl.Text = "View"
        '
        'ViewNum
        '
        Me.ViewNum.Location = New System.Drawing.Point(48, 147)
        Me.ViewNum.Name = "ViewNum"
        Me.ViewNum.Size = New System.Drawing.Size(50, 20)
        Me.ViewNum.TabIndex = 12
        '
        'ViewBt
        '
        Me.ViewBt.Location = New System.Drawing.Point(321, 144)
        Me.ViewBt.Name = "ViewBt"
        Me.ViewBt.Size = New System.Drawing.Size(110, 24)
        Me.ViewBt.TabIndex = 13
        Me.ViewBt.Text = "Resize View"
        Me.ViewBt.UseVisualStyleBackColor = True
        '
        'ExplodeFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 176)
        Me.Controls.Add(Me.ViewBt)
        Me.Controls.Add(Me.ViewNum)
        Me.Controls.Add(Me.ViewLbl)
        Me.Controls.Add(Me.ResizeBt)
        Me.Controls.Add(Me.ScaleBox)
        Me.Controls.Add(Me.BoundBox)
        Me.Controls.Add(Me.PointsBox)
        Me.Controls.Add(Me.ZNum)
        Me.Controls.Add(Me.ZLbl)
        Me.Controls.Add(Me.YNum)
        Me.Controls.Add(Me.YLbl)
        Me.Controls.Add(Me.XNum)
        Me.Controls.Add(Me.XLbl)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ExplodeFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Model Resizer"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.XNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LoadBt As System.Windows.Forms.Button
    Friend WithEvents FileBox As System.Windows.Forms.TextBox
    Friend WithEvents XLbl As System.Windows.Forms.Label
    Friend WithEvents XNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents YLbl As System.Windows.Forms.Label
    Friend WithEvents YNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents ZLbl As System.Windows.Forms.Label
    Friend WithEvents ZNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents PointsBox As System.Windows.Forms.CheckBox
    Friend WithEvents BoundBox As System.Windows.Forms.CheckBox
    Friend WithEvents ScaleBox As System.Windows.Forms.CheckBox
    Friend WithEvents ResizeBt As System.Windows.Forms.Button
    Friend WithEvents ViewLbl As System.Windows.Forms.Label
    Friend WithEvents ViewNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents ViewBt As System.Windows.Forms.Button
End Class
