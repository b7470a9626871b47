<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PEFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PEFrm))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LoadBt = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Colors3b = New System.Windows.Forms.TextBox
        Me.Colors3g = New System.Windows.Forms.TextBox
        Me.Colors3r = New System.Windows.Forms.TextBox
        Me.Colors3a = New System.Windows.Forms.TextBox
        Me.Colors2b = New System.Windows.Forms.TextBox
        Me.Colors2g = New System.Windows.Forms.TextBox
        Me.Colors2r = New System.Windows.Forms.TextBox
        Me.Colors2a = New System.Windows.Forms.TextBox
        Me.Colors1b = New System.Windows.Forms.TextBox
        Me.Colors1g = New System.Windows.Forms.TextBox
        Me.Colors1r = New System.Windows.Forms.TextBox
        Me.SizeC = New System.Windows.Forms.TextBox
        Me.SizeB = New System.Windows.Forms.TextBox
        Me.PosZ = New System.Windows.Forms.TextBox
        Me.PosX = New System.Windows.Forms.TextBox
        Me.PosY = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SizeA = New System.Windows.Forms.TextBox
        Me.Emittertxt = New System.Windows.Forms.TextBox
        Me.Blendingtxt = New System.Windows.Forms.TextBox
        Me.Colors1a = New System.Windows.Forms.TextBox
        Me.TextureIDtxt = New System.Windows.Forms.TextBox
        Me.Rotationtxt = New System.Windows.Forms.TextBox
        Me.Bonestxt = New System.Windows.Forms.TextBox
        Me.Flagstxt = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.SaveSmallBt = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.IntDataValueTxt = New System.Windows.Forms.TextBox
        Me.IntValuesList = New System.Windows.Forms.ListBox
        Me.ParmList = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ParticalCombo = New System.Windows.Forms.ComboBox
        Me.SaveBt = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LoadBt)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(367, 43)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "File"
        '
        'LoadBt
        '
        Me.LoadBt.Location = New System.Drawing.Point(286, 16)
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
        Me.TextBox1.Size = New System.Drawing.Size(274, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ".m2 File here"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Colors3b)
        Me.GroupBox1.Controls.Add(Me.Colors3g)
        Me.GroupBox1.Controls.Add(Me.Colors3r)
        Me.GroupBox1.Controls.Add(Me.Colors3a)
        Me.GroupBox1.Controls.Add(Me.Colors2b)
        Me.GroupBox1.Controls.Add(Me.Colors2g)
        Me.GroupBox1.Controls.Add(Me.Colors2r)
        Me.GroupBox1.Controls.Add(Me.Colors2a)
        Me.GroupBox1.Controls.Add(Me.Colors1b)
        Me.GroupBox1.Controls.Add(Me.Colors1g)
        Me.GroupBox1.Controls.Add(Me.Colors1r)
        Me.GroupBox1.Controls.Add(Me.SizeC)
        Me.GroupBox1.Controls.Add(Me.SizeB)
        Me.GroupBox1.Controls.Add(Me.PosZ)
        Me.GroupBox1.Controls.Add(Me.PosX)
        Me.GroupBox1.Controls.Add(Me.PosY)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.SizeA)
        Me.GroupBox1.Controls.Add(Me.Emittertxt)
        Me.GroupBox1.Controls.Add(Me.Blendingtxt)
        Me.GroupBox1.Controls.Add(Me.Colors1a)
        Me.GroupBox1.Controls.Add(Me.TextureIDtxt)
        Me.GroupBox1.Controls.Add(Me.Rotationtxt)
        Me.GroupBox1.Controls.Add(Me.Bonestxt)
        Me.GroupBox1.Controls.Add(Me.Flagstxt)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 76)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(366, 256)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Standard Block"
        '
        'Colors3b
        '
        Me.Colors3b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors3b.Location = New System.Drawing.Point(338, 149)
        Me.Colors3b.Name = "Colors3b"
        Me.Colors3b.Size = New System.Drawing.Size(18, 20)
        Me.Colors3b.TabIndex = 34
        '
        'Colors3g
        '
        Me.Colors3g.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors3g.Location = New System.Drawing.Point(319, 149)
        Me.Colors3g.Name = "Colors3g"
        Me.Colors3g.Size = New System.Drawing.Size(18, 20)
        Me.Colors3g.TabIndex = 33
        '
        'Colors3r
        '
        Me.Colors3r.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors3r.Location = New System.Drawing.Point(300, 149)
        Me.Colors3r.Name = "Colors3r"
        Me.Colors3r.Size = New System.Drawing.Size(18, 20)
        Me.Colors3r.TabIndex = 32
        '
        'Colors3a
        '
        Me.Colors3a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors3a.Location = New System.Drawing.Point(281, 149)
        Me.Colors3a.Name = "Colors3a"
        Me.Colors3a.Size = New System.Drawing.Size(18, 20)
        Me.Colors3a.TabIndex = 31
        Me.Colors3a.Text = "00"
        '
        'Colors2b
        '
        Me.Colors2b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors2b.Location = New System.Drawing.Point(238, 149)
        Me.Colors2b.Name = "Colors2b"
        Me.Colors2b.Size = New System.Drawing.Size(18, 20)
        Me.Colors2b.TabIndex = 30
        '
        'Colors2g
        '
        Me.Colors2g.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors2g.Location = New System.Drawing.Point(219, 149)
        Me.Colors2g.Name = "Colors2g"
        Me.Colors2g.Size = New System.Drawing.Size(18, 20)
        Me.Colors2g.TabIndex = 29
        '
        'Colors2r
        '
        Me.Colors2r.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors2r.Location = New System.Drawing.Point(200, 149)
        Me.Colors2r.Name = "Colors2r"
        Me.Colors2r.Size = New System.Drawing.Size(18, 20)
        Me.Colors2r.TabIndex = 28
        '
        'Colors2a
        '
        Me.Colors2a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors2a.Location = New System.Drawing.Point(181, 149)
        Me.Colors2a.Name = "Colors2a"
        Me.Colors2a.Size = New System.Drawing.Size(18, 20)
        Me.Colors2a.TabIndex = 27
        Me.Colors2a.Text = "00"
        '
        'Colors1b
        '
        Me.Colors1b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors1b.Location = New System.Drawing.Point(146, 149)
        Me.Colors1b.Name = "Colors1b"
        Me.Colors1b.Size = New System.Drawing.Size(18, 20)
        Me.Colors1b.TabIndex = 26
        '
        'Colors1g
        '
        Me.Colors1g.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors1g.Location = New System.Drawing.Point(127, 149)
        Me.Colors1g.Name = "Colors1g"
        Me.Colors1g.Size = New System.Drawing.Size(18, 20)
        Me.Colors1g.TabIndex = 25
        '
        'Colors1r
        '
        Me.Colors1r.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors1r.Location = New System.Drawing.Point(108, 149)
        Me.Colors1r.Name = "Colors1r"
        Me.Colors1r.Size = New System.Drawing.Size(18, 20)
        Me.Colors1r.TabIndex = 24
        '
        'SizeC
        '
        Me.SizeC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SizeC.Location = New System.Drawing.Point(271, 227)
        Me.SizeC.Name = "SizeC"
        Me.SizeC.Size = New System.Drawing.Size(85, 20)
        Me.SizeC.TabIndex = 23
        '
        'SizeB
        '
        Me.SizeB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SizeB.Location = New System.Drawing.Point(181, 227)
        Me.SizeB.Name = "SizeB"
        Me.SizeB.Size = New System.Drawing.Size(84, 20)
        Me.SizeB.TabIndex = 22
        '
        'PosZ
        '
        Me.PosZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PosZ.Location = New System.Drawing.Point(271, 73)
        Me.PosZ.Name = "PosZ"
        Me.PosZ.Size = New System.Drawing.Size(85, 20)
        Me.PosZ.TabIndex = 19
        '
        'PosX
        '
        Me.PosX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PosX.Location = New System.Drawing.Point(89, 73)
        Me.PosX.Name = "PosX"
        Me.PosX.Size = New System.Drawing.Size(85, 20)
        Me.PosX.TabIndex = 18
        '
        'PosY
        '
        Me.PosY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PosY.Location = New System.Drawing.Point(180, 73)
        Me.PosY.Name = "PosY"
        Me.PosY.Size = New System.Drawing.Size(85, 20)
        Me.PosY.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 229)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Size"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 203)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Emitter Type"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 177)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Blending"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Colors"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Texture ID"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Rotation"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Position"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Bones"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Flags"
        '
        'SizeA
        '
        Me.SizeA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SizeA.Location = New System.Drawing.Point(90, 227)
        Me.SizeA.Name = "SizeA"
        Me.SizeA.Size = New System.Drawing.Size(84, 20)
        Me.SizeA.TabIndex = 8
        '
        'Emittertxt
        '
        Me.Emittertxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Emittertxt.Location = New System.Drawing.Point(89, 201)
        Me.Emittertxt.Name = "Emittertxt"
        Me.Emittertxt.Size = New System.Drawing.Size(267, 20)
        Me.Emittertxt.TabIndex = 7
        '
        'Blendingtxt
        '
        Me.Blendingtxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Blendingtxt.Location = New System.Drawing.Point(89, 175)
        Me.Blendingtxt.Name = "Blendingtxt"
        Me.Blendingtxt.Size = New System.Drawing.Size(267, 20)
        Me.Blendingtxt.TabIndex = 6
        '
        'Colors1a
        '
        Me.Colors1a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Colors1a.Location = New System.Drawing.Point(89, 149)
        Me.Colors1a.Name = "Colors1a"
        Me.Colors1a.Size = New System.Drawing.Size(18, 20)
        Me.Colors1a.TabIndex = 5
        Me.Colors1a.Text = "00"
        '
        'TextureIDtxt
        '
        Me.TextureIDtxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextureIDtxt.Location = New System.Drawing.Point(89, 123)
        Me.TextureIDtxt.Name = "TextureIDtxt"
        Me.TextureIDtxt.Size = New System.Drawing.Size(267, 20)
        Me.TextureIDtxt.TabIndex = 4
        '
        'Rotationtxt
        '
        Me.Rotationtxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Rotationtxt.Location = New System.Drawing.Point(89, 97)
        Me.Rotationtxt.Name = "Rotationtxt"
        Me.Rotationtxt.Size = New System.Drawing.Size(267, 20)
        Me.Rotationtxt.TabIndex = 3
        '
        'Bonestxt
        '
        Me.Bonestxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bonestxt.Location = New System.Drawing.Point(89, 45)
        Me.Bonestxt.Name = "Bonestxt"
        Me.Bonestxt.Size = New System.Drawing.Size(267, 20)
        Me.Bonestxt.TabIndex = 1
        '
        'Flagstxt
        '
        Me.Flagstxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Flagstxt.Location = New System.Drawing.Point(89, 19)
        Me.Flagstxt.Name = "Flagstxt"
        Me.Flagstxt.Size = New System.Drawing.Size(267, 20)
        Me.Flagstxt.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SaveSmallBt)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.IntDataValueTxt)
        Me.GroupBox2.Controls.Add(Me.IntValuesList)
        Me.GroupBox2.Controls.Add(Me.ParmList)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 338)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(366, 109)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Animation Block"
        '
        'SaveSmallBt
        '
        Me.SaveSmallBt.Location = New System.Drawing.Point(290, 43)
        Me.SaveSmallBt.Name = "SaveSmallBt"
        Me.SaveSmallBt.Size = New System.Drawing.Size(67, 20)
        Me.SaveSmallBt.TabIndex = 4
        Me.SaveSmallBt.Text = "Save"
        Me.SaveSmallBt.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(185, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Value"
        '
        'IntDataValueTxt
        '
        Me.IntDataValueTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IntDataValueTxt.Location = New System.Drawing.Point(225, 17)
        Me.IntDataValueTxt.Name = "IntDataValueTxt"
        Me.IntDataValueTxt.Size = New System.Drawing.Size(132, 20)
        Me.IntDataValueTxt.TabIndex = 2
        '
        'IntValuesList
        '
        Me.IntValuesList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IntValuesList.FormattingEnabled = True
        Me.IntValuesList.Location = New System.Drawing.Point(10, 44)
        Me.IntValuesList.Name = "IntValuesList"
        Me.IntValuesList.Size = New System.Drawing.Size(165, 54)
        Me.IntValuesList.TabIndex = 1
        '
        'ParmList
        '
        Me.ParmList.FormattingEnabled = True
        Me.ParmList.Items.AddRange(New Object() {"0 -- Emission Speed", "1 -- Speed Variation", "2 -- Spread?", "3 -- Horizontal Range", "4 -- Gravity", "5 -- Lifespan", "6 -- Emission Rate", "7 -- Emission Area Length", "8 -- Emission Area Width", "9 -- Gravity?"})
        Me.ParmList.Location = New System.Drawing.Point(9, 19)
        Me.ParmList.Name = "ParmList"
        Me.ParmList.Size = New System.Drawing.Size(166, 21)
        Me.ParmList.TabIndex = 0
        Me.ParmList.Text = "0 -- Emission Speed"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Partical:"
        '
        'ParticalCombo
        '
        Me.ParticalCombo.FormattingEnabled = True
        Me.ParticalCombo.Location = New System.Drawing.Point(55, 49)
        Me.ParticalCombo.Name = "ParticalCombo"
        Me.ParticalCombo.Size = New System.Drawing.Size(121, 21)
        Me.ParticalCombo.TabIndex = 13
        '
        'SaveBt
        '
        Me.SaveBt.Location = New System.Drawing.Point(272, 453)
        Me.SaveBt.Name = "SaveBt"
        Me.SaveBt.Size = New System.Drawing.Size(100, 28)
        Me.SaveBt.TabIndex = 14
        Me.SaveBt.Text = "Save Changes"
        Me.SaveBt.UseVisualStyleBackColor = True
        '
        'PEFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 485)
        Me.Controls.Add(Me.SaveBt)
        Me.Controls.Add(Me.ParticalCombo)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "PEFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Particle Editor v1.0"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LoadBt As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SizeA As System.Windows.Forms.TextBox
    Friend WithEvents Emittertxt As System.Windows.Forms.TextBox
    Friend WithEvents Blendingtxt As System.Windows.Forms.TextBox
    Friend WithEvents Colors1a As System.Windows.Forms.TextBox
    Friend WithEvents TextureIDtxt As System.Windows.Forms.TextBox
    Friend WithEvents Rotationtxt As System.Windows.Forms.TextBox
    Friend WithEvents PosY As System.Windows.Forms.TextBox
    Friend WithEvents Bonestxt As System.Windows.Forms.TextBox
    Friend WithEvents Flagstxt As System.Windows.Forms.TextBox
    Friend WithEvents PosZ As System.Windows.Forms.TextBox
    Friend WithEvents PosX As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SizeC As System.Windows.Forms.TextBox
    Friend WithEvents SizeB As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ParticalCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ParmList As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents IntDataValueTxt As System.Windows.Forms.TextBox
    Friend WithEvents IntValuesList As System.Windows.Forms.ListBox
    Friend WithEvents SaveBt As System.Windows.Forms.Button
    Friend WithEvents Colors1b As System.Windows.Forms.TextBox
    Friend WithEvents Colors1g As System.Windows.Forms.TextBox
    Friend WithEvents Colors1r As System.Windows.Forms.TextBox
    Friend WithEvents Colors3b As System.Windows.Forms.TextBox
    Friend WithEvents Colors3g As System.Windows.Forms.TextBox
    Friend WithEvents Colors3r As System.Windows.Forms.TextBox
    Friend WithEvents Colors3a As System.Windows.Forms.TextBox
    Friend WithEvents Colors2b As System.Windows.Forms.TextBox
    Friend WithEvents Colors2g As System.Windows.Forms.TextBox
    Friend WithEvents Colors2r As System.Windows.Forms.TextBox
    Friend WithEvents Colors2a As System.Windows.Forms.TextBox
    Friend WithEvents SaveSmallBt As System.Windows.Forms.Button
End Class
