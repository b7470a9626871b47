<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BakedNpcFrm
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BakedNpcFrm))
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.ResultList = New System.Windows.Forms.ListBox
    Me.SearchBt = New System.Windows.Forms.Button
    Me.SearchTxT = New System.Windows.Forms.TextBox
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.FemaleBlp = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.MaleBlp = New System.Windows.Forms.TextBox
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.BlpPath = New System.Windows.Forms.TextBox
    Me.SaveBlp = New System.Windows.Forms.Button
    Me.Label3 = New System.Windows.Forms.Label
    Me.OpenFolderBt = New System.Windows.Forms.Button
    Me.DataPath = New System.Windows.Forms.TextBox
    Me.FB1 = New System.Windows.Forms.FolderBrowserDialog
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.ResultList)
    Me.GroupBox1.Controls.Add(Me.SearchBt)
    Me.GroupBox1.Controls.Add(Me.SearchTxT)
    Me.GroupBox1.Location = New System.Drawing.Point(5, 2)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(333, 172)
    Me.GroupBox1.TabIndex = 1
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Find NPC"
    '
    'ResultList
    '
    Me.ResultList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.ResultList.FormattingEnabled = True
    Me.ResultList.Location = New System.Drawing.Point(6, 45)
    Me.ResultList.Name = "ResultList"
    Me.ResultList.Size = New System.Drawing.Size(320, 119)
    Me.ResultList.TabIndex = 2
    '
    'SearchBt
    '
    Me.SearchBt.Location = New System.Drawing.Point(254, 18)
    Me.SearchBt.Name = "SearchBt"
    Me.SearchBt.Size = New System.Drawing.Size(71, 19)
    Me.SearchBt.TabIndex = 1
    Me.SearchBt.Text = "Search"
    Me.SearchBt.UseVisualStyleBackColor = True
    '
    'SearchTxT
    '
    Me.SearchTxT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.SearchTxT.Location = New System.Drawing.Point(6, 19)
    Me.SearchTxT.Name = "SearchTxT"
    Me.SearchTxT.Size = New System.Drawing.Size(242, 20)
    Me.SearchTxT.TabIndex = 0
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.Label2)
    Me.GroupBox2.Controls.Add(Me.FemaleBlp)
    Me.GroupBox2.Controls.Add(Me.Label1)
    Me.GroupBox2.Controls.Add(Me.MaleBlp)
    Me.GroupBox2.Location = New System.Drawing.Point(5, 180)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(333, 71)
    Me.GroupBox2.TabIndex = 2
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "NPC Texture"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(3, 42)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(41, 13)
    Me.Label2.TabIndex = 4
    Me.Label2.Text = "Female"
    '
    'FemaleBlp
    '
    Me.FemaleBlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.FemaleBlp.Location = New System.Drawing.Point(49, 42)
    Me.FemaleBlp.Name = "FemaleBlp"
    Me.FemaleBlp.Size = New System.Drawing.Size(277, 20)
    Me.FemaleBlp.TabIndex = 3
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(3, 21)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(30, 13)
    Me.Label1.TabIndex = 2
    Me.Label1.Text = "Male"
    '
    'MaleBlp
    '
    Me.MaleBlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.MaleBlp.Location = New System.Drawing.Point(49, 19)
    Me.MaleBlp.Name = "MaleBlp"
    Me.MaleBlp.Size = New System.Drawing.Size(277, 20)
    Me.MaleBlp.TabIndex = 1
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.Label4)
    Me.GroupBox3.Controls.Add(Me.BlpPath)
    Me.GroupBox3.Controls.Add(Me.SaveBlp)
    Me.GroupBox3.Controls.Add(Me.Label3)
    Me.GroupBox3.Controls.Add(Me.OpenFolderBt)
    Me.GroupBox3.Controls.Add(Me.DataPath)
    Me.GroupBox3.Location = New System.Drawing.Point(6, 255)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(331, 71)
    Me.GroupBox3.TabIndex = 3
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Extract Blp"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(6, 46)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(47, 13)
    Me.Label4.TabIndex = 5
    Me.Label4.Text = "Save As"
    '
    'BlpPath
    '
    Me.BlpPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.BlpPath.Location = New System.Drawing.Point(96, 44)
    Me.BlpPath.Name = "BlpPath"
    Me.BlpPath.Size = New System.Drawing.Size(156, 20)
    Me.BlpPath.TabIndex = 4
    '
    'SaveBlp
    '
    Me.SaveBlp.Location = New System.Drawing.Point(257, 44)
    Me.SaveBlp.Name = "SaveBlp"
    Me.SaveBlp.Size = New System.Drawing.Size(68, 20)
    Me.SaveBlp.TabIndex = 3
    Me.SaveBlp.Text = "Save As"
    Me.SaveBlp.UseVisualStyleBackColor = True
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(6, 20)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(86, 13)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "WoW Data Path"
    '
    'OpenFolderBt
    '
    Me.OpenFolderBt.Location = New System.Drawing.Point(258, 19)
    Me.OpenFolderBt.Name = "OpenFolderBt"
    Me.OpenFolderBt.Size = New System.Drawing.Size(67, 20)
    Me.OpenFolderBt.TabIndex = 1
    Me.OpenFolderBt.Text = "Open"
    Me.OpenFolderBt.UseVisualStyleBackColor = True
    '
    'DataPath
    '
    Me.DataPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.DataPath.Location = New System.Drawing.Point(96, 19)
    Me.DataPath.Name = "DataPath"
    Me.DataPath.Size = New System.Drawing.Size(156, 20)
    Me.DataPath.TabIndex = 0
    '
    'BakedNpcFrm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(341, 334)
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Name = "BakedNpcFrm"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Baked Npc v1.0"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents ResultList As System.Windows.Forms.ListBox
  Friend WithEvents SearchBt As System.Windows.Forms.Button
  Friend WithEvents SearchTxT As System.Windows.Forms.TextBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents MaleBlp As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents FemaleBlp As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents DataPath As System.Windows.Forms.TextBox
  Friend WithEvents OpenFolderBt As System.Windows.Forms.Button
  Friend WithEvents FB1 As System.Windows.Forms.FolderBrowserDialog
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents BlpPath As System.Windows.Forms.TextBox
  Friend WithEvents SaveBlp As System.Windows.Forms.Button
  Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
