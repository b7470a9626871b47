<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MEfrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MEfrm))
        Me.Group1 = New System.Windows.Forms.GroupBox
        Me.OpenObj = New System.Windows.Forms.Button
        Me.ObjFile = New System.Windows.Forms.TextBox
        Me.SetObj = New System.Windows.Forms.Button
        Me.BCBox = New System.Windows.Forms.CheckBox
        Me.SubBox = New System.Windows.Forms.CheckBox
        Me.OpenM2 = New System.Windows.Forms.Button
        Me.FileText = New System.Windows.Forms.TextBox
        Me.LoadFileButton = New System.Windows.Forms.Button
        Me.Group2 = New System.Windows.Forms.GroupBox
        Me.GenThem = New System.Windows.Forms.CheckBox
        Me.OpenObj2 = New System.Windows.Forms.Button
        Me.ObjFile2 = New System.Windows.Forms.TextBox
        Me.SetObj2 = New System.Windows.Forms.Button
        Me.OpenM22 = New System.Windows.Forms.Button
        Me.FileText2 = New System.Windows.Forms.TextBox
        Me.LoadFileButton2 = New System.Windows.Forms.Button
        Me.BadBoy = New System.Windows.Forms.Label
        Me.Group1.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group1
        '
        Me.Group1.Controls.Add(Me.OpenObj)
        Me.Group1.Controls.Add(Me.ObjFile)
        Me.Group1.Controls.Add(Me.SetObj)
        Me.Group1.Controls.Add(Me.BCBox)
        Me.Group1.Controls.Add(Me.SubBox)
        Me.Group1.Controls.Add(Me.OpenM2)
        Me.Group1.Controls.Add(Me.FileText)
        Me.Group1.Controls.Add(Me.LoadFileButton)
        Me.Group1.Location = New System.Drawing.Point(12, 3)
        Me.Group1.Name = "Group1"
        Me.Group1.Size = New System.Drawing.Size(545, 100)
        Me.Group1.TabIndex = 9
        Me.Group1.TabStop = False
        Me.Group1.Text = "Model"
        '
        'OpenObj
        '
        Me.OpenObj.Location = New System.Drawing.Point(375, 50)
        Me.OpenObj.Name = "OpenObj"
        Me.OpenObj.Size = New System.Drawing.Size(76, 25)
        Me.OpenObj.TabIndex = 15
        Me.OpenObj.Text = "Open OBJ"
        Me.OpenObj.UseVisualStyleBackColor = True
        '
        'ObjFile
        '
        Me.ObjFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ObjFile.Location = New System.Drawing.Point(7, 50)
        Me.ObjFile.Name = "ObjFile"
        Me.ObjFile.Size = New System.Drawing.Size(363, 20)
        Me.ObjFile.TabIndex = 14
        Me.ObjFile.Text = "OBJ To Inject"
        '
        'SetObj
        '
        Me.SetObj.Location = New System.Drawing.Point(457, 50)
        Me.SetObj.Name = "SetObj"
        Me.SetObj.Size = New System.Drawing.Size(76, 25)
        Me.SetObj.TabIndex = 13
        Me.SetObj.Text = "OBJ To M2"
        Me.SetObj.UseVisualStyleBackColor = True
        '
        'BCBox
        '
        Me.BCBox.AutoSize = True
        Me.BCBox.Location = New System.Drawing.Point(95, 76)
        Me.BCBox.Name = "BCBox"
        Me.BCBox.Size = New System.Drawing.Size(133, 17)
        Me.BCBox.TabIndex = 12
        Me.BCBox.Text = "48 Bit SubMesh Model"
        Me.BCBox.UseVisualStyleBackColor = True
        Me.BCBox.Visible = False
        '
        'SubBox
        '
        Me.SubBox.AutoSize = True
        Me.SubBox.Location = New System.Drawing.Point(7, 77)
        Me.SubBox.Name = "SubBox"
        Me.SubBox.Size = New System.Drawing.Size(82, 17)
        Me.SubBox.TabIndex = 11
        Me.SubBox.Text = "Sub Groups"
        Me.SubBox.UseVisualStyleBackColor = True
        Me.SubBox.Visible = False
        '
        'OpenM2
        '
        Me.OpenM2.Location = New System.Drawing.Point(375, 19)
        Me.OpenM2.Name = "OpenM2"
        Me.OpenM2.Size = New System.Drawing.Size(76, 25)
        Me.OpenM2.TabIndex = 10
        Me.OpenM2.Text = "Open M2"
        Me.OpenM2.UseVisualStyleBackColor = True
        '
        'FileText
        '
        Me.FileText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileText.Location = New System.Drawing.Point(6, 19)
        Me.FileText.Name = "FileText"
        Me.FileText.Size = New System.Drawing.Size(363, 20)
        Me.FileText.TabIndex = 9
        Me.FileText.Text = "M2 To Be Edited"
        '
        'LoadFileButton
        '
        Me.LoadFileButton.Location = New System.Drawing.Point(457, 19)
        Me.LoadFileButton.Name = "LoadFileButton"
        Me.LoadFileButton.Size = New System.Drawing.Size(76, 25)
        Me.LoadFileButton.TabIndex = 8
        Me.LoadFileButton.Text = "M2 To OBJ"
        Me.LoadFileButton.UseVisualStyleBackColor = True
        '
        'Group2
        '
        Me.Group2.Controls.Add(Me.GenThem)
        Me.Group2.Controls.Add(Me.OpenObj2)
        Me.Group2.Controls.Add(Me.ObjFile2)
        Me.Group2.Controls.Add(Me.SetObj2)
        Me.Group2.Controls.Add(Me.OpenM22)
        Me.Group2.Controls.Add(Me.FileText2)
        Me.Group2.Controls.Add(Me.LoadFileButton2)
        Me.Group2.Location = New System.Drawing.Point(12, 109)
        Me.Group2.Name = "Group2"
        Me.Group2.Size = New System.Drawing.Size(545, 101)
        Me.Group2.TabIndex = 11
        Me.Group2.TabStop = False
        Me.Group2.Text = "Bounding Box"
        '
        'GenThem
        '
        Me.GenThem.AutoSize = True
        Me.GenThem.Location = New System.Drawing.Point(8, 76)
        Me.GenThem.Name = "GenThem"
        Me.GenThem.Size = New System.Drawing.Size(111, 17)
        Me.GenThem.TabIndex = 16
        Me.GenThem.Text = "Generate Normals"
        Me.GenThem.UseVisualStyleBackColor = True
        Me.GenThem.Visible = False
        '
        'OpenObj2
        '
        Me.OpenObj2.Enabled = False
        Me.OpenObj2.Location = New System.Drawing.Point(375, 50)
        Me.OpenObj2.Name = "OpenObj2"
        Me.OpenObj2.Size = New System.Drawing.Size(76, 25)
        Me.OpenObj2.TabIndex = 15
        Me.OpenObj2.Text = "Open OBJ"
        Me.OpenObj2.UseVisualStyleBackColor = True
        '
        'ObjFile2
        '
        Me.ObjFile2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ObjFile2.Enabled = False
        Me.ObjFile2.Location = New System.Drawing.Point(6, 50)
        Me.ObjFile2.Name = "ObjFile2"
        Me.ObjFile2.Size = New System.Drawing.Size(363, 20)
        Me.ObjFile2.TabIndex = 14
        Me.ObjFile2.Text = "Disabled"
        '
        'SetObj2
        '
        Me.SetObj2.Enabled = False
        Me.SetObj2.Location = New System.Drawing.Point(457, 50)
        Me.SetObj2.Name = "SetObj2"
        Me.SetObj2.Size = New System.Drawing.Size(76, 25)
        Me.SetObj2.TabIndex = 13
        Me.SetObj2.Text = "OBJ To M2"
        Me.SetObj2.UseVisualStyleBackColor = True
        '
        'OpenM22
        '
        Me.OpenM22.Location = New System.Drawing.Point(375, 19)
        Me.OpenM22.Name = "OpenM22"
        Me.OpenM22.Size = New System.Drawing.Size(76, 25)
        Me.OpenM22.TabIndex = 10
        Me.OpenM22.Text = "Open M2"
        Me.OpenM22.UseVisualStyleBackColor = True
        '
        'FileText2
        '
        Me.FileText2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileText2.Location = New System.Drawing.Point(6, 19)
        Me.FileText2.Name = "FileText2"
        Me.FileText2.Size = New System.Drawing.Size(363, 20)
        Me.FileText2.TabIndex = 9
        Me.FileText2.Text = "M2 To Be Edited"
        '
        'LoadFileButton2
        '
        Me.LoadFileButton2.Location = New System.Drawing.Point(457, 19)
        Me.LoadFileButton2.Name = "LoadFileButton2"
        Me.LoadFileButton2.Size = New System.Drawing.Size(76, 25)
        Me.LoadFileButton2.TabIndex = 8
        Me.LoadFileButton2.Text = "M2 To OBJ"
        Me.LoadFileButton2.UseVisualStyleBackColor = True
        '
        'BadBoy
        '
        Me.BadBoy.AutoSize = True
        Me.BadBoy.Location = New System.Drawing.Point(458, 213)
        Me.BadBoy.Name = "BadBoy"
        Me.BadBoy.Size = New System.Drawing.Size(94, 13)
        Me.BadBoy.TabIndex = 12
        Me.BadBoy.Text = "Unlocked Version!"
        Me.BadBoy.Visible = False
        '
        'MEfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 234)
        Me.Controls.Add(Me.BadBoy)
        Me.Controls.Add(Me.Group2)
        Me.Controls.Add(Me.Group1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MEfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "V.1.0"
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.Group2.ResumeLayout(False)
        Me.Group2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Group1 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenM2 As System.Windows.Forms.Button
    Friend WithEvents FileText As System.Windows.Forms.TextBox
    Friend WithEvents LoadFileButton As System.Windows.Forms.Button
    Friend WithEvents BCBox As System.Windows.Forms.CheckBox
    Friend WithEvents SubBox As System.Windows.Forms.CheckBox
    Friend WithEvents Group2 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenM22 As System.Windows.Forms.Button
    Friend WithEvents FileText2 As System.Windows.Forms.TextBox
    Friend WithEvents LoadFileButton2 As System.Windows.Forms.Button
    Friend WithEvents OpenObj As System.Windows.Forms.Button
    Friend WithEvents ObjFile As System.Windows.Forms.TextBox
    Friend WithEvents SetObj As System.Windows.Forms.Button
    Friend WithEvents OpenObj2 As System.Windows.Forms.Button
    Friend WithEvents ObjFile2 As System.Windows.Forms.TextBox
    Friend WithEvents SetObj2 As System.Windows.Forms.Button
    Friend WithEvents BadBoy As System.Windows.Forms.Label
    Friend WithEvents GenThem As System.Windows.Forms.CheckBox
End Class
