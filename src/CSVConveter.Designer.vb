<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CSVConveter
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
        Me.Group1 = New System.Windows.Forms.GroupBox()
        Me.CSVTxt = New System.Windows.Forms.TextBox()
        Me.OpenBt = New System.Windows.Forms.Button()
        Me.Group2 = New System.Windows.Forms.GroupBox()
        Me.SaveTxt = New System.Windows.Forms.TextBox()
        Me.SaveBt = New System.Windows.Forms.Button()
        Me.Group3 = New System.Windows.Forms.GroupBox()
        Me.TemplateTxt = New System.Windows.Forms.TextBox()
        Me.ConvertBt = New System.Windows.Forms.Button()
        Me.Group1.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.Group3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group1
        '
        Me.Group1.Controls.Add(Me.CSVTxt)
        Me.Group1.Controls.Add(Me.OpenBt)
        Me.Group1.Location = New System.Drawing.Point(12, 12)
        Me.Group1.Name = "Group1"
        Me.Group1.Size = New System.Drawing.Size(400, 50)
        Me.Group1.TabIndex = 0
        Me.Group1.TabStop = False
        Me.Group1.Text = "CSV File"
        '
        'CSVTxt
        '
        Me.CSVTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CSVTxt.Location = New System.Drawing.Point(6, 19)
        Me.CSVTxt.Name = "CSVTxt"
        Me.CSVTxt.Size = New System.Drawing.Size(307, 20)
        Me.CSVTxt.TabIndex = 0
        '
        'OpenBt
        '
        Me.OpenBt.Location = New System.Drawing.Point(319, 17)
        Me.OpenBt.Name = "OpenBt"
        Me.OpenBt.Size = New System.Drawing.Size(75, 23)
        Me.OpenBt.TabIndex = 1
        Me.OpenBt.Text = "Load"
        Me.OpenBt.UseVisualStyleBackColor = True
        '
        'Group2
        '
        Me.Group2.Controls.Add(Me.SaveTxt)
        Me.Group2.Controls.Add(Me.SaveBt)
        Me.Group2.Location = New System.Drawing.Point(12, 68)
        Me.Group2.Name = "Group2"
        Me.Group2.Size = New System.Drawing.Size(400, 50)
        Me.Group2.TabIndex = 1
        Me.Group2.TabStop = False
        Me.Group2.Text = "Output File"
        '
        'SaveTxt
        '
        Me.SaveTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SaveTxt.Location = New System.Drawing.Point(6, 19)
        Me.SaveTxt.Name = "SaveTxt"
        Me.SaveTxt.Size = New System.Drawing.Size(307, 20)
        Me.SaveTxt.TabIndex = 0
        '
        'SaveBt
        '
        Me.SaveBt.Location = New System.Drawing.Point(319, 17)
        Me.SaveBt.Name = "SaveBt"
        Me.SaveBt.Size = New System.Drawing.Size(75, 23)
        Me.SaveBt.TabIndex = 1
        Me.SaveBt.Text = "Save As"
        Me.SaveBt.UseVisualStyleBackColor = True
        '
        'Group3
        '
        Me.Group3.Controls.Add(Me.TemplateTxt)
        Me.Group3.Controls.Add(Me.ConvertBt)
        Me.Group3.Location = New System.Drawing.Point(12, 124)
        Me.Group3.Name = "Group3"
        Me.Group3.Size = New System.Drawing.Size(400, 50)
        Me.Group3.TabIndex = 2
        Me.Group3.TabStop = False
        Me.Group3.Text = "Template"
        '
        'TemplateTxt
        '
        Me.TemplateTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TemplateTxt.Location = New System.Drawing.Point(6, 19)
        Me.TemplateTxt.Name = "TemplateTxt"
        Me.TemplateTxt.Size = New System.Drawing.Size(307, 20)
        Me.TemplateTxt.TabIndex = 0
        Me.TemplateTxt.Text = "di,is,in"
        '
        'ConvertBt
        '
        Me.ConvertBt.Location = New System.Drawing.Point(319, 17)
        Me.ConvertBt.Name = "ConvertBt"
        Me.ConvertBt.Size = New System.Drawing.Size(75, 23)
        Me.ConvertBt.TabIndex = 1
        Me.ConvertBt.Text = "Convert"
        Me.ConvertBt.UseVisualStyleBackColor = True
        '
        'CSVConveter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 186)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.Group2)
        Me.Controls.Add(Me.Group3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "CSVConveter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CVS Convert"
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.Group2.ResumeLayout(False)
        Me.Group2.PerformLayout()
        Me.Group3.ResumeLayout(False)
        Me.Group3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Group1 As System.Windows.Forms.GroupBox
    Friend WithEvents CSVTxt As System.Windows.Forms.TextBox
    Friend WithEvents OpenBt As System.Windows.Forms.Button
    Friend WithEvents Group2 As System.Windows.Forms.GroupBox
    Friend WithEvents SaveTxt As System.Windows.Forms.TextBox
    Friend WithEvents SaveBt As System.Windows.Forms.Button
    Friend WithEvents Group3 As System.Windows.Forms.GroupBox
    Friend WithEvents TemplateTxt As System.Windows.Forms.TextBox
    Friend WithEvents ConvertBt As System.Windows.Forms.Button
End Class
