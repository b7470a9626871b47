<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DNCfrm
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
        Me.TimeGroup = New System.Windows.Forms.GroupBox
        Me.HourBox = New System.Windows.Forms.ComboBox
        Me.MinBox = New System.Windows.Forms.ComboBox
        Me.AmPmBox = New System.Windows.Forms.ComboBox
        Me.SaveGroup = New System.Windows.Forms.GroupBox
        Me.SavePath = New System.Windows.Forms.TextBox
        Me.OpenFolderBt = New System.Windows.Forms.Button
        Me.FolderLbl = New System.Windows.Forms.Label
        Me.FolderName = New System.Windows.Forms.TextBox
        Me.SaveBt = New System.Windows.Forms.Button
        Me.FB1 = New System.Windows.Forms.FolderBrowserDialog
        Me.TimeGroup.SuspendLayout()
        Me.SaveGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimeGroup
        '
        Me.TimeGroup.Controls.Add(Me.AmPmBox)
        Me.TimeGroup.Controls.Add(Me.MinBox)
        Me.TimeGroup.Controls.Add(Me.HourBox)
        Me.TimeGroup.Location = New System.Drawing.Point(7, 4)
        Me.TimeGroup.Name = "TimeGroup"
        Me.TimeGroup.Size = New System.Drawing.Size(286, 46)
        Me.TimeGroup.TabIndex = 0
        Me.TimeGroup.TabStop = False
        Me.TimeGroup.Text = "Time"
        '
        'HourBox
        '
        Me.HourBox.FormattingEnabled = True
        Me.HourBox.Items.AddRange(New Object() {"12", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11"})
        Me.HourBox.Location = New System.Drawing.Point(7, 16)
        Me.HourBox.Name = "HourBox"
        Me.HourBox.Size = New System.Drawing.Size(43, 21)
        Me.HourBox.TabIndex = 1
        Me.HourBox.Text = "12"
        '
        'MinBox
        '
        Me.MinBox.FormattingEnabled = True
        Me.MinBox.Location = New System.Drawing.Point(56, 16)
        Me.MinBox.Name = "MinBox"
        Me.MinBox.Size = New System.Drawing.Size(44, 21)
        Me.MinBox.TabIndex = 2
        Me.MinBox.Text = "00"
        '
        'AmPmBox
        '
        Me.AmPmBox.FormattingEnabled = True
        Me.AmPmBox.Items.AddRange(New Object() {"AM", "PM"})
        Me.AmPmBox.Location = New System.Drawing.Point(106, 16)
        Me.AmPmBox.Name = "AmPmBox"
        Me.AmPmBox.Size = New System.Drawing.Size(42, 21)
        Me.AmPmBox.TabIndex = 3
        Me.AmPmBox.Text = "PM"
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.SaveBt)
        Me.SaveGroup.Controls.Add(Me.FolderName)
        Me.SaveGroup.Controls.Add(Me.FolderLbl)
        Me.SaveGroup.Controls.Add(Me.OpenFolderBt)
        Me.SaveGroup.Controls.Add(Me.SavePath)
        Me.SaveGroup.Location = New System.Drawing.Point(7, 54)
        Me.SaveGroup.Name = "SaveGroup"
        Me.SaveGroup.Size = New System.Drawing.Size(286, 96)
        Me.SaveGroup.TabIndex = 4
        Me.SaveGroup.TabStop = False
        Me.SaveGroup.Text = "Save"
        '
        'SavePath
        '
        Me.SavePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SavePath.Location = New System.Drawing.Point(6, 17)
        Me.SavePath.Name = "SavePath"
        Me.SavePath.Size = New System.Drawing.Size(185, 20)
        Me.SavePath.TabIndex = 5
        '
        'OpenFolderBt
        '
        Me.OpenFolderBt.Location = New System.Drawing.Point(197, 16)
        Me.OpenFolderBt.Name = "OpenFolderBt"
        Me.OpenFolderBt.Size = New System.Drawing.Size(83, 22)
        Me.OpenFolderBt.TabIndex = 6
        Me.OpenFolderBt.Text = "Open Folder"
        Me.OpenFolderBt.UseVisualStyleBackColor = True
        '
        'FolderLbl
        '
        Me.FolderLbl.AutoSize = True
        Me.FolderLbl.Location = New System.Drawing.Point(6, 45)
        Me.FolderLbl.Name = "FolderLbl"
        Me.FolderLbl.TabIndex = 7
        Me.FolderLbl.Text = "New folder"
        '
        'FolderName
        '
        Me.FolderName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FolderName.Location = New System.Drawing.Point(6, 61)
        Me.FolderName.Name = "FolderName"
        Me.FolderName.Size = New System.Drawing.Size(185, 20)
        Me.FolderName.TabIndex = 8
        '
        'SaveBt
        '
        Me.SaveBt.Location = New System.Drawing.Point(197, 60)
        Me.SaveBt.Name = "SaveBt"
        Me.SaveBt.Size = New System.Drawing.Size(83, 22)
        Me.SaveBt.TabIndex = 9
        Me.SaveBt.Text = "Save"
        Me.SaveBt.UseVisualStyleBackColor = True
        '
        'DNCfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 157)
        Me.Controls.Add(Me.SaveGroup)
        Me.Controls.Add(Me.TimeGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "DNCfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Day Night Cycle"
        Me.TimeGroup.ResumeLayout(False)
        Me.TimeGroup.PerformLayout()
        Me.SaveGroup.ResumeLayout(False)
        Me.SaveGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HourBox As System.Windows.Forms.ComboBox
    Friend WithEvents MinBox As System.Windows.Forms.ComboBox
    Friend WithEvents AmPmBox As System.Windows.Forms.ComboBox
    Friend WithEvents SaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SavePath As System.Windows.Forms.TextBox
    Friend WithEvents OpenFolderBt As System.Windows.Forms.Button
    Friend WithEvents FolderLbl As System.Windows.Forms.Label
    Friend WithEvents FolderName As System.Windows.Forms.TextBox
    Friend WithEvents SaveBt As System.Windows.Forms.Button
    Friend WithEvents FB1 As System.Windows.Forms.FolderBrowserDialog
End Class
