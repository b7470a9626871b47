<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SBfrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SBfrm))
        Me.MainTree = New System.Windows.Forms.TreeView
        Me.Group2 = New System.Windows.Forms.GroupBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.OutTxt = New System.Windows.Forms.TextBox
        Me.InnTxt = New System.Windows.Forms.TextBox
        Me.IDText = New System.Windows.Forms.TextBox
        Me.MyLbl1 = New System.Windows.Forms.Label
        Me.SaveBT = New System.Windows.Forms.Button
        Me.MyLbl3 = New System.Windows.Forms.Label
        Me.MyLbl2 = New System.Windows.Forms.Label
        Me.Group4 = New System.Windows.Forms.GroupBox
        Me.Group5 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.BoxA3 = New System.Windows.Forms.ComboBox
        Me.BoxA2 = New System.Windows.Forms.ComboBox
        Me.BoxA1 = New System.Windows.Forms.ComboBox
        Me.AlphaLlb1 = New System.Windows.Forms.Label
        Me.SaveColorBt = New System.Windows.Forms.Button
        Me.ColorDisp = New System.Windows.Forms.PictureBox
        Me.AText1 = New System.Windows.Forms.TextBox
        Me.DeleteBT = New System.Windows.Forms.Button
        Me.Group6 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.BoxB3 = New System.Windows.Forms.ComboBox
        Me.BoxB2 = New System.Windows.Forms.ComboBox
        Me.BoxB1 = New System.Windows.Forms.ComboBox
        Me.AText2 = New System.Windows.Forms.TextBox
        Me.AddBt = New System.Windows.Forms.Button
        Me.ColorDisp2 = New System.Windows.Forms.PictureBox
        Me.LightIntTree = New System.Windows.Forms.TreeView
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.COLORD = New System.Windows.Forms.ColorDialog
        Me.WorldPortTXT = New System.Windows.Forms.TextBox
        Me.MyBox = New System.Windows.Forms.PictureBox
        Me.Group7 = New System.Windows.Forms.GroupBox
        Me.OpenFolderBt = New System.Windows.Forms.Button
        Me.SavePath = New System.Windows.Forms.TextBox
        Me.FB1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ReloadBT = New System.Windows.Forms.Button
        Me.DataPath = New System.Windows.Forms.TextBox
        Me.OpenFolder2 = New System.Windows.Forms.Button
        Me.Group1 = New System.Windows.Forms.GroupBox
        Me.Cake = New System.Windows.Forms.Label
        Me.Group3 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Alpha3Lbl = New System.Windows.Forms.Label
        Me.Alpha2Lbl = New System.Windows.Forms.Label
        Me.Alpha3Bar = New System.Windows.Forms.TrackBar
        Me.Alpha2Bar = New System.Windows.Forms.TrackBar
        Me.Alpha1Lbl = New System.Windows.Forms.Label
        Me.Alpha1Bar = New System.Windows.Forms.TrackBar
        Me.MyLbl6 = New System.Windows.Forms.Label
        Me.MyLbl5 = New System.Windows.Forms.Label
        Me.MyLbl4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Group2.SuspendLayout()
        Me.Group4.SuspendLayout()
        Me.Group5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.ColorDisp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.ColorDisp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group7.SuspendLayout()
        Me.Group1.SuspendLayout()
        Me.Group3.SuspendLayout()
        CType(Me.Alpha3Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Alpha2Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Alpha1Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTree
        '
        Me.MainTree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainTree.Location = New System.Drawing.Point(8, 49)
        Me.MainTree.Name = "MainTree"
        Me.MainTree.Size = New System.Drawing.Size(199, 181)
        Me.MainTree.TabIndex = 8
        '
        'Group2
        '
        Me.Group2.Controls.Add(Me.TextBox4)
        Me.Group2.Controls.Add(Me.Label2)
        Me.Group2.Controls.Add(Me.Label1)
        Me.Group2.Controls.Add(Me.TextBox3)
        Me.Group2.Controls.Add(Me.OutTxt)
        Me.Group2.Controls.Add(Me.InnTxt)
        Me.Group2.Controls.Add(Me.IDText)
        Me.Group2.Controls.Add(Me.MyLbl1)
        Me.Group2.Controls.Add(Me.SaveBT)
        Me.Group2.Controls.Add(Me.MyLbl3)
        Me.Group2.Controls.Add(Me.MyLbl2)
        Me.Group2.Location = New System.Drawing.Point(213, 43)
        Me.Group2.Name = "Group2"
        Me.Group2.Size = New System.Drawing.Size(112, 213)
        Me.Group2.TabIndex = 9
        Me.Group2.TabStop = False
        Me.Group2.Text = "Info"
        '
        'TextBox4
        '
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.Location = New System.Drawing.Point(10, 158)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(91, 20)
        Me.TextBox4.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Y:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "X:"
        '
        'TextBox3
        '
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Location = New System.Drawing.Point(10, 123)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(91, 20)
        Me.TextBox3.TabIndex = 13
        '
        'OutTxt
        '
        Me.OutTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OutTxt.Location = New System.Drawing.Point(10, 89)
        Me.OutTxt.Name = "OutTxt"
        Me.OutTxt.Size = New System.Drawing.Size(91, 20)
        Me.OutTxt.TabIndex = 12
        '
        'InnTxt
        '
        Me.InnTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InnTxt.Location = New System.Drawing.Point(10, 57)
        Me.InnTxt.Name = "InnTxt"
        Me.InnTxt.Size = New System.Drawing.Size(91, 20)
        Me.InnTxt.TabIndex = 11
        '
        'IDText
        '
        Me.IDText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IDText.Location = New System.Drawing.Point(10, 25)
        Me.IDText.Name = "IDText"
        Me.IDText.Size = New System.Drawing.Size(91, 20)
        Me.IDText.TabIndex = 7
        '
        'MyLbl1
        '
        Me.MyLbl1.AutoSize = True
        Me.MyLbl1.Location = New System.Drawing.Point(7, 12)
        Me.MyLbl1.Name = "MyLbl1"
        Me.MyLbl1.Size = New System.Drawing.Size(39, 13)
        Me.MyLbl1.TabIndex = 6
        Me.MyLbl1.Text = "Sky ID"
        '
        'SaveBT
        '
        Me.SaveBT.Location = New System.Drawing.Point(10, 184)
        Me.SaveBT.Name = "SaveBT"
        Me.SaveBT.Size = New System.Drawing.Size(91, 21)
        Me.SaveBT.TabIndex = 10
        Me.SaveBT.Text = "Save Change"
        Me.SaveBT.UseVisualStyleBackColor = True
        '
        'MyLbl3
        '
        Me.MyLbl3.AutoSize = True
        Me.MyLbl3.Location = New System.Drawing.Point(7, 77)
        Me.MyLbl3.Name = "MyLbl3"
        Me.MyLbl3.Size = New System.Drawing.Size(72, 13)
        Me.MyLbl3.TabIndex = 2
        Me.MyLbl3.Text = "Outter Radius"
        '
        'MyLbl2
        '
        Me.MyLbl2.AutoSize = True
        Me.MyLbl2.Location = New System.Drawing.Point(7, 45)
        Me.MyLbl2.Name = "MyLbl2"
        Me.MyLbl2.Size = New System.Drawing.Size(67, 13)
        Me.MyLbl2.TabIndex = 0
        Me.MyLbl2.Text = "Inner Radius"
        '
        'Group4
        '
        Me.Group4.Controls.Add(Me.Group5)
        Me.Group4.Controls.Add(Me.DeleteBT)
        Me.Group4.Controls.Add(Me.Group6)
        Me.Group4.Controls.Add(Me.LightIntTree)
        Me.Group4.Location = New System.Drawing.Point(7, 262)
        Me.Group4.Name = "Group4"
        Me.Group4.Size = New System.Drawing.Size(442, 281)
        Me.Group4.TabIndex = 15
        Me.Group4.TabStop = False
        Me.Group4.Text = "SkyBox Color Options"
        '
        'Group5
        '
        Me.Group5.Controls.Add(Me.GroupBox5)
        Me.Group5.Controls.Add(Me.AlphaLlb1)
        Me.Group5.Controls.Add(Me.SaveColorBt)
        Me.Group5.Controls.Add(Me.ColorDisp)
        Me.Group5.Controls.Add(Me.AText1)
        Me.Group5.Location = New System.Drawing.Point(267, 14)
        Me.Group5.Name = "Group5"
        Me.Group5.Size = New System.Drawing.Size(168, 123)
        Me.Group5.TabIndex = 25
        Me.Group5.TabStop = False
        Me.Group5.Text = "Current Selection"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.BoxA3)
        Me.GroupBox5.Controls.Add(Me.BoxA2)
        Me.GroupBox5.Controls.Add(Me.BoxA1)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 44)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(150, 46)
        Me.GroupBox5.TabIndex = 27
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Time"
        '
        'BoxA3
        '
        Me.BoxA3.FormattingEnabled = True
        Me.BoxA3.Items.AddRange(New Object() {"AM", "PM"})
        Me.BoxA3.Location = New System.Drawing.Point(106, 16)
        Me.BoxA3.Name = "BoxA3"
        Me.BoxA3.Size = New System.Drawing.Size(42, 21)
        Me.BoxA3.TabIndex = 2
        Me.BoxA3.Text = "AM"
        '
        'BoxA2
        '
        Me.BoxA2.FormattingEnabled = True
        Me.BoxA2.Location = New System.Drawing.Point(56, 16)
        Me.BoxA2.Name = "BoxA2"
        Me.BoxA2.Size = New System.Drawing.Size(44, 21)
        Me.BoxA2.TabIndex = 1
        Me.BoxA2.Text = "00"
        '
        'BoxA1
        '
        Me.BoxA1.FormattingEnabled = True
        Me.BoxA1.Items.AddRange(New Object() {"12", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11"})
        Me.BoxA1.Location = New System.Drawing.Point(7, 16)
        Me.BoxA1.Name = "BoxA1"
        Me.BoxA1.Size = New System.Drawing.Size(43, 21)
        Me.BoxA1.TabIndex = 0
        Me.BoxA1.Text = "12"
        '
        'AlphaLlb1
        '
        Me.AlphaLlb1.AutoSize = True
        Me.AlphaLlb1.Location = New System.Drawing.Point(74, 96)
        Me.AlphaLlb1.Name = "AlphaLlb1"
        Me.AlphaLlb1.Size = New System.Drawing.Size(34, 13)
        Me.AlphaLlb1.TabIndex = 26
        Me.AlphaLlb1.Text = "Alpha"
        '
        'SaveColorBt
        '
        Me.SaveColorBt.Location = New System.Drawing.Point(111, 14)
        Me.SaveColorBt.Name = "SaveColorBt"
        Me.SaveColorBt.Size = New System.Drawing.Size(47, 24)
        Me.SaveColorBt.TabIndex = 22
        Me.SaveColorBt.Text = "Save"
        Me.SaveColorBt.UseVisualStyleBackColor = True
        '
        'ColorDisp
        '
        Me.ColorDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorDisp.Location = New System.Drawing.Point(6, 14)
        Me.ColorDisp.Name = "ColorDisp"
        Me.ColorDisp.Size = New System.Drawing.Size(99, 24)
        Me.ColorDisp.TabIndex = 21
        Me.ColorDisp.TabStop = False
        '
        'AText1
        '
        Me.AText1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AText1.Location = New System.Drawing.Point(113, 96)
        Me.AText1.Name = "AText1"
        Me.AText1.Size = New System.Drawing.Size(45, 20)
        Me.AText1.TabIndex = 23
        Me.AText1.Text = "0"
        '
        'DeleteBT
        '
        Me.DeleteBT.Location = New System.Drawing.Point(6, 251)
        Me.DeleteBT.Name = "DeleteBT"
        Me.DeleteBT.Size = New System.Drawing.Size(85, 24)
        Me.DeleteBT.TabIndex = 20
        Me.DeleteBT.Text = "Delete Entry"
        Me.DeleteBT.UseVisualStyleBackColor = True
        '
        'Group6
        '
        Me.Group6.Controls.Add(Me.Label5)
        Me.Group6.Controls.Add(Me.GroupBox7)
        Me.Group6.Controls.Add(Me.AText2)
        Me.Group6.Controls.Add(Me.AddBt)
        Me.Group6.Controls.Add(Me.ColorDisp2)
        Me.Group6.Location = New System.Drawing.Point(267, 143)
        Me.Group6.Name = "Group6"
        Me.Group6.Size = New System.Drawing.Size(168, 132)
        Me.Group6.TabIndex = 18
        Me.Group6.TabStop = False
        Me.Group6.Text = "New"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(74, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Alpha"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.BoxB3)
        Me.GroupBox7.Controls.Add(Me.BoxB2)
        Me.GroupBox7.Controls.Add(Me.BoxB1)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 49)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(150, 46)
        Me.GroupBox7.TabIndex = 28
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Time"
        '
        'BoxB3
        '
        Me.BoxB3.FormattingEnabled = True
        Me.BoxB3.Items.AddRange(New Object() {"AM", "PM"})
        Me.BoxB3.Location = New System.Drawing.Point(106, 16)
        Me.BoxB3.Name = "BoxB3"
        Me.BoxB3.Size = New System.Drawing.Size(42, 21)
        Me.BoxB3.TabIndex = 2
        Me.BoxB3.Text = "AM"
        '
        'BoxB2
        '
        Me.BoxB2.FormattingEnabled = True
        Me.BoxB2.Location = New System.Drawing.Point(56, 16)
        Me.BoxB2.Name = "BoxB2"
        Me.BoxB2.Size = New System.Drawing.Size(44, 21)
        Me.BoxB2.TabIndex = 1
        Me.BoxB2.Text = "00"
        '
        'BoxB1
        '
        Me.BoxB1.FormattingEnabled = True
        Me.BoxB1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.BoxB1.Location = New System.Drawing.Point(7, 16)
        Me.BoxB1.Name = "BoxB1"
        Me.BoxB1.Size = New System.Drawing.Size(43, 21)
        Me.BoxB1.TabIndex = 0
        Me.BoxB1.Text = "1"
        '
        'AText2
        '
        Me.AText2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AText2.Location = New System.Drawing.Point(113, 101)
        Me.AText2.Name = "AText2"
        Me.AText2.Size = New System.Drawing.Size(45, 20)
        Me.AText2.TabIndex = 24
        Me.AText2.Text = "0"
        '
        'AddBt
        '
        Me.AddBt.Location = New System.Drawing.Point(111, 19)
        Me.AddBt.Name = "AddBt"
        Me.AddBt.Size = New System.Drawing.Size(45, 24)
        Me.AddBt.TabIndex = 17
        Me.AddBt.Text = "Add"
        Me.AddBt.UseVisualStyleBackColor = True
        '
        'ColorDisp2
        '
        Me.ColorDisp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorDisp2.Location = New System.Drawing.Point(8, 19)
        Me.ColorDisp2.Name = "ColorDisp2"
        Me.ColorDisp2.Size = New System.Drawing.Size(97, 24)
        Me.ColorDisp2.TabIndex = 15
        Me.ColorDisp2.TabStop = False
        '
        'LightIntTree
        '
        Me.LightIntTree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LightIntTree.Location = New System.Drawing.Point(6, 19)
        Me.LightIntTree.Name = "LightIntTree"
        Me.LightIntTree.Size = New System.Drawing.Size(255, 226)
        Me.LightIntTree.TabIndex = 17
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(165, 19)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(58, 20)
        Me.TextBox1.TabIndex = 27
        Me.TextBox1.Text = "0"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(7, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(152, 20)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "Del All But Index"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(358, 13)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(76, 23)
        Me.Button5.TabIndex = 17
        Me.Button5.Text = "Save Files"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'WorldPortTXT
        '
        Me.WorldPortTXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WorldPortTXT.Location = New System.Drawing.Point(7, 236)
        Me.WorldPortTXT.Name = "WorldPortTXT"
        Me.WorldPortTXT.Size = New System.Drawing.Size(200, 20)
        Me.WorldPortTXT.TabIndex = 21
        '
        'MyBox
        '
        Me.MyBox.BackColor = System.Drawing.Color.Black
        Me.MyBox.Location = New System.Drawing.Point(455, 9)
        Me.MyBox.Name = "MyBox"
        Me.MyBox.Size = New System.Drawing.Size(18, 15)
        Me.MyBox.TabIndex = 22
        Me.MyBox.TabStop = False
        Me.MyBox.Visible = False
        '
        'Group7
        '
        Me.Group7.Controls.Add(Me.OpenFolderBt)
        Me.Group7.Controls.Add(Me.SavePath)
        Me.Group7.Controls.Add(Me.Button5)
        Me.Group7.Location = New System.Drawing.Point(7, 543)
        Me.Group7.Name = "Group7"
        Me.Group7.Size = New System.Drawing.Size(442, 42)
        Me.Group7.TabIndex = 23
        Me.Group7.TabStop = False
        Me.Group7.Text = "Save"
        '
        'OpenFolderBt
        '
        Me.OpenFolderBt.Location = New System.Drawing.Point(269, 13)
        Me.OpenFolderBt.Name = "OpenFolderBt"
        Me.OpenFolderBt.Size = New System.Drawing.Size(83, 23)
        Me.OpenFolderBt.TabIndex = 19
        Me.OpenFolderBt.Text = "Open Folder"
        Me.OpenFolderBt.UseVisualStyleBackColor = True
        '
        'SavePath
        '
        Me.SavePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SavePath.Location = New System.Drawing.Point(6, 13)
        Me.SavePath.Name = "SavePath"
        Me.SavePath.Size = New System.Drawing.Size(253, 20)
        Me.SavePath.TabIndex = 18
        Me.SavePath.Text = "Save Path"
        '
        'ReloadBT
        '
        Me.ReloadBT.Location = New System.Drawing.Point(353, 12)
        Me.ReloadBT.Name = "ReloadBT"
        Me.ReloadBT.Size = New System.Drawing.Size(84, 20)
        Me.ReloadBT.TabIndex = 24
        Me.ReloadBT.Text = "Load Files"
        Me.ReloadBT.UseVisualStyleBackColor = True
        '
        'DataPath
        '
        Me.DataPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataPath.Location = New System.Drawing.Point(8, 14)
        Me.DataPath.Name = "DataPath"
        Me.DataPath.Size = New System.Drawing.Size(255, 20)
        Me.DataPath.TabIndex = 25
        '
        'OpenFolder2
        '
        Me.OpenFolder2.Location = New System.Drawing.Point(269, 12)
        Me.OpenFolder2.Name = "OpenFolder2"
        Me.OpenFolder2.Size = New System.Drawing.Size(78, 20)
        Me.OpenFolder2.TabIndex = 26
        Me.OpenFolder2.Text = "Open Folder"
        Me.OpenFolder2.UseVisualStyleBackColor = True
        '
        'Group1
        '
        Me.Group1.Controls.Add(Me.DataPath)
        Me.Group1.Controls.Add(Me.OpenFolder2)
        Me.Group1.Controls.Add(Me.ReloadBT)
        Me.Group1.Location = New System.Drawing.Point(7, 3)
        Me.Group1.Name = "Group1"
        Me.Group1.Size = New System.Drawing.Size(442, 40)
        Me.Group1.TabIndex = 27
        Me.Group1.TabStop = False
        Me.Group1.Text = "Template Files"
        '
        'Cake
        '
        Me.Cake.AutoSize = True
        Me.Cake.Location = New System.Drawing.Point(455, 9)
        Me.Cake.Name = "Cake"
        Me.Cake.Size = New System.Drawing.Size(92, 13)
        Me.Cake.TabIndex = 29
        Me.Cake.Text = "The Cake Is A Lie"
        '
        'Group3
        '
        Me.Group3.Controls.Add(Me.Button1)
        Me.Group3.Controls.Add(Me.Alpha3Lbl)
        Me.Group3.Controls.Add(Me.Alpha2Lbl)
        Me.Group3.Controls.Add(Me.Alpha3Bar)
        Me.Group3.Controls.Add(Me.Alpha2Bar)
        Me.Group3.Controls.Add(Me.Alpha1Lbl)
        Me.Group3.Controls.Add(Me.Alpha1Bar)
        Me.Group3.Controls.Add(Me.MyLbl6)
        Me.Group3.Controls.Add(Me.MyLbl5)
        Me.Group3.Controls.Add(Me.MyLbl4)
        Me.Group3.Location = New System.Drawing.Point(331, 43)
        Me.Group3.Name = "Group3"
        Me.Group3.Size = New System.Drawing.Size(118, 213)
        Me.Group3.TabIndex = 30
        Me.Group3.TabStop = False
        Me.Group3.Text = "Alpha's"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(10, 184)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 21)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Save Changes"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Alpha3Lbl
        '
        Me.Alpha3Lbl.AutoSize = True
        Me.Alpha3Lbl.Location = New System.Drawing.Point(13, 169)
        Me.Alpha3Lbl.Name = "Alpha3Lbl"
        Me.Alpha3Lbl.Size = New System.Drawing.Size(21, 13)
        Me.Alpha3Lbl.TabIndex = 11
        Me.Alpha3Lbl.Text = "0%"
        '
        'Alpha2Lbl
        '
        Me.Alpha2Lbl.AutoSize = True
        Me.Alpha2Lbl.Location = New System.Drawing.Point(13, 110)
        Me.Alpha2Lbl.Name = "Alpha2Lbl"
        Me.Alpha2Lbl.Size = New System.Drawing.Size(21, 13)
        Me.Alpha2Lbl.TabIndex = 10
        Me.Alpha2Lbl.Text = "0%"
        '
        'Alpha3Bar
        '
        Me.Alpha3Bar.Location = New System.Drawing.Point(6, 146)
        Me.Alpha3Bar.Maximum = 100
        Me.Alpha3Bar.Name = "Alpha3Bar"
        Me.Alpha3Bar.Size = New System.Drawing.Size(102, 42)
        Me.Alpha3Bar.TabIndex = 9
        Me.Alpha3Bar.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Alpha2Bar
        '
        Me.Alpha2Bar.Location = New System.Drawing.Point(6, 85)
        Me.Alpha2Bar.Maximum = 100
        Me.Alpha2Bar.Name = "Alpha2Bar"
        Me.Alpha2Bar.Size = New System.Drawing.Size(102, 42)
        Me.Alpha2Bar.TabIndex = 8
        Me.Alpha2Bar.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Alpha1Lbl
        '
        Me.Alpha1Lbl.AutoSize = True
        Me.Alpha1Lbl.Location = New System.Drawing.Point(13, 53)
        Me.Alpha1Lbl.Name = "Alpha1Lbl"
        Me.Alpha1Lbl.Size = New System.Drawing.Size(21, 13)
        Me.Alpha1Lbl.TabIndex = 7
        Me.Alpha1Lbl.Text = "0%"
        '
        'Alpha1Bar
        '
        Me.Alpha1Bar.Location = New System.Drawing.Point(6, 29)
        Me.Alpha1Bar.Maximum = 100
        Me.Alpha1Bar.Name = "Alpha1Bar"
        Me.Alpha1Bar.Size = New System.Drawing.Size(102, 42)
        Me.Alpha1Bar.TabIndex = 6
        Me.Alpha1Bar.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MyLbl6
        '
        Me.MyLbl6.AutoSize = True
        Me.MyLbl6.Location = New System.Drawing.Point(10, 130)
        Me.MyLbl6.Name = "MyLbl6"
        Me.MyLbl6.Size = New System.Drawing.Size(39, 13)
        Me.MyLbl6.TabIndex = 5
        Me.MyLbl6.Text = "Ocean"
        '
        'MyLbl5
        '
        Me.MyLbl5.AutoSize = True
        Me.MyLbl5.Location = New System.Drawing.Point(10, 74)
        Me.MyLbl5.Name = "MyLbl5"
        Me.MyLbl5.Size = New System.Drawing.Size(32, 13)
        Me.MyLbl5.TabIndex = 4
        Me.MyLbl5.Text = "River"
        '
        'MyLbl4
        '
        Me.MyLbl4.AutoSize = True
        Me.MyLbl4.Location = New System.Drawing.Point(10, 16)
        Me.MyLbl4.Name = "MyLbl4"
        Me.MyLbl4.Size = New System.Drawing.Size(25, 13)
        Me.MyLbl4.TabIndex = 3
        Me.MyLbl4.Text = "Fog"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 3.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 588)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 5)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "It take many nails to build crib, but only one screw to fill it."
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(229, 19)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(119, 20)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "Mass Index Delete"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(6, 45)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(153, 20)
        Me.Button4.TabIndex = 29
        Me.Button4.Text = "Delete All But Text"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 596)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(438, 82)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dev Options"
        Me.GroupBox1.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(361, 48)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(65, 17)
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Text = "Del Last"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(229, 45)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(119, 20)
        Me.Button6.TabIndex = 31
        Me.Button6.Text = "Mass Text Delete"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Location = New System.Drawing.Point(165, 45)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(58, 20)
        Me.TextBox2.TabIndex = 30
        Me.TextBox2.Text = "12:00 PM"
        '
        'SBfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 686)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Group3)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.Group7)
        Me.Controls.Add(Me.MyBox)
        Me.Controls.Add(Me.WorldPortTXT)
        Me.Controls.Add(Me.Group4)
        Me.Controls.Add(Me.Group2)
        Me.Controls.Add(Me.MainTree)
        Me.Controls.Add(Me.Cake)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SBfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "V.1.1"
        Me.Group2.ResumeLayout(False)
        Me.Group2.PerformLayout()
        Me.Group4.ResumeLayout(False)
        Me.Group5.ResumeLayout(False)
        Me.Group5.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.ColorDisp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group6.ResumeLayout(False)
        Me.Group6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.ColorDisp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group7.ResumeLayout(False)
        Me.Group7.PerformLayout()
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.Group3.ResumeLayout(False)
        Me.Group3.PerformLayout()
        CType(Me.Alpha3Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Alpha2Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Alpha1Bar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainTree As System.Windows.Forms.TreeView
    Friend WithEvents Group2 As System.Windows.Forms.GroupBox
    Friend WithEvents IDText As System.Windows.Forms.TextBox
    Friend WithEvents MyLbl1 As System.Windows.Forms.Label
    Friend WithEvents MyLbl3 As System.Windows.Forms.Label
    Friend WithEvents MyLbl2 As System.Windows.Forms.Label
    Friend WithEvents SaveBT As System.Windows.Forms.Button
    Friend WithEvents Group4 As System.Windows.Forms.GroupBox
    Friend WithEvents LightIntTree As System.Windows.Forms.TreeView
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Group6 As System.Windows.Forms.GroupBox
    Friend WithEvents DeleteBT As System.Windows.Forms.Button
    Friend WithEvents ColorDisp2 As System.Windows.Forms.PictureBox
    Friend WithEvents COLORD As System.Windows.Forms.ColorDialog
    Friend WithEvents AddBt As System.Windows.Forms.Button
    Friend WithEvents ColorDisp As System.Windows.Forms.PictureBox
    Friend WithEvents SaveColorBt As System.Windows.Forms.Button
    Friend WithEvents AText1 As System.Windows.Forms.TextBox
    Friend WithEvents AText2 As System.Windows.Forms.TextBox
    Friend WithEvents Group5 As System.Windows.Forms.GroupBox
    Friend WithEvents WorldPortTXT As System.Windows.Forms.TextBox
    Friend WithEvents MyBox As System.Windows.Forms.PictureBox
    Friend WithEvents Group7 As System.Windows.Forms.GroupBox
    Friend WithEvents SavePath As System.Windows.Forms.TextBox
    Friend WithEvents FB1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFolderBt As System.Windows.Forms.Button
    Friend WithEvents ReloadBT As System.Windows.Forms.Button
    Friend WithEvents DataPath As System.Windows.Forms.TextBox
    Friend WithEvents AlphaLlb1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents BoxA3 As System.Windows.Forms.ComboBox
    Friend WithEvents BoxA2 As System.Windows.Forms.ComboBox
    Friend WithEvents BoxA1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents BoxB3 As System.Windows.Forms.ComboBox
    Friend WithEvents BoxB2 As System.Windows.Forms.ComboBox
    Friend WithEvents BoxB1 As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFolder2 As System.Windows.Forms.Button
    Friend WithEvents Group1 As System.Windows.Forms.GroupBox
    Friend WithEvents Cake As System.Windows.Forms.Label
    Friend WithEvents Group3 As System.Windows.Forms.GroupBox
    Friend WithEvents MyLbl4 As System.Windows.Forms.Label
    Friend WithEvents MyLbl5 As System.Windows.Forms.Label
    Friend WithEvents MyLbl6 As System.Windows.Forms.Label
    Friend WithEvents Alpha1Bar As System.Windows.Forms.TrackBar
    Friend WithEvents Alpha1Lbl As System.Windows.Forms.Label
    Friend WithEvents Alpha3Bar As System.Windows.Forms.TrackBar
    Friend WithEvents Alpha2Bar As System.Windows.Forms.TrackBar
    Friend WithEvents Alpha3Lbl As System.Windows.Forms.Label
    Friend WithEvents Alpha2Lbl As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OutTxt As System.Windows.Forms.TextBox
    Friend WithEvents InnTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
