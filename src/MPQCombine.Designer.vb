<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MPQCombine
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
        Me.SourcePath = New System.Windows.Forms.TextBox
        Me.AddBt = New System.Windows.Forms.Button
        Me.SourceList = New System.Windows.Forms.ListBox
        Me.SavePath = New System.Windows.Forms.TextBox
        Me.SaveAsBt = New System.Windows.Forms.Button
        Me.CombineBt = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'SourcePath
        '
        Me.SourcePath.Location = New System.Drawing.Point(6, 7)
        Me.SourcePath.Name = "SourcePath"
        Me.SourcePath.ReadOnly = True
        Me.SourcePath.Size = New System.Drawing.Size(226, 20)
        Me.SourcePath.TabIndex = 0
        '
        'AddBt
        '
        Me.AddBt.Location = New System.Drawing.Point(238, 6)
        Me.AddBt.Name = "AddBt"
        Me.AddBt.Size = New System.Drawing.Size(78, 22)
        Me.AddBt.TabIndex = 1
        Me.AddBt.Text = "Add"
        Me.AddBt.UseVisualStyleBackColor = True
        '
        'SourceList
        '
        Me.SourceList.HorizontalScrollbar = True
        Me.SourceList.Location = New System.Drawing.Point(6, 33)
        Me.SourceList.Name = "SourceList"
        Me.SourceList.Size = New System.Drawing.Size(310, 95)
        Me.SourceList.TabIndex = 2
        '
        'SavePath
        '
        Me.SavePath.Location = New System.Drawing.Point(6, 135)
        Me.SavePath.Name = "SavePath"
        Me.SavePath.Size = New System.Drawing.Size(226, 20)
        Me.SavePath.TabIndex = 3
        '
        'SaveAsBt
        '
        Me.SaveAsBt.Location = New System.Drawing.Point(238, 134)
        Me.SaveAsBt.Name = "SaveAsBt"
        Me.SaveAsBt.Size = New System.Drawing.Size(78, 22)
        Me.SaveAsBt.TabIndex = 4
        Me.SaveAsBt.Text = "Save As"
        Me.SaveAsBt.UseVisualStyleBackColor = True
        '
        'CombineBt
        '
        Me.CombineBt.Location = New System.Drawing.Point(6, 162)
        Me.CombineBt.Name = "CombineBt"
        Me.CombineBt.Size = New System.Drawing.Size(310, 26)
        Me.CombineBt.TabIndex = 5
        Me.CombineBt.Text = "Save"
        Me.CombineBt.UseVisualStyleBackColor = True
        '
        'MPQCombine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 194)
        Me.Controls.Add(Me.SourcePath)
        Me.Controls.Add(Me.AddBt)
        Me.Controls.Add(Me.SourceList)
        Me.Controls.Add(Me.SavePath)
        Me.Controls.Add(Me.SaveAsBt)
        Me.Controls.Add(Me.CombineBt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MPQCombine"
        Me.Text = "MPQ Combiner"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SourcePath As System.Windows.Forms.TextBox
    Friend WithEvents AddBt As System.Windows.Forms.Button
    Friend WithEvents SourceList As System.Windows.Forms.ListBox
    Friend WithEvents SavePath As System.Windows.Forms.TextBox
    Friend WithEvents SaveAsBt As System.Windows.Forms.Button
    Friend WithEvents CombineBt As System.Windows.Forms.Button
End Class
