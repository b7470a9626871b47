<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MPQCfrm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MPQCfrm))
        Me.LoadBtb = New System.Windows.Forms.Button
        Me.ItemsList = New System.Windows.Forms.ListBox
        Me.ListBox = New System.Windows.Forms.GroupBox
        Me.SearchFrom = New System.Windows.Forms.TextBox
        Me.SearchBT = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.MPQPath = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Savebtb = New System.Windows.Forms.Button
        Me.Open2 = New System.Windows.Forms.Button
        Me.Open1 = New System.Windows.Forms.Button
        Me.BLPPath = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.M2Path = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Info3 = New System.Windows.Forms.Label
        Me.Info2 = New System.Windows.Forms.Label
        Me.Info1 = New System.Windows.Forms.Label
        Me.myFD = New System.Windows.Forms.OpenFileDialog
        Me.MakeMPQbtb = New System.Windows.Forms.Button
        Me.RootBox = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.SaveAsBLP4 = New System.Windows.Forms.TextBox
        Me.OpenBLP4 = New System.Windows.Forms.Button
        Me.BLPBox4 = New System.Windows.Forms.CheckBox
        Me.FileBLP4 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.SaveAsBLP3 = New System.Windows.Forms.TextBox
        Me.OpenBLP3 = New System.Windows.Forms.Button
        Me.BLPBox3 = New System.Windows.Forms.CheckBox
        Me.FileBLP3 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.SaveAsBLP2 = New System.Windows.Forms.TextBox
        Me.OpenBLP2 = New System.Windows.Forms.Button
        Me.BLPBox2 = New System.Windows.Forms.CheckBox
        Me.FileBLP2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.SaveAsBLP1 = New System.Windows.Forms.TextBox
        Me.OpenBLP1 = New System.Windows.Forms.Button
        Me.BLPBox1 = New System.Windows.Forms.CheckBox
        Me.FileBLP1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LoadListBox = New System.Windows.Forms.GroupBox
        Me.ListCombo = New System.Windows.Forms.ComboBox
        Me.LoadListbtb = New System.Windows.Forms.Button
        Me.ListBox.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.LoadListBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'LoadBtb
        '
        Me.LoadBtb.Location = New System.Drawing.Point(6, 193)
        Me.LoadBtb.Name = "LoadBtb"
        Me.LoadBtb.Size = New System.Drawing.Size(138, 24)
        Me.LoadBtb.TabIndex = 0
        Me.LoadBtb.Text = "Create List"
        Me.LoadBtb.UseVisualStyleBackColor = True
        '
        'ItemsList
        '
        Me.ItemsList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ItemsList.FormattingEnabled = True
        Me.ItemsList.Location = New System.Drawing.Point(6, 17)
        Me.ItemsList.Name = "ItemsList"
        Me.ItemsList.Size = New System.Drawing.Size(164, 158)
        Me.ItemsList.Sorted = True
        Me.ItemsList.TabIndex = 1
        '
        'ListBox
        '
        Me.ListBox.Controls.Add(Me.SearchFrom)
        Me.ListBox.Controls.Add(Me.SearchBT)
        Me.ListBox.Controls.Add(Me.ItemsList)
        Me.ListBox.Location = New System.Drawing.Point(426, 3)
        Me.ListBox.Name = "ListBox"
        Me.ListBox.Size = New System.Drawing.Size(177, 213)
        Me.ListBox.TabIndex = 3
        Me.ListBox.TabStop = False
        Me.ListBox.Text = "Item To Make Into"
        '
        'SearchFrom
        '
        Me.SearchFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchFrom.Location = New System.Drawing.Point(83, 185)
        Me.SearchFrom.Name = "SearchFrom"
        Me.SearchFrom.Size = New System.Drawing.Size(88, 20)
        Me.SearchFrom.TabIndex = 4
        '
        'SearchBT
        '
        Me.SearchBT.Location = New System.Drawing.Point(6, 185)
        Me.SearchBT.Name = "SearchBT"
        Me.SearchBT.Size = New System.Drawing.Size(70, 22)
        Me.SearchBT.TabIndex = 3
        Me.SearchBT.Text = "Search"
        Me.SearchBT.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.MPQPath)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Savebtb)
        Me.GroupBox2.Controls.Add(Me.Open2)
        Me.GroupBox2.Controls.Add(Me.Open1)
        Me.GroupBox2.Controls.Add(Me.BLPPath)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.M2Path)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(414, 102)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Files"
        '
        'MPQPath
        '
        Me.MPQPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MPQPath.Location = New System.Drawing.Point(42, 71)
        Me.MPQPath.Name = "MPQPath"
        Me.MPQPath.Size = New System.Drawing.Size(297, 20)
        Me.MPQPath.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "MPQ:"
        '
        'Savebtb
        '
        Me.Savebtb.Location = New System.Drawing.Point(345, 71)
        Me.Savebtb.Name = "Savebtb"
        Me.Savebtb.Size = New System.Drawing.Size(63, 21)
        Me.Savebtb.TabIndex = 6
        Me.Savebtb.Text = "Save"
        Me.Savebtb.UseVisualStyleBackColor = True
        '
        'Open2
        '
        Me.Open2.Location = New System.Drawing.Point(345, 45)
        Me.Open2.Name = "Open2"
        Me.Open2.Size = New System.Drawing.Size(63, 20)
        Me.Open2.TabIndex = 5
        Me.Open2.Text = "Open"
        Me.Open2.UseVisualStyleBackColor = True
        '
        'Open1
        '
        Me.Open1.Location = New System.Drawing.Point(345, 19)
        Me.Open1.Name = "Open1"
        Me.Open1.Size = New System.Drawing.Size(63, 20)
        Me.Open1.TabIndex = 4
        Me.Open1.Text = "Open"
        Me.Open1.UseVisualStyleBackColor = True
        '
        'BLPPath
        '
        Me.BLPPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BLPPath.Location = New System.Drawing.Point(42, 45)
        Me.BLPPath.Name = "BLPPath"
        Me.BLPPath.Size = New System.Drawing.Size(297, 20)
        Me.BLPPath.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "BLP:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "M2:"
        '
        'M2Path
        '
        Me.M2Path.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M2Path.Location = New System.Drawing.Point(42, 19)
        Me.M2Path.Name = "M2Path"
        Me.M2Path.Size = New System.Drawing.Size(297, 20)
        Me.M2Path.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Info3)
        Me.GroupBox3.Controls.Add(Me.Info2)
        Me.GroupBox3.Controls.Add(Me.Info1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 111)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(414, 75)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Info"
        '
        'Info3
        '
        Me.Info3.AutoSize = True
        Me.Info3.Location = New System.Drawing.Point(6, 52)
        Me.Info3.Name = "Info3"
        Me.Info3.Size = New System.Drawing.Size(30, 13)
        Me.Info3.TabIndex = 3
        Me.Info3.Text = "BLP:"
        '
        'Info2
        '
        Me.Info2.AutoSize = True
        Me.Info2.Location = New System.Drawing.Point(6, 34)
        Me.Info2.Name = "Info2"
        Me.Info2.Size = New System.Drawing.Size(39, 13)
        Me.Info2.TabIndex = 2
        Me.Info2.Text = "Model:"
        '
        'Info1
        '
        Me.Info1.AutoSize = True
        Me.Info1.Location = New System.Drawing.Point(6, 16)
        Me.Info1.Name = "Info1"
        Me.Info1.Size = New System.Drawing.Size(38, 13)
        Me.Info1.TabIndex = 0
        Me.Info1.Text = "Name:"
        '
        'myFD
        '
        Me.myFD.FileName = "OpenFileDialog1"
        '
        'MakeMPQbtb
        '
        Me.MakeMPQbtb.Location = New System.Drawing.Point(337, 192)
        Me.MakeMPQbtb.Name = "MakeMPQbtb"
        Me.MakeMPQbtb.Size = New System.Drawing.Size(83, 24)
        Me.MakeMPQbtb.TabIndex = 6
        Me.MakeMPQbtb.Text = "Make MPQ"
        Me.MakeMPQbtb.UseVisualStyleBackColor = True
        '
        'RootBox
        '
        Me.RootBox.AutoSize = True
        Me.RootBox.Location = New System.Drawing.Point(150, 189)
        Me.RootBox.Name = "RootBox"
        Me.RootBox.Size = New System.Drawing.Size(116, 17)
        Me.RootBox.TabIndex = 7
        Me.RootBox.Text = "Custom Model BLP"
        Me.ToolTip1.SetToolTip(Me.RootBox, "This will put the blp in the root and will not rename it.")
        Me.RootBox.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(150, 203)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(159, 17)
        Me.CheckBox1.TabIndex = 8
        Me.CheckBox1.Text = "Rename MPQ to Item Name"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.SaveAsBLP4)
        Me.GroupBox4.Controls.Add(Me.OpenBLP4)
        Me.GroupBox4.Controls.Add(Me.BLPBox4)
        Me.GroupBox4.Controls.Add(Me.FileBLP4)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.SaveAsBLP3)
        Me.GroupBox4.Controls.Add(Me.OpenBLP3)
        Me.GroupBox4.Controls.Add(Me.BLPBox3)
        Me.GroupBox4.Controls.Add(Me.FileBLP3)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.SaveAsBLP2)
        Me.GroupBox4.Controls.Add(Me.OpenBLP2)
        Me.GroupBox4.Controls.Add(Me.BLPBox2)
        Me.GroupBox4.Controls.Add(Me.FileBLP2)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.SaveAsBLP1)
        Me.GroupBox4.Controls.Add(Me.OpenBLP1)
        Me.GroupBox4.Controls.Add(Me.BLPBox1)
        Me.GroupBox4.Controls.Add(Me.FileBLP1)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 222)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(595, 123)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Extra Blp's"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(354, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Save As:"
        '
        'SaveAsBLP4
        '
        Me.SaveAsBLP4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SaveAsBLP4.Location = New System.Drawing.Point(410, 96)
        Me.SaveAsBLP4.Name = "SaveAsBLP4"
        Me.SaveAsBLP4.Size = New System.Drawing.Size(178, 20)
        Me.SaveAsBLP4.TabIndex = 26
        '
        'OpenBLP4
        '
        Me.OpenBLP4.Location = New System.Drawing.Point(279, 96)
        Me.OpenBLP4.Name = "OpenBLP4"
        Me.OpenBLP4.Size = New System.Drawing.Size(69, 20)
        Me.OpenBLP4.TabIndex = 25
        Me.OpenBLP4.Text = "Open"
        Me.OpenBLP4.UseVisualStyleBackColor = True
        '
        'BLPBox4
        '
        Me.BLPBox4.AutoSize = True
        Me.BLPBox4.Location = New System.Drawing.Point(8, 99)
        Me.BLPBox4.Name = "BLPBox4"
        Me.BLPBox4.Size = New System.Drawing.Size(15, 14)
        Me.BLPBox4.TabIndex = 24
        Me.BLPBox4.UseVisualStyleBackColor = True
        '
        'FileBLP4
        '
        Me.FileBLP4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileBLP4.Location = New System.Drawing.Point(65, 96)
        Me.FileBLP4.Name = "FileBLP4"
        Me.FileBLP4.Size = New System.Drawing.Size(208, 20)
        Me.FileBLP4.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(29, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "BLP:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(354, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Save As:"
        '
        'SaveAsBLP3
        '
        Me.SaveAsBLP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SaveAsBLP3.Location = New System.Drawing.Point(410, 70)
        Me.SaveAsBLP3.Name = "SaveAsBLP3"
        Me.SaveAsBLP3.Size = New System.Drawing.Size(178, 20)
        Me.SaveAsBLP3.TabIndex = 20
        '
        'OpenBLP3
        '
        Me.OpenBLP3.Location = New System.Drawing.Point(279, 70)
        Me.OpenBLP3.Name = "OpenBLP3"
        Me.OpenBLP3.Size = New System.Drawing.Size(69, 20)
        Me.OpenBLP3.TabIndex = 19
        Me.OpenBLP3.Text = "Open"
        Me.OpenBLP3.UseVisualStyleBackColor = True
        '
        'BLPBox3
        '
        Me.BLPBox3.AutoSize = True
        Me.BLPBox3.Location = New System.Drawing.Point(8, 73)
        Me.BLPBox3.Name = "BLPBox3"
        Me.BLPBox3.Size = New System.Drawing.Size(15, 14)
        Me.BLPBox3.TabIndex = 18
        Me.BLPBox3.UseVisualStyleBackColor = True
        '
        'FileBLP3
        '
        Me.FileBLP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileBLP3.Location = New System.Drawing.Point(65, 70)
        Me.FileBLP3.Name = "FileBLP3"
        Me.FileBLP3.Size = New System.Drawing.Size(208, 20)
        Me.FileBLP3.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(29, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "BLP:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(354, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Save As:"
        '
        'SaveAsBLP2
        '
        Me.SaveAsBLP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SaveAsBLP2.Location = New System.Drawing.Point(410, 44)
        Me.SaveAsBLP2.Name = "SaveAsBLP2"
        Me.SaveAsBLP2.Size = New System.Drawing.Size(178, 20)
        Me.SaveAsBLP2.TabIndex = 14
        '
        'OpenBLP2
        '
        Me.OpenBLP2.Location = New System.Drawing.Point(279, 44)
        Me.OpenBLP2.Name = "OpenBLP2"
        Me.OpenBLP2.Size = New System.Drawing.Size(69, 20)
        Me.OpenBLP2.TabIndex = 13
        Me.OpenBLP2.Text = "Open"
        Me.OpenBLP2.UseVisualStyleBackColor = True
        '
        'BLPBox2
        '
        Me.BLPBox2.AutoSize = True
        Me.BLPBox2.Location = New System.Drawing.Point(8, 47)
        Me.BLPBox2.Name = "BLPBox2"
        Me.BLPBox2.Size = New System.Drawing.Size(15, 14)
        Me.BLPBox2.TabIndex = 12
        Me.BLPBox2.UseVisualStyleBackColor = True
        '
        'FileBLP2
        '
        Me.FileBLP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileBLP2.Location = New System.Drawing.Point(65, 44)
        Me.FileBLP2.Name = "FileBLP2"
        Me.FileBLP2.Size = New System.Drawing.Size(208, 20)
        Me.FileBLP2.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(29, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "BLP:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(354, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Save As:"
        '
        'SaveAsBLP1
        '
        Me.SaveAsBLP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SaveAsBLP1.Location = New System.Drawing.Point(410, 19)
        Me.SaveAsBLP1.Name = "SaveAsBLP1"
        Me.SaveAsBLP1.Size = New System.Drawing.Size(178, 20)
        Me.SaveAsBLP1.TabIndex = 8
        '
        'OpenBLP1
        '
        Me.OpenBLP1.Location = New System.Drawing.Point(279, 19)
        Me.OpenBLP1.Name = "OpenBLP1"
        Me.OpenBLP1.Size = New System.Drawing.Size(69, 20)
        Me.OpenBLP1.TabIndex = 7
        Me.OpenBLP1.Text = "Open"
        Me.OpenBLP1.UseVisualStyleBackColor = True
        '
        'BLPBox1
        '
        Me.BLPBox1.AutoSize = True
        Me.BLPBox1.Location = New System.Drawing.Point(8, 22)
        Me.BLPBox1.Name = "BLPBox1"
        Me.BLPBox1.Size = New System.Drawing.Size(15, 14)
        Me.BLPBox1.TabIndex = 6
        Me.BLPBox1.UseVisualStyleBackColor = True
        '
        'FileBLP1
        '
        Me.FileBLP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileBLP1.Location = New System.Drawing.Point(65, 19)
        Me.FileBLP1.Name = "FileBLP1"
        Me.FileBLP1.Size = New System.Drawing.Size(208, 20)
        Me.FileBLP1.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "BLP:"
        '
        'LoadListBox
        '
        Me.LoadListBox.Controls.Add(Me.ListCombo)
        Me.LoadListBox.Controls.Add(Me.LoadListbtb)
        Me.LoadListBox.Location = New System.Drawing.Point(6, 351)
        Me.LoadListBox.Name = "LoadListBox"
        Me.LoadListBox.Size = New System.Drawing.Size(302, 50)
        Me.LoadListBox.TabIndex = 10
        Me.LoadListBox.TabStop = False
        Me.LoadListBox.Text = "Load Different List"
        '
        'ListCombo
        '
        Me.ListCombo.FormattingEnabled = True
        Me.ListCombo.Items.AddRange(New Object() {"Items-Path1.txt", "Items-Path2.txt", "Items-Path3.txt"})
        Me.ListCombo.Location = New System.Drawing.Point(8, 19)
        Me.ListCombo.Name = "ListCombo"
        Me.ListCombo.Size = New System.Drawing.Size(167, 21)
        Me.ListCombo.TabIndex = 2
        Me.ListCombo.Text = "Items-Path1.txt"
        '
        'LoadListbtb
        '
        Me.LoadListbtb.Location = New System.Drawing.Point(190, 20)
        Me.LoadListbtb.Name = "LoadListbtb"
        Me.LoadListbtb.Size = New System.Drawing.Size(95, 20)
        Me.LoadListbtb.TabIndex = 1
        Me.LoadListbtb.Text = "Load"
        Me.LoadListbtb.UseVisualStyleBackColor = True
        '
        'MPQCfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 405)
        Me.Controls.Add(Me.LoadListBox)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.RootBox)
        Me.Controls.Add(Me.MakeMPQbtb)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ListBox)
        Me.Controls.Add(Me.LoadBtb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MPQCfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MPQ Creator V1.0"
        Me.ListBox.ResumeLayout(False)
        Me.ListBox.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.LoadListBox.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LoadBtb As System.Windows.Forms.Button
    Friend WithEvents ItemsList As System.Windows.Forms.ListBox
    Friend WithEvents ListBox As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Info3 As System.Windows.Forms.Label
    Friend WithEvents Info2 As System.Windows.Forms.Label
    Friend WithEvents Info1 As System.Windows.Forms.Label
    Friend WithEvents SearchFrom As System.Windows.Forms.TextBox
    Friend WithEvents SearchBT As System.Windows.Forms.Button
    Friend WithEvents Open2 As System.Windows.Forms.Button
    Friend WithEvents Open1 As System.Windows.Forms.Button
    Friend WithEvents BLPPath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents M2Path As System.Windows.Forms.TextBox
    Friend WithEvents myFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MPQPath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Savebtb As System.Windows.Forms.Button
    Friend WithEvents MakeMPQbtb As System.Windows.Forms.Button
    Friend WithEvents RootBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SaveAsBLP1 As System.Windows.Forms.TextBox
    Friend WithEvents OpenBLP1 As System.Windows.Forms.Button
    Friend WithEvents BLPBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents FileBLP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents SaveAsBLP4 As System.Windows.Forms.TextBox
    Friend WithEvents OpenBLP4 As System.Windows.Forms.Button
    Friend WithEvents BLPBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents FileBLP4 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents SaveAsBLP3 As System.Windows.Forms.TextBox
    Friend WithEvents OpenBLP3 As System.Windows.Forms.Button
    Friend WithEvents BLPBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents FileBLP3 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SaveAsBLP2 As System.Windows.Forms.TextBox
    Friend WithEvents OpenBLP2 As System.Windows.Forms.Button
    Friend WithEvents BLPBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents FileBLP2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LoadListBox As System.Windows.Forms.GroupBox
    Friend WithEvents ListCombo As System.Windows.Forms.ComboBox
    Friend WithEvents LoadListbtb As System.Windows.Forms.Button
End Class
