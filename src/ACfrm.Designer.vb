<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ACfrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ACfrm))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LoadBt = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AnimList = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AnimIdCombo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StartTxt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.EndTxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MoveSpeedTxt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PlaySpeedTxt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LoopCombo = New System.Windows.Forms.ComboBox()
        Me.SaveBt = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LoadBt)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(399, 43)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "File"
        '
        'LoadBt
        '
        Me.LoadBt.Location = New System.Drawing.Point(317, 16)
        Me.LoadBt.Name = "LoadBt"
        Me.LoadBt.Size = New System.Drawing.Size(75, 20)
        Me.LoadBt.TabIndex = 0
        Me.LoadBt.Text = "Load"
        Me.LoadBt.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(6, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(305, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ".m2 File here"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AnimList)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 235)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Animations"
        '
        'AnimList
        '
        Me.AnimList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AnimList.FormattingEnabled = True
        Me.AnimList.Location = New System.Drawing.Point(6, 16)
        Me.AnimList.Name = "AnimList"
        Me.AnimList.Size = New System.Drawing.Size(178, 210)
        Me.AnimList.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.AnimIdCombo)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.StartTxt)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.EndTxt)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.MoveSpeedTxt)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.PlaySpeedTxt)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.LoopCombo)
        Me.GroupBox2.Location = New System.Drawing.Point(201, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(203, 235)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Entry"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Animation:"
        '
        'AnimIdCombo
        '
        Me.AnimIdCombo.FormattingEnabled = True
        Me.AnimIdCombo.Location = New System.Drawing.Point(6, 32)
        Me.AnimIdCombo.Name = "AnimIdCombo"
        Me.AnimIdCombo.Size = New System.Drawing.Size(191, 21)
        Me.AnimIdCombo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Start:"
        '
        'StartTxt
        '
        Me.StartTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartTxt.Location = New System.Drawing.Point(95, 57)
        Me.StartTxt.Name = "StartTxt"
        Me.StartTxt.Size = New System.Drawing.Size(102, 20)
        Me.StartTxt.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "End:"
        '
        'EndTxt
        '
        Me.EndTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EndTxt.Location = New System.Drawing.Point(95, 83)
        Me.EndTxt.Name = "EndTxt"
        Me.EndTxt.Size = New System.Drawing.Size(102, 20)
        Me.EndTxt.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Moving Speed:"
        '
        'MoveSpeedTxt
        '
        Me.MoveSpeedTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MoveSpeedTxt.Location = New System.Drawing.Point(95, 109)
        Me.MoveSpeedTxt.Name = "MoveSpeedTxt"
        Me.MoveSpeedTxt.Size = New System.Drawing.Size(102, 20)
        Me.MoveSpeedTxt.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Playback Speed:"
        '
        'PlaySpeedTxt
        '
        Me.PlaySpeedTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlaySpeedTxt.Location = New System.Drawing.Point(95, 135)
        Me.PlaySpeedTxt.Name = "PlaySpeedTxt"
        Me.PlaySpeedTxt.Size = New System.Drawing.Size(102, 20)
        Me.PlaySpeedTxt.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Looping:"
        '
        'LoopCombo
        '
        Me.LoopCombo.FormattingEnabled = True
        Me.LoopCombo.Location = New System.Drawing.Point(6, 180)
        Me.LoopCombo.Name = "LoopCombo"
        Me.LoopCombo.Size = New System.Drawing.Size(191, 21)
        Me.LoopCombo.TabIndex = 11
        '
        'SaveBt
        '
        Me.SaveBt.Location = New System.Drawing.Point(306, 285)
        Me.SaveBt.Name = "SaveBt"
        Me.SaveBt.Size = New System.Drawing.Size(98, 22)
        Me.SaveBt.TabIndex = 14
        Me.SaveBt.Text = "Save"
        Me.SaveBt.UseVisualStyleBackColor = True
        '
        'ACfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 314)
        Me.Controls.Add(Me.SaveBt)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ACfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Animation Editor 1.0"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LoadBt As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AnimList As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AnimIdCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StartTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents EndTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MoveSpeedTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PlaySpeedTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LoopCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SaveBt As System.Windows.Forms.Button
End Class
