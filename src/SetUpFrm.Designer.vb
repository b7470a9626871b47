<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetUpFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetUpFrm))
        Me.OpenBt = New System.Windows.Forms.Button
        Me.FB1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SaveBT = New System.Windows.Forms.Button
        Me.MpqLbl = New System.Windows.Forms.Label
        Me.Group1 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Group2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Group1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenBt
        '
        Me.OpenBt.Location = New System.Drawing.Point(119, 57)
        Me.OpenBt.Name = "OpenBt"
        Me.OpenBt.Size = New System.Drawing.Size(98, 21)
        Me.OpenBt.TabIndex = 1
        Me.OpenBt.Text = "Open"
        Me.OpenBt.UseVisualStyleBackColor = True
        '
        'SaveBT
        '
        Me.SaveBT.Location = New System.Drawing.Point(117, 58)
        Me.SaveBT.Name = "SaveBT"
        Me.SaveBT.Size = New System.Drawing.Size(97, 21)
        Me.SaveBT.TabIndex = 2
        Me.SaveBT.Text = "Save"
        Me.SaveBT.UseVisualStyleBackColor = True
        '
        'MpqLbl
        '
        Me.MpqLbl.Location = New System.Drawing.Point(74, 14)
        Me.MpqLbl.Name = "MpqLbl"
        Me.MpqLbl.Size = New System.Drawing.Size(140, 40)
        Me.MpqLbl.TabIndex = 4
        Me.MpqLbl.Tag = ""
        '
        'Group1
        '
        Me.Group1.Controls.Add(Me.PictureBox1)
        Me.Group1.Controls.Add(Me.OpenBt)
        Me.Group1.Controls.Add(Me.MpqLbl)
        Me.Group1.Location = New System.Drawing.Point(4, 2)
        Me.Group1.Name = "Group1"
        Me.Group1.Size = New System.Drawing.Size(223, 84)
        Me.Group1.TabIndex = 5
        Me.Group1.TabStop = False
        Me.Group1.Text = "Data Path"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Step1
        Me.PictureBox1.Location = New System.Drawing.Point(5, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(66, 65)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Step2
        Me.PictureBox2.Location = New System.Drawing.Point(6, 14)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(66, 65)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'Group2
        '
        Me.Group2.Controls.Add(Me.PictureBox2)
        Me.Group2.Controls.Add(Me.SaveBT)
        Me.Group2.Location = New System.Drawing.Point(4, 87)
        Me.Group2.Name = "Group2"
        Me.Group2.Size = New System.Drawing.Size(222, 85)
        Me.Group2.TabIndex = 7
        Me.Group2.TabStop = False
        Me.Group2.Text = "Save"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 175)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Skip"
        '
        'SetUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(230, 191)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Group2)
        Me.Controls.Add(Me.Group1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SetUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SetUp"
        Me.Group1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenBt As System.Windows.Forms.Button
    Friend WithEvents FB1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveBT As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MpqLbl As System.Windows.Forms.Label
    Friend WithEvents Group1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Group2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
