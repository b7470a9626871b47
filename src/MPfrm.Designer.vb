<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MPfrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MPfrm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LoadBt = New System.Windows.Forms.Button()
        Me.FileBox = New System.Windows.Forms.TextBox()
        Me.BoneLbl = New System.Windows.Forms.Label()
        Me.BoneBox = New System.Windows.Forms.TextBox()
        Me.XLbl = New System.Windows.Forms.Label()
        Me.XBox = New System.Windows.Forms.TextBox()
        Me.YLbl = New System.Windows.Forms.Label()
        Me.YBox = New System.Windows.Forms.TextBox()
        Me.ZLbl = New System.Windows.Forms.Label()
        Me.ZBox = New System.Windows.Forms.TextBox()
        Me.SaveBt = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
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
        'BoneLbl
        '
        Me.BoneLbl.AutoSize = True
        Me.BoneLbl.Location = New System.Drawing.Point(10, 60)
        Me.BoneLbl.Name = "BoneLbl"
        Me.BoneLbl.Size = New System.Drawing.Size(32, 13)
        Me.BoneLbl.TabIndex = 1
        Me.BoneLbl.Text = "Bone"
        '
        'BoneBox
        '
        Me.BoneBox.Location = New System.Drawing.Point(48, 57)
        Me.BoneBox.Name = "BoneBox"
        Me.BoneBox.Size = New System.Drawing.Size(50, 20)
        Me.BoneBox.TabIndex = 2
        '
        'XLbl
        '
        Me.XLbl.AutoSize = True
        Me.XLbl.Location = New System.Drawing.Point(110, 60)
        Me.XLbl.Name = "XLbl"
        Me.XLbl.Size = New System.Drawing.Size(14, 13)
        Me.XLbl.TabIndex = 3
        Me.XLbl.Text = "X"
        '
        'XBox
        '
        Me.XBox.Location = New System.Drawing.Point(128, 57)
        Me.XBox.Name = "XBox"
        Me.XBox.Size = New System.Drawing.Size(80, 20)
        Me.XBox.TabIndex = 4
        '
        'YLbl
        '
        Me.YLbl.AutoSize = True
        Me.YLbl.Location = New System.Drawing.Point(218, 60)
        Me.YLbl.Name = "YLbl"
        Me.YLbl.Size = New System.Drawing.Size(14, 13)
        Me.YLbl.TabIndex = 5
        Me.YLbl.Text = "Y"
        '
        'YBox
        '
        Me.YBox.Location = New System.Drawing.Point(236, 57)
        Me.YBox.Name = "YBox"
        Me.YBox.Size = New System.Drawing.Size(80, 20)
        Me.YBox.TabIndex = 6
        '
        'ZLbl
        '
        Me.ZLbl.AutoSize = True
        Me.ZLbl.Location = New System.Drawing.Point(326, 60)
        Me.ZLbl.Name = "ZLbl"
        Me.ZLbl.Size = New System.Drawing.Size(14, 13)
        Me.ZLbl.TabIndex = 7
        Me.ZLbl.Text = "Z"
        '
        'ZBox
        '
        Me.ZBox.Location = New System.Drawing.Point(344, 57)
        Me.ZBox.Name = "ZBox"
        Me.ZBox.Size = New System.Drawing.Size(80, 20)
        Me.ZBox.TabIndex = 8
        '
        'SaveBt
        '
        Me.SaveBt.Location = New System.Drawing.Point(350, 88)
        Me.SaveBt.Name = "SaveBt"
        Me.SaveBt.Size = New System.Drawing.Size(81, 24)
        Me.SaveBt.TabIndex = 9
        Me.SaveBt.Text = "Save"
        Me.SaveBt.UseVisualStyleBackColor = True
        '
        'MPfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 120)
        Me.Controls.Add(Me.SaveBt)
        Me.Controls.Add(Me.ZBox)
        Me.Controls.Add(Me.ZLbl)
        Me.Controls.Add(Me.YBox)
        Me.Controls.Add(Me.YLbl)
        Me.Controls.Add(Me.XBox)
        Me.Controls.Add(Me.XLbl)
        Me.Controls.Add(Me.BoneBox)
        Me.Controls.Add(Me.BoneLbl)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MPfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mount Point"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LoadBt As System.Windows.Forms.Button
    Friend WithEvents FileBox As System.Windows.Forms.TextBox
    Friend WithEvents BoneLbl As System.Windows.Forms.Label
    Friend WithEvents BoneBox As System.Windows.Forms.TextBox
    Friend WithEvents XLbl As System.Windows.Forms.Label
    Friend WithEvents XBox As System.Windows.Forms.TextBox
    Friend WithEvents YLbl As System.Windows.Forms.Label
    Friend WithEvents YBox As System.Windows.Forms.TextBox
    Friend WithEvents ZLbl As System.Windows.Forms.Label
    Friend WithEvents ZBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveBt As System.Windows.Forms.Button
End Class
