<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZoneNameFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZoneNameFrm))
        Me.Button1 = New System.Windows.Forms.Button
        Me.SearchBT = New System.Windows.Forms.Button
        Me.MainList = New System.Windows.Forms.ListBox
        Me.SearchTxT = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChangeBt = New System.Windows.Forms.Button
        Me.ChangeText = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.SavePath = New System.Windows.Forms.TextBox
        Me.SaveBt = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(723, 57)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(151, 55)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SearchBT
        '
        Me.SearchBT.Location = New System.Drawing.Point(164, 19)
        Me.SearchBT.Name = "SearchBT"
        Me.SearchBT.Size = New System.Drawing.Size(118, 20)
        Me.SearchBT.TabIndex = 1
        Me.SearchBT.Text = "Search"
        Me.SearchBT.UseVisualStyleBackColor = True
        '
        'MainList
        '
        Me.MainList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainList.FormattingEnabled = True
        Me.MainList.Location = New System.Drawing.Point(6, 45)
        Me.MainList.Name = "MainList"
        Me.MainList.Size = New System.Drawing.Size(276, 106)
        Me.MainList.TabIndex = 2
        '
        'SearchTxT
        '
        Me.SearchTxT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchTxT.Location = New System.Drawing.Point(6, 19)
        Me.SearchTxT.Name = "SearchTxT"
        Me.SearchTxT.Size = New System.Drawing.Size(152, 20)
        Me.SearchTxT.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MainList)
        Me.GroupBox1.Controls.Add(Me.SearchBT)
        Me.GroupBox1.Controls.Add(Me.SearchTxT)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(291, 162)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Find"
        '
        'ChangeBt
        '
        Me.ChangeBt.Location = New System.Drawing.Point(188, 19)
        Me.ChangeBt.Name = "ChangeBt"
        Me.ChangeBt.Size = New System.Drawing.Size(94, 20)
        Me.ChangeBt.TabIndex = 5
        Me.ChangeBt.Text = "Change"
        Me.ChangeBt.UseVisualStyleBackColor = True
        '
        'ChangeText
        '
        Me.ChangeText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ChangeText.Location = New System.Drawing.Point(6, 19)
        Me.ChangeText.Name = "ChangeText"
        Me.ChangeText.Size = New System.Drawing.Size(176, 20)
        Me.ChangeText.TabIndex = 6
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ChangeText)
        Me.GroupBox2.Controls.Add(Me.ChangeBt)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 172)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(290, 54)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Change"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SavePath)
        Me.GroupBox3.Controls.Add(Me.SaveBt)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 230)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(288, 49)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Save"
        '
        'SavePath
        '
        Me.SavePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SavePath.Location = New System.Drawing.Point(5, 17)
        Me.SavePath.Name = "SavePath"
        Me.SavePath.Size = New System.Drawing.Size(176, 20)
        Me.SavePath.TabIndex = 1
        '
        'SaveBt
        '
        Me.SaveBt.Location = New System.Drawing.Point(187, 17)
        Me.SaveBt.Name = "SaveBt"
        Me.SaveBt.Size = New System.Drawing.Size(94, 20)
        Me.SaveBt.TabIndex = 0
        Me.SaveBt.Text = "Save"
        Me.SaveBt.UseVisualStyleBackColor = True
        '
        'ZoneNameFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(303, 290)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ZoneNameFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zone Name Changer 1.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SearchBT As System.Windows.Forms.Button
    Friend WithEvents MainList As System.Windows.Forms.ListBox
    Friend WithEvents SearchTxT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChangeBt As System.Windows.Forms.Button
    Friend WithEvents ChangeText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SavePath As System.Windows.Forms.TextBox
    Friend WithEvents SaveBt As System.Windows.Forms.Button
End Class
